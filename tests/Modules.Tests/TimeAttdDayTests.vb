' 037 Time attendance: a day's punches and schedule rows as processing and the editor read them.
Partial Public Class TimeAttdTests

    ' Q37B (fixed set 9) swipes out at 0800 before the 0830 in and 1930 out of Monday 4 March
    ' 2024: the stray out is an Incomplete row of its own, and the pair after it has no remark.
    <Fact>
    Public Sub StrayOutBeforeTheDayLeavesThePairUnmarked()
        Try
            TwoStaffProcessed()
            Swipe("Q37B", "20240304", "0800", "02")
            ProcessMarch4To(5)
            Assert.Equal({"Incomplete||0800", "|0830|1930"}, Rows("SELECT Remarks, WorkIn, WorkOut FROM New_TimeAttd_DailyWork WHERE StaffNo = 'Q37B' AND SDate = '20240304' ORDER BY WorkIn").Select(Function(r) String.Join("|", r)).ToArray())
        Finally
            Cleanup()
        End Try
    End Sub

    ' Q37B clocks in at 0830 on Wednesday 6 March 2024 and never out; in the editor the in time
    ' of that day is changed to 0845, which stands with no message.
    <Fact>
    Public Sub InTimeTypedOnADayWithNoOutStands()
        Try
            TwoStaffProcessed()
            Swipe("Q37B", "20240306", "0830", "01")
            ProcessMarch4To(6)
            Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm = Open(3)
                Ctl(Of DateTimePicker)(frm, "dtpTimeAttdEditor").Value = New Date(2024, 3, 6)
                Ctl(Of ComboBox)(frm, "cboTA_AttdEditor_StaffNo").SelectedItem = "Q37B"
                Press(Ctl(Of Button)(frm, "btnTA_AttdEditor_Edit"))
                Dim grid = Ctl(Of DataGridView)(frm, "dgvTA_AttdEditor_Data")
                Assert.Equal("0830|", CStr(grid.Rows(0).Cells(1).Value) & "|" & CStr(grid.Rows(0).Cells(2).Value))
                grid.CurrentCell = grid.Rows(0).Cells(1)
                grid.Rows(0).Cells(1).Value = "0845"
                CallPrivate(frm, "dgvTA_AttdEditor_Data_CellEndEdit", grid, New DataGridViewCellEventArgs(1, 0))
                Assert.Equal("0845", CStr(grid.Rows(0).Cells(1).Value))
                Assert.Empty(mb.Texts)
            End Using
        Finally
            Cleanup()
        End Try
    End Sub

    ' Q37C (flexible set 7: day 0900-1800 with the break, OT window to 2000) works Wednesday 6
    ' March 2024 from 0900 to 1300 and comes back from 2100 to 2130, after the OT window: the late
    ' pair is a row of its own with no OT, and the day is 240 minutes worked and 240 short.
    <Fact>
    Public Sub FlexibleReturnAfterTheOTWindowKeepsTheDay()
        Try
            TwoStaffProcessed()
            Swipe("Q37C", "20240306", "0900", "01") : Swipe("Q37C", "20240306", "1300", "02")
            Swipe("Q37C", "20240306", "2100", "01") : Swipe("Q37C", "20240306", "2130", "02")
            ProcessMarch4To(6)
            Assert.Equal({"0900|1300|0", "2100|2130|0"}, Rows("SELECT WorkIn, WorkOut, WorkOT FROM New_TimeAttd_DailyWork WHERE StaffNo = 'Q37C' AND SDate = '20240306' ORDER BY WorkIn").Select(Function(r) String.Join("|", r)).ToArray())
            Assert.Equal("240,240", String.Join(",", Rows("SELECT WorkHours, WorkShort FROM New_TimeAttd_Daily WHERE StaffNo = 'Q37C' AND SDate = '20240306'").Single()))
        Finally
            Cleanup()
        End Try
    End Sub

    ' Q37C's flexible set 7 saved with no fixed start time ("9999"): each day starts at the first
    ' swipe, so Monday 0850-1830 is 480 minutes with 40 OT from 1750, and Tuesday 0930-1730 is
    ' 420 minutes, an early out 60 short, as the first pass counts them.
    <Fact>
    Public Sub FlexibleSetWithNoStartTimeCountsFromTheFirstSwipe()
        Try
            TwoStaffProcessed()
            Exec("UPDATE TimeAttd_FlexWorkSchd SET StartWorkTime = '9999', GraceAfterStart = '0' WHERE WorkSchd_Set = '7'")
            ProcessMarch4To(5)
            Assert.Equal("1,1,0,0,900,40,60", String.Join(",", Rows("SELECT Valid, EarlyOut, LateIn, EarlyOut_LateIn, TotalWorkHours, TotalWorkOT, TotalWorkShort FROM TimeAttd_Month WHERE StaffNo = 'Q37C' AND AttdMonth = '03' AND AttdYear = '2024'").Single()))
        Finally
            Exec("UPDATE TimeAttd_FlexWorkSchd SET StartWorkTime = '0900' WHERE WorkSchd_Set = '7'")
            Cleanup()
        End Try
    End Sub

    ' In the editor, Q37C's (flexible set 7) Tuesday out time changed from 1730 to 1830 is counted
    ' by the flexible rule: in late at 0930, 510 minutes to 1800 less the break = 450, 30 OT to
    ' 1830 and 30 short.
    <Fact>
    Public Sub FlexibleDayEditedIsCountedByItsSchedule()
        Try
            TwoStaffProcessed()
            Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm = Open(3)
                Ctl(Of DateTimePicker)(frm, "dtpTimeAttdEditor").Value = New Date(2024, 3, 5)
                Ctl(Of ComboBox)(frm, "cboTA_AttdEditor_StaffNo").SelectedItem = "Q37C"
                Press(Ctl(Of Button)(frm, "btnTA_AttdEditor_Edit"))
                Dim grid = Ctl(Of DataGridView)(frm, "dgvTA_AttdEditor_Data")
                grid.CurrentCell = grid.Rows(0).Cells(2)
                grid.Rows(0).Cells(2).Value = "1830"
                CallPrivate(frm, "dgvTA_AttdEditor_Data_CellEndEdit", grid, New DataGridViewCellEventArgs(2, 0))
                Press(Ctl(Of Button)(frm, "btnTA_AttdEditor_Update"))
            End Using
            Assert.Equal("450,30,30", String.Join(",", Rows("SELECT WorkHours, WorkOT, WorkShort FROM New_TimeAttd_Daily WHERE StaffNo = 'Q37C' AND SDate = '20240305'").Single()))
        Finally
            Cleanup()
        End Try
    End Sub

    ' A database whose set 1 has no Holiday row (seven rows): Q37A on set 9, whose Tuesday is an
    ' off day, works Monday 4 March 2024 from 0830 to 1800, a Valid Monday of 8.5 hours.
    <Fact>
    Public Sub ShortScheduleSetKeepsLaterSetsDays()
        Try
            Cleanup()
            OneStaffOnSet9()
            Exec("DELETE FROM TimeAttd_WorkSchd WHERE WorkSchd_Set = '1' AND WorkSchd_Day = 'Holiday'",
                 "UPDATE TimeAttd_WorkSchd SET WorkSchd_Type = 1 WHERE WorkSchd_Set = '9' AND WorkSchd_Day = 'Tuesday'")
            Swipe("Q37A", "20240304", "0830", "01") : Swipe("Q37A", "20240304", "1800", "02")
            ProcessMarch4To(4)
            Assert.Equal({"20240304,0830,1800,8.5,0,0,Valid"}, Daily("Q37A"))
        Finally
            Exec("IF (SELECT COUNT(*) FROM TimeAttd_WorkSchd WHERE WorkSchd_Set = '1' AND WorkSchd_Day = 'Holiday') = 0 BEGIN INSERT INTO TimeAttd_WorkSchd VALUES ('1', 'Holiday', '1', '0000', '0000', '0000', '0000', '0000', '0000') END",
                 "UPDATE TimeAttd_WorkSchd SET WorkSchd_Type = 0 WHERE WorkSchd_Set = '9' AND WorkSchd_Day = 'Tuesday'")
            Cleanup()
        End Try
    End Sub
End Class
