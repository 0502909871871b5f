' 037 Attendance editor, through its own buttons and grid cells as the user types into them.
Partial Public Class TimeAttdTests

    ' The attendance editor (SelTab 3) on Q37B's Tuesday 5 March 2024, after Edit.
    Private Shared Function EditQ37BTuesday() As frmTimeAttd.frmTimeAttd
        Dim frm = Open(3)
        Ctl(Of DateTimePicker)(frm, "dtpTimeAttdEditor").Value = New Date(2024, 3, 5)
        Ctl(Of ComboBox)(frm, "cboTA_AttdEditor_StaffNo").SelectedItem = "Q37B"
        Press(Ctl(Of Button)(frm, "btnTA_AttdEditor_Edit"))
        Return frm
    End Function

    ' Monday 4 March 2024 to the given day of March processed through the Process Data tab.
    Private Shared Sub ProcessMarch4To(ByVal lastDay As Integer)
        Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm = Open(1)
            Ctl(Of RadioButton)(frm, "rdoTA_PAD_Range").Checked = True
            Ctl(Of DateTimePicker)(frm, "dtpTA_PAD_SDate").Value = New Date(2024, 3, 4)
            Ctl(Of DateTimePicker)(frm, "dtpTA_PAD_EDate").Value = New Date(2024, 3, lastDay)
            Ctl(Of Button)(frm, "btnTA_PAD_Process").PerformClick()
        End Using
    End Sub

    ' Edit opens the day's Work IN, Work OUT and Remarks for typing; the out time 1800 and a
    ' remark typed there are saved by Update, which locks the cells again, and processing the
    ' range again keeps the edited day with its remark (TimeAttd_Daily).
    <Fact>
    Public Sub EditTypesTheDayAndProcessingKeepsIt()
        Try
            TwoStaffProcessed()
            Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm = EditQ37BTuesday()
                Dim grid = Ctl(Of DataGridView)(frm, "dgvTA_AttdEditor_Data")
                Assert.Equal({False, False, False}, {1, 2, 3}.Select(Function(c) grid.Rows(0).Cells(c).ReadOnly).ToArray())
                For Each typed In {(2, "1800"), (3, "Q37 site visit")}
                    grid.CurrentCell = grid.Rows(0).Cells(typed.Item1)
                    Assert.True(grid.BeginEdit(True))
                    grid.EditingControl.Text = typed.Item2
                    Assert.True(grid.EndEdit())
                Next
                Press(Ctl(Of Button)(frm, "btnTA_AttdEditor_Update"))
                Assert.Equal({True, True, True}, {1, 2, 3}.Select(Function(c) grid.Rows(0).Cells(c).ReadOnly).ToArray())
            End Using
            Assert.Equal("0830,1800,1", String.Join(",", Rows("SELECT WorkIn, WorkOut, UsrModified FROM New_TimeAttd_DailyWork WHERE StaffNo = 'Q37B' AND SDate = '20240305'").Single()))
            ProcessMarch4To(5)
            Assert.Equal("Q37 site visit,1", String.Join(",", Rows("SELECT Remarks, UsrModified FROM TimeAttd_Daily WHERE StaffNo = 'Q37B' AND SDate = '20240305'").Single()))
        Finally
            Cleanup()
        End Try
    End Sub
End Class
