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
End Class
