' 037 Time attendance, opened as the client's attendance menus open it (rights ATD10..ATD50).
<Collection("Modules")>
Public Class TimeAttdTests

    Private Shared ReadOnly Rights As New ArrayList From {"ATD10", "ATD20", "ATD30", "ATD40", "ATD50"}
    Private Const MF As String = " WHERE (ControllerType < 'A%') "

    Private Shared Function Open(ByVal selTab As Integer) As frmTimeAttd.frmTimeAttd
        Dim frm As New frmTimeAttd.frmTimeAttd With {.DBPath = Server, .Attd = Rights, .User = "admin", .SelTab = selTab,
            .QueryCtrlType_MF = MF, .QueryCtrlType_MFR = " WHERE (ControllerType < 'A%') ", .QueryDevType_D = ""}
        frm.Show()
        Application.DoEvents()
        ' Only this test's staff (Q37...) are processed: rows other tests leave behind stay out.
        Dim staff As ArrayList = Field(frm, "StaffList"), sets As ArrayList = Field(frm, "WorkSchdSet")
        For i As Integer = staff.Count - 1 To 0 Step -1
            If Not CStr(staff(i)).StartsWith("Q37") Then staff.RemoveAt(i) : sets.RemoveAt(i)
        Next
        Return frm
    End Function

    Private Shared Sub Swipe(ByVal staff As String, ByVal day As String, ByVal time As String, ByVal code As String)
        Exec("INSERT INTO TransRecord (TransDate, TransTime, DevType, DevTag, TransCode, TransData, TransPrio, TransUser, TransTSecond) VALUES ('" &
             day & "', '" & time & "00', '01', 'Q37R1', '" & code & "', '9937" & staff.Substring(3) & "', '1', '" & staff & "', '00')")
    End Sub

    ' Staff Q37A (fixed set 1: 0830-1230, 1330-1800) swipes on Monday 4 March 2024 08:25-18:00
    ' and on Tuesday 08:45-17:30 at the attendance reader; Wednesday has no swipes. Processing the
    ' range gives 8.5 hours on Monday, a late-in day with short hours on Tuesday and Absent on
    ' Wednesday, and the month summary counts them.
    <Fact>
    Public Sub ProcessRangeComputesDailyAndMonthly()
        Try
            Exec("DELETE FROM Personnel WHERE StaffNo LIKE 'Q37%'", "DELETE FROM Cards WHERE CardNo LIKE '9937%'",
                 "DELETE FROM TransRecord WHERE TransUser LIKE 'Q37%'", "DELETE FROM TimeAttd_Device WHERE DeviceTag = 'Q37R1'")
            OneStaffOnSet9()
            Swipe("Q37A", "20240304", "0825", "01") : Swipe("Q37A", "20240304", "1800", "02")
            Swipe("Q37A", "20240305", "0845", "01") : Swipe("Q37A", "20240305", "1730", "02")
            ProcessMarch4To(6)
            Dim daily = Rows("SELECT SDate, WorkIN, WorkOUT, WorkHours, WorkOT, WorkShort, Remarks FROM TimeAttd_Daily WHERE StaffNo = 'Q37A' ORDER BY SDate").Select(Function(r) String.Join(",", r)).ToArray()
            Assert.Equal({"20240304,0825,1800,8.5,0,0,Valid", "20240305,0845,1730,7.75,0,0.75,Late In & Early Out", "20240306,0000,0000,0,0,0,Absent"}, daily)
            ' Month: Valid, Absent, EarlyOut, LateIn, EarlyOut_LateIn, Incomplete, work/OT/short minutes.
            Dim month = Rows("SELECT Valid, Absent, EarlyOut, LateIn, EarlyOut_LateIn, Incomplete, TotalWorkHours, TotalWorkOT, TotalWorkShort FROM TimeAttd_Month WHERE StaffNo = 'Q37A' AND AttdMonth = '03' AND AttdYear = '2024'").Single()
            Assert.Equal("1,1,0,0,1,0,975,0,555", String.Join(",", month))
        Finally
            Exec("DELETE FROM Personnel WHERE StaffNo LIKE 'Q37%'", "DELETE FROM Cards WHERE CardNo LIKE '9937%'",
                 "DELETE FROM TransRecord WHERE TransUser LIKE 'Q37%'", "DELETE FROM TimeAttd_Device WHERE DeviceTag = 'Q37R1'",
                 "DELETE FROM Reader WHERE ReaderTag = 'Q37R1'", "DELETE FROM TimeAttd_Daily WHERE StaffNo LIKE 'Q37%'",
                 "DELETE FROM TimeAttd_Month WHERE StaffNo LIKE 'Q37%'", "DELETE FROM New_TimeAttd_Daily WHERE StaffNo LIKE 'Q37%'",
                 "DELETE FROM New_TimeAttd_DailyWork WHERE StaffNo LIKE 'Q37%'")
        End Try
    End Sub

    ' Staff Q37A (card 9937A) on fixed set 9, 0830-1230 and 1330-1800 with no OT window, and the
    ' attendance reader Q37R1.
    Private Shared Sub OneStaffOnSet9()
        AddReader("Q37R1", "37", "01")
        Exec("UPDATE TimeAttd_WorkSchd SET WorkSchd_Type = 0, WorkSchd_WorkIN = '0830', WorkSchd_LunchOUT = '1230', WorkSchd_LunchIN = '1330', WorkSchd_WorkOUT = '1800', WorkSchd_OTStart = '0000', WorkSchd_OTEnd = '0000' WHERE WorkSchd_Set = '9'",
             "UPDATE TimeAttd_Schedule SET Type = 'FIX' WHERE WorkSchd_Set = '9'",
             "INSERT INTO Personnel (StaffNo, Name, DeptTag, PostTag, WorkSchd_Set) VALUES ('Q37A', 'Q37 Alpha', '', '', '9')",
             "INSERT INTO Cards (CardNo, StaffNo, PIN, Start_Date, Expiry_Date, AccTag, CardType, TmpCardNo) VALUES ('9937A', 'Q37A', '0000', '20240101', '20301231', '', 'STAFF', '')",
             "INSERT INTO TimeAttd_Device VALUES ('Q37R1')")
    End Sub

    ' Two staff over Monday 4 and Tuesday 5 March 2024: Q37B on fixed set 9 (0830-1230,
    ' 1330-1800, OT window 1830-2030), Q37C on flexible set 7 (8 h from 0900, 15 min late grace,
    ' 60 min break, OT from 30 min after the day's end for at most 120 min). Processed through
    ' the Process Data tab; the rows are removed by Cleanup.
    Private Shared Sub TwoStaffProcessed()
        Cleanup()
        AddReader("Q37R1", "37", "01")
        Exec("UPDATE TimeAttd_WorkSchd SET WorkSchd_Type = 0, WorkSchd_WorkIN = '0830', WorkSchd_LunchOUT = '1230', WorkSchd_LunchIN = '1330', WorkSchd_WorkOUT = '1800', WorkSchd_OTStart = '1830', WorkSchd_OTEnd = '2030' WHERE WorkSchd_Set = '9'",
             "UPDATE TimeAttd_Schedule SET Type = 'FIX' WHERE WorkSchd_Set = '9'",
             "UPDATE TimeAttd_WorkSchd SET WorkSchd_Type = 0 WHERE WorkSchd_Set = '7'",
             "UPDATE TimeAttd_Schedule SET Type = 'FLEX' WHERE WorkSchd_Set = '7'",
             "UPDATE TimeAttd_FlexWorkSchd SET TotalWork_Hour = '8', TotalWork_Min = '0', StartWorkTime = '0900', GraceBeforeStart = '0', GraceAfterStart = '15', BreakDur = '60', MaxOTDur = '120', MinOTStartDur = '30' WHERE WorkSchd_Set = '7'",
             "INSERT INTO Department (DeptTag, DeptDesc) VALUES ('Q37D', 'Q37 Dept')",
             "INSERT INTO Personnel (StaffNo, Name, DeptTag, PostTag, WorkSchd_Set) VALUES ('Q37B', 'Q37 Bravo', 'Q37D', '', '9')",
             "INSERT INTO Personnel (StaffNo, Name, DeptTag, PostTag, WorkSchd_Set) VALUES ('Q37C', 'Q37 Charlie', 'Q37D', '', '7')",
             "INSERT INTO Cards (CardNo, StaffNo, PIN, Start_Date, Expiry_Date, AccTag, CardType, TmpCardNo) VALUES ('9937B', 'Q37B', '0000', '20240101', '20301231', '', 'STAFF', '')",
             "INSERT INTO Cards (CardNo, StaffNo, PIN, Start_Date, Expiry_Date, AccTag, CardType, TmpCardNo) VALUES ('9937C', 'Q37C', '0000', '20240101', '20301231', '', 'STAFF', '')",
             "INSERT INTO TimeAttd_Device VALUES ('Q37R1')")
        Swipe("Q37B", "20240304", "0830", "01") : Swipe("Q37B", "20240304", "1930", "02")
        Swipe("Q37B", "20240305", "0830", "01") : Swipe("Q37B", "20240305", "1700", "02")
        Swipe("Q37C", "20240304", "0850", "01") : Swipe("Q37C", "20240304", "1830", "02")
        Swipe("Q37C", "20240305", "0930", "01") : Swipe("Q37C", "20240305", "1730", "02")
        ProcessMarch4To(5)
    End Sub

    Private Shared Sub Cleanup()
        Exec("DELETE FROM Personnel WHERE StaffNo LIKE 'Q37%'", "DELETE FROM Cards WHERE CardNo LIKE '9937%'",
             "DELETE FROM Department WHERE DeptTag = 'Q37D'",
             "DELETE FROM TransRecord WHERE TransUser LIKE 'Q37%'", "DELETE FROM TimeAttd_Device WHERE DeviceTag = 'Q37R1'",
             "DELETE FROM Reader WHERE ReaderTag = 'Q37R1'", "DELETE FROM TimeAttd_Daily WHERE StaffNo LIKE 'Q37%'",
             "DELETE FROM TimeAttd_Month WHERE StaffNo LIKE 'Q37%'", "DELETE FROM New_TimeAttd_Daily WHERE StaffNo LIKE 'Q37%'",
             "DELETE FROM New_TimeAttd_DailyWork WHERE StaffNo LIKE 'Q37%'",
             "UPDATE TimeAttd_Schedule SET Type = 'FIX' WHERE WorkSchd_Set = '7'",
             "UPDATE TimeAttd_FlexWorkSchd SET GraceAfterStart = '0', MaxOTDur = '0', MinOTStartDur = '0' WHERE WorkSchd_Set = '7'",
             "UPDATE TimeAttd_WorkSchd SET WorkSchd_OTStart = '0000', WorkSchd_OTEnd = '0000' WHERE WorkSchd_Set = '9'")
    End Sub

    Private Shared Function Grids(ByVal c As Control) As List(Of DataGridView)
        Dim l As New List(Of DataGridView)
        For Each x As Control In c.Controls
            If TypeOf x Is DataGridView AndAlso x.Name.StartsWith("VelraVikDataSet_") Then l.Add(x)
            l.AddRange(Grids(x))
        Next
        Return l
    End Function

    Private Shared Function Daily(ByVal staff As String) As String()
        Return Rows("SELECT SDate, WorkIN, WorkOUT, WorkHours, WorkOT, WorkShort, Remarks FROM TimeAttd_Daily WHERE StaffNo = '" & staff & "' ORDER BY SDate").Select(Function(r) String.Join(",", r)).ToArray()
    End Function

    ' Fixed: Monday 0830-1930 is a full day (8.5 h) with 1 h OT in the 1830-2030 window, Tuesday
    ' out at 1700 is 1 h short. Flexible (per CalcFlexibleWorkSchd): Monday in 0850 counts from
    ' 0900, 9 h to 1800 less the break = 8 h, and 0.5 h OT (out at 1830, the OT threshold);
    ' Tuesday in 0930 is past the grace, the day runs to 1830, so out at 1730 is 1 h short and
    ' 8 h less the break = 7 h.
    <Fact>
    Public Sub TwoStaffFixedAndFlexibleComputed()
        Try
            TwoStaffProcessed()
            Assert.Equal({"20240304,0830,1930,8.5,1,0,Valid", "20240305,0830,1700,7.5,0,1,Early Out"}, Daily("Q37B"))
            Assert.Equal({"20240304,0900,1830,8,0.5,0,Valid", "20240305,0930,1730,7,0,1,Late In & Early Out"}, Daily("Q37C"))
            ' Month (minutes): Valid, EarlyOut, LateIn, EarlyOut_LateIn, work, OT, short.
            Assert.Equal("1,1,0,0,960,60,60", String.Join(",", Rows("SELECT Valid, EarlyOut, LateIn, EarlyOut_LateIn, TotalWorkHours, TotalWorkOT, TotalWorkShort FROM TimeAttd_Month WHERE StaffNo = 'Q37B' AND AttdMonth = '03' AND AttdYear = '2024'").Single()))
            ' Flexible month (second pass, minutes): Monday 0900-1800 less the break = 480, OT 1800-1830
            ' = 30; Tuesday 0930-1730 less the break = 420, 60 short, late in and early out.
            Assert.Equal("1,0,0,1,900,30,60", String.Join(",", Rows("SELECT Valid, EarlyOut, LateIn, EarlyOut_LateIn, TotalWorkHours, TotalWorkOT, TotalWorkShort FROM TimeAttd_Month WHERE StaffNo = 'Q37C' AND AttdMonth = '03' AND AttdYear = '2024'").Single()))
        Finally
            Cleanup()
        End Try
    End Sub

    ' Attendance editor (SelTab 3): Q37B's Tuesday out time changed from 1700 to 1800 and
    ' updated; the day is recomputed to a full 8.5 h, marked as user-modified, and the month
    ' summary loses its short hour.
    <Fact>
    Public Sub EditedDayKeptInDailyAndMonth()
        Try
            TwoStaffProcessed()
            Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm = EditQ37BTuesday()
                Dim grid = Ctl(Of DataGridView)(frm, "dgvTA_AttdEditor_Data")
                Assert.Equal("1700", CStr(grid.Rows(0).Cells(2).Value))
                grid.CurrentCell = grid.Rows(0).Cells(2)
                grid.Rows(0).Cells(2).Value = "1800"
                CallPrivate(frm, "dgvTA_AttdEditor_Data_CellEndEdit", grid, New DataGridViewCellEventArgs(2, 0))
                Press(Ctl(Of Button)(frm, "btnTA_AttdEditor_Update"))
                Assert.Equal("1800", CStr(grid.Rows(0).Cells(2).Value))
            End Using
            Assert.Equal("0830,1800,510,1", String.Join(",", Rows("SELECT WorkIn, WorkOut, WorkHours, UsrModified FROM New_TimeAttd_DailyWork WHERE StaffNo = 'Q37B' AND SDate = '20240305'").Single()))
            Assert.Equal("510,0,1", String.Join(",", Rows("SELECT WorkHours, WorkShort, UsrModified FROM New_TimeAttd_Daily WHERE StaffNo = 'Q37B' AND SDate = '20240305'").Single()))
            Assert.Equal("1", Rows("SELECT UsrModified FROM TimeAttd_Daily WHERE StaffNo = 'Q37B' AND SDate = '20240305'").Single()(0))
            Assert.Equal("1020,60,0", String.Join(",", Rows("SELECT TotalWorkHours, TotalWorkOT, TotalWorkShort FROM TimeAttd_Month WHERE StaffNo = 'Q37B' AND AttdMonth = '03' AND AttdYear = '2024'").Single()))
        Finally
            Cleanup()
        End Try
    End Sub

    ' The eight attendance reports (tab 2), each opened in 033's viewer for 5 March / March 2024:
    ' every one lists the computed rows of both staff in its data grid.
    <Fact>
    Public Sub EightReportsShowComputedRows()
        Try
            TwoStaffProcessed()
            Dim shown As New List(Of String)
            Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm = Open(2)
                Ctl(Of MonthCalendar)(frm, "mtcTA_Rpt_Filter").SetDate(New Date(2024, 3, 5))
                Ctl(Of ComboBox)(frm, "cboTA_Rpt_Monthly_Month").SelectedIndex = 2
                Ctl(Of NumericUpDown)(frm, "nudTA_Rpt_Monthly_Year").Value = 2024
                Ctl(Of ComboBox)(frm, "cboTA_Rpt_MonthSumm_Month").SelectedIndex = 2
                Ctl(Of NumericUpDown)(frm, "nudTA_Rpt_MonthSumm_Year").Value = 2024
                ' The sort order has no default: the user picks one (Staff No).
                For Each sort In {"cboTA_Rpt_TS_SortBy", "cboTA_Rpt_Daily_SortBy", "cboTA_Rpt_Monthly_SortBy", "cboTA_Rpt_MonthSumm_SortBy"}
                    Ctl(Of ComboBox)(frm, sort).SelectedIndex = 1
                Next
                For i As Integer = 0 To 7
                    Ctl(Of ComboBox)(frm, "cboTA_Rpt_Type").SelectedIndex = i
                    Dim staff As String = "none"
                    Using d As New OnDialog(Of frmReport.frmReportViewer)(
                            Sub(v)
                                Dim found = Grids(v)
                                staff = String.Join(" ", found.SelectMany(Function(g) g.Rows.Cast(Of DataGridViewRow)()).
                                    SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).
                                    Select(Function(c) Convert.ToString(c.Value).Trim()).Where(Function(x) x = "Q37B" OrElse x = "Q37C").Distinct().OrderBy(Function(x) x))
                                v.Close()
                            End Sub)
                        Press(Ctl(Of Button)(frm, "btnTA_Rpt_View"))
                    End Using
                    shown.Add(i & ":" & staff)
                Next
            End Using
            Assert.Equal(Enumerable.Range(0, 8).Select(Function(i) i & ":Q37B Q37C"), shown)
        Finally
            Cleanup()
        End Try
    End Sub

    ' Work schedules: set H saved as fixed with the default week (Mon-Fri 0830-1800, Saturday
    ' morning, Sunday off), set J saved as flexible with an 8h30 day starting 0930.
    <Fact>
    Public Sub FixedAndFlexibleSchedulesSaved()
        Exec("UPDATE TimeAttd_Schedule SET Type = 'FIX' WHERE WorkSchd_Set = '10'",
             "UPDATE TimeAttd_WorkSchd SET WorkSchd_Type = 1, WorkSchd_WorkIN = '0000', WorkSchd_LunchOUT = '0000', WorkSchd_LunchIN = '0000', WorkSchd_WorkOUT = '0000' WHERE WorkSchd_Set = '8'")
        Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm = Open(0)
            Dim sets = Ctl(Of ComboBox)(frm, "cboTA_WS_WSSet")
            sets.SelectedIndex = 7
            Ctl(Of Button)(frm, "btnTA_WS_Edit").PerformClick()
            Ctl(Of RadioButton)(frm, "rdoAttd_WS_Fix").Checked = True
            Ctl(Of Button)(frm, "btnTA_WS_Default").PerformClick()
            Ctl(Of Button)(frm, "btnTA_WS_Update").PerformClick()

            sets.SelectedIndex = 9
            Ctl(Of Button)(frm, "btnTA_WS_Edit").PerformClick()
            Ctl(Of RadioButton)(frm, "rdoAttd_WS_Flexible").Checked = True
            Ctl(Of CheckBox)(frm, "chkAttd_WS_Flex_EnableStartWork").Checked = True
            Ctl(Of TextBox)(frm, "txtAttd_WS_Flex_StartWorkTime").Text = "0930"
            Ctl(Of NumericUpDown)(frm, "nudAttd_WS_Flex_TWork_Hour").Value = 8
            Ctl(Of NumericUpDown)(frm, "nudAttd_WS_Flex_TWork_Min").Value = 30
            Ctl(Of Button)(frm, "btnTA_WS_Update").PerformClick()
            Assert.Equal(2, mb.Texts.Where(Function(t) t = "Work Schedule updated successfully.").Count())
        End Using
        Assert.Equal({"FIX", "FLEX"}, Rows("SELECT Type FROM TimeAttd_Schedule WHERE WorkSchd_Set = '8' OR WorkSchd_Set = '10' ORDER BY Type").Select(Function(r) r(0)).ToArray())
        Assert.Equal("0|0830|1230|1330|1800", String.Join("|", Rows("SELECT WorkSchd_Type, WorkSchd_WorkIN, WorkSchd_LunchOUT, WorkSchd_LunchIN, WorkSchd_WorkOUT FROM TimeAttd_WorkSchd WHERE WorkSchd_Set = '8' AND WorkSchd_Day = 'Monday'").Single()))
        Assert.Equal("1", Rows("SELECT WorkSchd_Type FROM TimeAttd_WorkSchd WHERE WorkSchd_Set = '8' AND WorkSchd_Day = 'Sunday'").Single()(0))
        Assert.Equal("8|30|0930", String.Join("|", Rows("SELECT TotalWork_Hour, TotalWork_Min, StartWorkTime FROM TimeAttd_FlexWorkSchd WHERE WorkSchd_Set = '10'").Single()))
    End Sub

    ' Attendance readers: the reader moved to the selected list is saved in TimeAttd_Device.
    <Fact>
    Public Sub AttendanceReaderSaved()
        AddReader("Q37R2", "38", "01")
        Exec("DELETE FROM TimeAttd_Device WHERE DeviceTag = 'Q37R2'")
        Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm = Open(4)
            Dim avail = Ctl(Of ListBox)(frm, "lbxAvailableTimeAttdReader")
            Assert.Contains("Q37R2", avail.Items.Cast(Of String)())
            Ctl(Of Button)(frm, "btnEditTA_Device").PerformClick()
            avail.SelectedItem = "Q37R2"
            Ctl(Of Button)(frm, "btnAddReaderTA").PerformClick()
            Ctl(Of Button)(frm, "btnSaveTA_Device").PerformClick()
        End Using
        Assert.Single(Rows("SELECT DeviceTag FROM TimeAttd_Device WHERE DeviceTag = 'Q37R2'"))
        Exec("DELETE FROM TimeAttd_Device WHERE DeviceTag = 'Q37R2'", "DELETE FROM Reader WHERE ReaderTag = 'Q37R2'")
    End Sub

    ' Remarks: the editor's link opens the remarks manager; a remark deleted there (after the
    ' confirmation) leaves TimeAttd_Remarks and the list, the other stays.
    <Fact>
    Public Sub RemarkDeletedInManager()
        Try
            Exec("DELETE FROM TimeAttd_Remarks WHERE Description LIKE 'Q37%'",
                 "INSERT INTO TimeAttd_Remarks VALUES ('Q37 remark A')", "INSERT INTO TimeAttd_Remarks VALUES ('Q37 remark B')")
            Dim listed As String() = Nothing
            Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm = Open(3)
                Using d As New OnDialog(Of frmTimeAttd.frmRemarksManagment)(
                        Sub(f)
                            Dim lst = Ctl(Of ListBox)(f, "lstRemarks")
                            lst.SelectedItem = "Q37 remark A"
                            Press(Ctl(Of Button)(f, "btnDelete"))
                            listed = lst.Items.Cast(Of String)().Where(Function(x) x.StartsWith("Q37")).ToArray()
                            Press(Ctl(Of Button)(f, "btnCLose"))
                        End Sub)
                    CallPrivate(frm, "lnkAttd_AttdEditor_RemarksMngt_LinkClicked", Nothing, Nothing)
                    Assert.True(d.Done)
                End Using
                Assert.Equal({"Are you sure you want to delete?"}, mb.Texts.ToArray())
            End Using
            Assert.Equal({"Q37 remark B"}, listed)
            Assert.Equal({"Q37 remark B"}, Rows("SELECT Description FROM TimeAttd_Remarks WHERE Description LIKE 'Q37%'").Select(Function(r) r(0)).ToArray())
        Finally
            Exec("DELETE FROM TimeAttd_Remarks WHERE Description LIKE 'Q37%'")
        End Try
    End Sub
End Class
