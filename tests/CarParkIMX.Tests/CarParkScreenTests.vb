' 001 car-park screens as their .resx lays them out.
Partial Public Class CarParkTests

    Private Shared Function Pickers(ByVal c As Control) As IEnumerable(Of DateTimePicker)
        Return c.Controls.OfType(Of DateTimePicker)().Concat(c.Controls.Cast(Of Control)().SelectMany(Function(x) Pickers(x)))
    End Function

    ' Every car-park date or time picker shows the value it holds (a Custom format shows nothing
    ' without its format string), and the activity report opens in frmRptViewer_CP with the
    ' viewer filling its window.
    <Fact>
    Public Sub PickersShowValuesAndReportFillsItsWindow()
        Dim filled As Boolean = False
        Using mb As New MsgBoxAnswerer(), frm = Open(New List(Of String), "0")
            InfoTab(frm)
            Dim blank = Pickers(frm).Where(Function(p)
                                               p.Value = New Date(2001, 3, 15, 8, 30, 0)
                                               Return p.Text <> "15/03/2001" AndAlso p.Text <> "08:30"
                                           End Function).Select(Function(p) p.Name & "=" & p.Text).ToArray()
            Assert.Empty(blank)
            Ctl(Of ComboBox)(frm, "cboCPRpt_RptSelect").SelectedIndex = 1
            Using OnDialog(Of CarPark.frmRptViewer_CP)(
                Sub(v) filled = CType(Member(v, "ReportViewer1"), Control).Bounds = v.ClientRectangle AndAlso v.ClientSize.Width > 400)
                Ctl(Of Button)(frm, "btnCPRpt_ViewRpt").PerformClick()
            End Using
        End Using
        Assert.True(filled)
    End Sub

    ' Each card and card-report label stands just left of the box it names, on its row (a column
    ' heading over its column); Search lies inside the form, which fits a 1280x1024 screen; the
    ' red label no code sets shows nothing.
    <Fact>
    Public Sub LabelsStandBesideTheirBoxesAndFormFits()
        Using mb As New MsgBoxAnswerer(), frm = Open(New List(Of String), "0")
            Dim beside = {"lblCP_CardNo:txtCP_CardNo", "lblCP_Name:txtCP_Name", "lblCP_Dept:txtCP_Dept", "lblCP_Desc:txtCP_Desc",
                          "lblCP_ParkNo:txtCP_LotNo", "lblCP_CarReg:txtCP_CarReg", "lblCP_SDate:dtpCP_SDate", "lblCP_EDate:dtpCP_EDate",
                          "chkCPRpt_CardRpt_EDate:dtpCPRpt_CardRpt_SExpDate", "lblSearch:txtSearch"}
            Dim misplaced = beside.Where(Function(p)
                                             Dim l = Ctl(Of Control)(frm, p.Split(":"c)(0)), b = Ctl(Of Control)(frm, p.Split(":"c)(1))
                                             Return l.Parent IsNot b.Parent OrElse l.Right > b.Left OrElse b.Left - l.Right > 40 OrElse Math.Abs(l.Top - b.Top) > 6
                                         End Function).ToArray()
            Assert.Empty(misplaced)
            Assert.Equal(Ctl(Of Control)(frm, "lblCPRpt_CardRpt_Until").Left, Ctl(Of Control)(frm, "dtpCPRpt_CardRpt_EExpDate").Left)
            Dim c As Control = Ctl(Of Control)(frm, "BtnSearch_CarPark")
            Do While c.Parent IsNot Nothing
                Assert.True(c.Parent.ClientRectangle.Contains(c.Bounds), c.Name)
                c = c.Parent
            Loop
            Assert.True(frm.Width <= 1280 AndAlso frm.Height <= 1024, frm.Size.ToString())
            Assert.Equal("", Ctl(Of Label)(frm, "Label9").Text)
        End Using
    End Sub
End Class
