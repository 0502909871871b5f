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
            AddReader("Q37R1", "37", "01")
            Exec("DELETE FROM Personnel WHERE StaffNo LIKE 'Q37%'", "DELETE FROM Cards WHERE CardNo LIKE '9937%'",
                 "DELETE FROM TransRecord WHERE TransUser LIKE 'Q37%'", "DELETE FROM TimeAttd_Device WHERE DeviceTag = 'Q37R1'",
                 "UPDATE TimeAttd_WorkSchd SET WorkSchd_Type = 0, WorkSchd_WorkIN = '0830', WorkSchd_LunchOUT = '1230', WorkSchd_LunchIN = '1330', WorkSchd_WorkOUT = '1800', WorkSchd_OTStart = '0000', WorkSchd_OTEnd = '0000' WHERE WorkSchd_Set = '9'",
                 "UPDATE TimeAttd_Schedule SET Type = 'FIX' WHERE WorkSchd_Set = '9'",
                 "INSERT INTO Personnel (StaffNo, Name, DeptTag, PostTag, WorkSchd_Set) VALUES ('Q37A', 'Q37 Alpha', '', '', '9')",
                 "INSERT INTO Cards (CardNo, StaffNo, PIN, Start_Date, Expiry_Date, AccTag, CardType, TmpCardNo) VALUES ('9937A', 'Q37A', '0000', '20240101', '20301231', '', 'STAFF', '')",
                 "INSERT INTO TimeAttd_Device VALUES ('Q37R1')")
            Swipe("Q37A", "20240304", "0825", "01") : Swipe("Q37A", "20240304", "1800", "02")
            Swipe("Q37A", "20240305", "0845", "01") : Swipe("Q37A", "20240305", "1730", "02")
            Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm = Open(1)
                Ctl(Of RadioButton)(frm, "rdoTA_PAD_Range").Checked = True
                Ctl(Of DateTimePicker)(frm, "dtpTA_PAD_SDate").Value = New Date(2024, 3, 4)
                Ctl(Of DateTimePicker)(frm, "dtpTA_PAD_EDate").Value = New Date(2024, 3, 6)
                Ctl(Of Button)(frm, "btnTA_PAD_Process").PerformClick()
            End Using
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
