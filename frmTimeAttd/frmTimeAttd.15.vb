' Turns raw clock-reader transactions into daily attendance rows for a chosen set of staff over a
' date range, and keeps the custom range pickers inside one month. StartProcessing turns the
' chosen mode (single day, month or custom range) into yyyyMMdd start and end strings and sizes
' the progress bar. It then runs CalculateWorkingHours followed by CalculateWorkingHours2 and
' writes an audit entry. CalculateWorkingHours clears the range, loads the card transactions once,
' then computes and inserts one row per staff member per day from that member's fixed or flexible
' schedule. Day numbers come from both strings, but year and month come from the start string
' only, so the picker handler keeps both dates in the same month and year.
Imports System.Data.SqlClient
Imports System.Drawing.Color
Imports System.Globalization
Imports System.Math

Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

    '//-- 20130415

    Private Function CalculateWorkingHours(ByVal StaffList As ArrayList, ByVal WorkSchdSet As ArrayList, ByVal TransStartDate As String, ByVal TransEndDate As String) As Boolean
        Dim AttdRecord As String
        Dim DB As clsDB.clsDatabase
        Dim clause As String
        Dim FlexWorkMaxOTDuration, FlexWorkMinOTDurationStart As Integer
        Dim FlexWorkGraceBeforeStart As Integer
        Dim FlexWorkGraceAfterStart As Integer
        Dim FlexWorkBreakDuration As Integer
        Dim Holiday, HolTitle As ArrayList
        Dim UnprocessRecord As ArrayList
        Dim LunchOutTime, LunchInTime, OTStartTime, OTEndTime, WDayStartTime, WDayEndTime As String
        Dim TransData As DataSet
        ' Holds per-day in/out times for one staff member: 32 rows by 2 columns. GetWorkInOutTime
        ' refills it for each staff member, and the day loop reads it by day number.
        Dim WorkIn_WorkOut As String(,)
        Dim WkInTime As String = ""
        Dim WoutTime As String = ""
        ' TotalTReg, T_TOT and T_TROT are declared once for the whole run and are passed to each
        ' calc call and then to InsertIntoAttendanceDB, the same as WkInTime, WoutTime and Remark.
        Dim TotalTReg As Decimal
        Dim T_TOT, T_TROT As Decimal
        Dim WorkType As String

        Dim Remark As String

        Dim FlexWHH, FlexWHM As Integer

        Dim TCounter As Integer
        Dim StartCount As Integer


        'Added on 20130211
        WorkIn_WorkOut = New String(31, 1) {}

        '20120410
        TransData = New DataSet

        '//-- Added on 2012/04/25
        WDayStartTime = Nothing
        WDayEndTime = Nothing

        '//-- Added on 2013/02/04
        OTStartTime = Nothing
        OTEndTime = Nothing

        '//-- Added on 2013/01/22
        LunchOutTime = Nothing
        LunchInTime = Nothing

        WorkType = Nothing

        UnprocessRecord = New ArrayList()
        Holiday = New ArrayList()
        HolTitle = New ArrayList()

        Remark = Nothing

        FlexWorkBreakDuration = 0
        FlexWorkGraceBeforeStart = 0
        FlexWorkGraceAfterStart = 0
        FlexWorkMinOTDurationStart = 0
        FlexWorkMaxOTDuration = 0

        '//-- Added on 2012/02/17
        clause = Nothing

        ' The connection is closed in the Finally block, so it is released on every return path,
        ' including the early False returns and the catch.
        DB = New clsDB.clsDatabase
        '20140507
        DB.DBServer = DBPath
        Try

            ' Clearing must come first: rows for the range are rebuilt from scratch, and if
            ' clearing fails nothing is loaded or inserted.
            If Not ClearTimeAttendanceRecords(TransStartDate, TransEndDate) Then
                txtTA_PAD_BarMsg.Text = "Unable to clean time attendance records! Processing data will be terminated"
                LOG.WriteErrLog(clsLogs.clsLogs.LOGErrCode.E0001, "frmTimeAttd - CalculateWorkingHours : Unable to clean attendance records")
                Return False
            End If

            txtTA_PAD_BarMsg.Text = "Cleaning of time attendance records done!"

            '//-- 20130415
            If lbxSelectedTimeAttdReader.Items.Count > 0 Then
                ' Builds an optional reader filter. For readers A and B it yields "AND ( DevTag =
                ' 'A' OR DevTag = 'B')", with single quotes doubled. With no reader selected,
                ' transactions from every reader are used.
                clause = "AND ( DevTag = '" & Replace(lbxSelectedTimeAttdReader.Items.Item(0).ToString, "'", "''") & "'"
                If lbxSelectedTimeAttdReader.Items.Count > 1 Then
                    For TCounter = 1 To lbxSelectedTimeAttdReader.Items.Count - 1
                        clause += " OR DevTag = '" & Replace(lbxSelectedTimeAttdReader.Items.Item(TCounter).ToString, "'", "''") & "'"
                    Next
                End If
                clause += ")"
            End If

            '20120410
            AttdRecord = "SELECT TransDate, TransTime, TransUser " & _
                "FROM TransRecord " & _
                "WHERE (TransDate >= '" & Replace(TransStartDate, "'", "''") & "' AND TransDate <= '" & Replace(TransEndDate, "'", "''") & "') " & _
                "AND (TransCode = '01' OR TransCode = '02') " & clause & " ORDER BY TransUser, TransDate, TransTime"
            ' Loads transactions with code 01 or 02 in the inclusive date range, sorted by user,
            ' date and time. All staff are read in this one query, and GetWorkInOutTime later
            ' picks out one card at a time.
            If Not DB.ExecuteSQLTable(AttdRecord, TransData) Then
                MsgBox("Unable to load transactions from database", MsgBoxStyle.Exclamation, "MAIS Client")
                LOG.WriteErrLog(clsLogs.clsLogs.LOGErrCode.E0001, "frmTimeAttd - CalculateWorkingHours : Failed to retrieve info from TransRecord table <" & AttdRecord & ">")
                Return False
            End If
            '//-- End of modificaton 20120410


            GetHoliday(Holiday, HolTitle)


            ' Each staff member moves the progress bar once per processed day and once more at the
            ' end. That is days + 1 steps per member, which is what StartProcessing plans for each
            ' pass.
            For TCounter = 0 To StaffList.Count - 1

                txtTA_PAD_BarMsg.Text = "Processing " & TCounter & " of " & StaffList.Count & " cards"

                ' Day numbers go in as two-character strings taken from positions 7–8 of the
                ' yyyyMMdd dates, e.g. "01" and "30" for an April month run.
                If Not GetWorkInOutTime(WorkIn_WorkOut, TransData, StaffList(TCounter), Mid(TransStartDate, 7, 2), Mid(TransEndDate, 7, 2)) Then
                    MsgBox("Unable to get WorkIn and WorkOut time.")
                    Return False
                End If

                ' The two-character day strings convert to integers, so a 20130401–20130430 run
                ' loops from 1 to 30, always inside the month given by the start date.
                For StartCount = Mid(TransStartDate, 7, 2) To Mid(TransEndDate, 7, 2)
                    Dim MyDateTime As DateTime = New DateTime(Mid(TransStartDate, 1, 4), Mid(TransStartDate, 5, 2), CInt(String.Format("{0:00}", StartCount)), MyCalendar)
                    ' With Monday as the first day, Monday is 1 and Sunday is 7. The flexible
                    ' branch subtracts 1 so that Monday maps to index 0 of WorkSchd.
                    Dim MyWeekDay As Integer = Weekday(MyDateTime, FirstDayOfWeek.Monday)
                    Dim MyDateTimeStr As String
                    ' Builds yyyyMMdd for the current day. Because the format is fixed-width
                    ' digits, the string comparison below orders dates correctly.
                    MyDateTimeStr = Mid(TransStartDate, 1, 4) + Mid(TransStartDate, 5, 2) + String.Format("{0:00}", StartCount)

                    ' Entries are matched exactly in the form "card|yyyyMMdd|", and a match skips
                    ' the day with only a progress step.
                    If (UnprocessRecord.IndexOf(StaffList(TCounter) & "|" & Mid(TransStartDate, 1, 6) & String.Format("{0:00}", StartCount) & "|") >= 0) Then
                        pgbTA_PAD.Value += 1
                    ElseIf (MyDateTimeStr > Date.Now.Date.ToString("yyyyMMdd")) Then
                        pgbTA_PAD.Value += 1
                    Else

                        ' WorkSchdSet holds each staff member's schedule index at the same
                        ' position as StaffList, and that index selects the entries in Schd,
                        ' FlexWorkSchd and WorkSchd.
                        If Schd(CInt(WorkSchdSet(TCounter))).Type = "FIX" Then

                            ' For a fixed schedule, the weekday decides the start, end, lunch and
                            ' overtime times and the work type. They are then normalised with
                            ' FormatTimeStr before the calculation.
                            RetrieveWorkSchedule(MyWeekDay, WDayStartTime, WDayEndTime, LunchInTime, LunchOutTime, OTStartTime, OTEndTime, WorkType, WorkSchdSet(TCounter), 0, 0)


                            '//-- Adde on 2014/05/11
                            WDayStartTime = FormatTimeStr(WDayStartTime)
                            WDayEndTime = FormatTimeStr(WDayEndTime)

                            LunchOutTime = FormatTimeStr(LunchOutTime)
                            LunchInTime = FormatTimeStr(LunchInTime)

                            OTStartTime = FormatTimeStr(OTStartTime)
                            OTEndTime = FormatTimeStr(OTEndTime)

                            CalcNormalWorkSchd(TransStartDate, WDayStartTime, LunchOutTime, LunchInTime, WDayEndTime, OTStartTime, OTEndTime, WorkType, WorkIn_WorkOut, StartCount, Holiday, HolTitle, WkInTime, WoutTime, TotalTReg, T_TOT, T_TROT, Remark, WorkSchdSet(TCounter))
                        ElseIf Schd(CInt(WorkSchdSet(TCounter))).Type = "FLEX" Then

                            '//-- Worktime in hours and hours of break before start work
                            FlexWHH = FlexWorkSchd(CInt(WorkSchdSet(TCounter))).TotalWorkHours_Hours
                            FlexWHM = FlexWorkSchd(CInt(WorkSchdSet(TCounter))).TotalWorkHours_Min
                            WDayStartTime = FormatTimeStr(FlexWorkSchd(CInt(WorkSchdSet(TCounter))).StartWorkTime)
                            FlexWorkGraceBeforeStart = FlexWorkSchd(CInt(WorkSchdSet(TCounter))).GraceBeforeStart
                            FlexWorkGraceAfterStart = FlexWorkSchd(CInt(WorkSchdSet(TCounter))).GraceAfterStart
                            FlexWorkBreakDuration = FlexWorkSchd(CInt(WorkSchdSet(TCounter))).BreakDuration
                            FlexWorkMaxOTDuration = FlexWorkSchd(CInt(WorkSchdSet(TCounter))).MaxOTDuration
                            FlexWorkMinOTDurationStart = FlexWorkSchd(CInt(WorkSchdSet(TCounter))).MinOTDurationStart

                            ' The per-weekday type code becomes the text the calculation expects.
                            ' A code other than 0, 1 or 2 leaves WorkType as it was for the
                            ' previous day.
                            Select Case WorkSchd(CInt(WorkSchdSet(TCounter)), MyWeekDay - 1).WorkSchd_Type
                                Case 0
                                    WorkType = "Work Day"
                                Case 1
                                    WorkType = "Off Day"
                                Case 2
                                    WorkType = "Holiday"
                            End Select

                            CalcFlexibleWorkSchd(TransStartDate, FlexWHH, FlexWHM, WDayStartTime, FlexWorkGraceBeforeStart, FlexWorkGraceAfterStart, FlexWorkBreakDuration, FlexWorkMaxOTDuration, FlexWorkMinOTDurationStart, WorkType, WorkIn_WorkOut, StartCount, Holiday, HolTitle, WkInTime, WoutTime, TotalTReg, T_TOT, T_TROT, Remark)

                        End If

                        ' Times that were not filled in are stored as "00:00" rather than as empty
                        ' strings.
                        If WkInTime = "" Then WkInTime = "00:00"
                        If WoutTime = "" Then WoutTime = "00:00"

                        ' One attendance row per staff member per processed day, keyed by card and
                        ' yyyyMMdd.
                        InsertIntoAttendanceDB(StaffList(TCounter), Mid(TransStartDate, 1, 4) & Mid(TransStartDate, 5, 2) & String.Format("{0:00}", StartCount), WkInTime, WoutTime, TotalTReg, T_TOT, T_TROT, Remark)

                        '20120413
                        Application.DoEvents()

                        pgbTA_PAD.Value += 1
                    End If
                Next

                ' DoEvents lets the form repaint the bar and message between staff members during
                ' a long run.
                Application.DoEvents()
                pgbTA_PAD.Value += 1

            Next
            Return True
        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LOGErrCode.E0001, "frmTimeAttd - CalculateWorkingHours : " & ex.Message)
            Return False
        Finally
            DB.Close()
        End Try


    End Function

    ''' <summary>
    ''' Runs a full processing pass for the mode chosen on the form, and restores the controls
    ''' whether it succeeds or fails.
    ''' </summary>
    Private Sub StartProcessing()
        Dim StartDate, EndDate As String
        Dim TempMonth As Object
        Dim TempYear As Object
        Dim MDay As String
        Dim FailedMsg, AuditMsg, AuditAction As String

        Try
            StartDate = ""
            EndDate = ""

            ' Sets the controls to the processing state, and every exit path later sets them back
            ' with "D".
            SetPADControl("P"c)
            pgbTA_PAD.Value = 0

            '//-- Added on 2011/12/08
            txtTA_PAD_BarMsg.Text = "Cleaning of time attendance records"

            '//-- Added on 2011/12/06
            GetModifiedAttd()


            If rdoTA_PAD_Daily.Checked = True Then

                ' Reads the date box as dd/MM/yyyy: "15/04/2013" becomes "20130415". One day means
                ' days + 1 = 2 steps per pass, and 4 over both passes.
                StartDate = Mid(txtTA_PAD_Date.Text, 7, 4) & Mid(txtTA_PAD_Date.Text, 4, 2) & Mid(txtTA_PAD_Date.Text, 1, 2)
                EndDate = StartDate
                pgbTA_PAD.Maximum = (StaffList.Count) * 4
                FailedMsg = "Processing of daily attendance data did not complete"
                AuditMsg = "Process daily attendance data for <" & StartDate & ">"
                AuditAction = "Process Daily Data"

            ElseIf rdoTA_PAD_Monthly.Checked = True Then

                TempYear = nudTA_PAD_Year.Value
                ' SelectedIndex is zero-based, so index 3 becomes "04".
                TempMonth = String.Format("{0:00}", cboTA_PAD_Month.SelectedIndex + 1)

                StartDate = TempYear & TempMonth & "01"
                ' For April 2013 this gives start "20130401" and end "20130430".
                EndDate = TempYear & TempMonth & DateTime.DaysInMonth(CInt(TempYear), CInt(TempMonth))
                ' Allows (days + 1) steps per staff member for each of the two passes. For
                ' example, 10 staff in a 30-day month gives 10 × 31 × 2 = 620.
                pgbTA_PAD.Maximum = (StaffList.Count) * (DateTime.DaysInMonth(CInt(TempYear), CInt(TempMonth)) + 1) * 2
                FailedMsg = "Processing of monthly attendance data did not complete"
                AuditMsg = "Process monthly attendance data for <" & TempMonth & ">"
                AuditAction = "Process Monthly Data"
            Else

                ' DateDiff counts the gap between the days, e.g. 2 for the 3rd to the 5th. Three
                ' days are processed, so MDay + 2 equals days + 1.
                MDay = DateDiff(DateInterval.Day, dtpTA_PAD_SDate.Value, dtpTA_PAD_EDate.Value)
                StartDate = dtpTA_PAD_SDate.Value.ToString("yyyyMMdd")
                EndDate = dtpTA_PAD_EDate.Value.ToString("yyyyMMdd")
                pgbTA_PAD.Maximum = (StaffList.Count) * (MDay + 2) * 2
                FailedMsg = "Processing of attendance data did not complete"
                AuditMsg = "Process attendance data from <" & StartDate & "> to <" & EndDate & ">"
                AuditAction = "Process Range Data"
            End If

            '//--- CheckInOut Only for AdjustTimeAttendance and Half-day OT Only
            ' CalculateWorkingHours clears the range's earlier records, so it runs before the
            ' second pass.
            If Not CalculateWorkingHours(StaffList, WorkSchdSet, StartDate, EndDate) Then
                ' A failed pass is turned into an exception so that the shared catch logs it,
                ' shows the message and re-enables the controls. CalculateWorkingHours2 does not
                ' run if the first pass fails.
                Throw New ApplicationException(FailedMsg)
            End If

            '//-- Added on 2011/12/29
            '//-- Objective: If no WorkIn and WorkOut, check Time Attendant Type Schedule. 
            '//--             Get Reader time, compare and determine the type of WorkIn and WorkOut
            If Not CalculateWorkingHours2(StaffList, WorkSchdSet, StartDate, EndDate) Then
                Throw New ApplicationException(FailedMsg)
            End If

            '//-- Added on 2013/01/03
            AuditTrail(AuditMsg, "Time Attendance", AuditAction)

            txtTA_PAD_BarMsg.Text = "Time attendance records process completed successfully!"

            SetPADControl("D"c)

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LOGErrCode.E0001, "frmTimeAttd - StartProcessing : " & ex.Message)
            txtTA_PAD_BarMsg.Text = "Time attendance records process did not complete!"
            MsgBox("Unable to process time attendance records", MsgBoxStyle.Exclamation, "MAIS Client")
            SetPADControl("D"c)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the start and end pickers in one month and year, with the start day no later than the
    ''' end day, because CalculateWorkingHours takes the year and month from the start date only.
    ''' </summary>
    Private Sub dtpTA_PAD_SDate_EDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTA_PAD_SDate.ValueChanged, dtpTA_PAD_EDate.ValueChanged

        '//-- Added on 20120828
        Dim DateFormat As DateTimeFormatInfo = New CultureInfo("en-US", False).DateTimeFormat
        Dim DaysInMonth As String
        Dim DaysInMonth2 As String


        ' The sender is matched by control name, because this one handler serves both pickers.
        If sender.Name = dtpTA_PAD_SDate.Name Then
            If dtpTA_PAD_SDate.Value.Day > dtpTA_PAD_EDate.Value.Day Or dtpTA_PAD_SDate.Value.Month <> dtpTA_PAD_EDate.Value.Month Or dtpTA_PAD_SDate.Value.Year <> dtpTA_PAD_EDate.Value.Year Then
                If dtpTA_PAD_SDate.Value.Day > dtpTA_PAD_EDate.Value.Day Then
                    ' Setting the end date raises this handler again for the end picker. Both
                    ' dates are now equal, so that second call changes nothing.
                    dtpTA_PAD_EDate.Value = dtpTA_PAD_SDate.Value
                Else
                    ' The start moved to another month, so the end is pulled into the same month.
                    ' Its day is kept but clamped to the month's length: a start of 10 Feb 2013
                    ' with an end of 31 Mar gives an end of 28 Feb.
                    DaysInMonth = System.DateTime.DaysInMonth(dtpTA_PAD_SDate.Value.Year, dtpTA_PAD_SDate.Value.Month)
                    If dtpTA_PAD_EDate.Value.Day > DaysInMonth Then
                        ' Dates are built as M/d/yyyy text and parsed with en-US rules, so the
                        ' result does not depend on the machine's regional settings.
                        dtpTA_PAD_EDate.Value = Convert.ToDateTime(dtpTA_PAD_SDate.Value.Month & "/" & DaysInMonth & "/" & dtpTA_PAD_SDate.Value.Year, DateFormat)
                    Else
                        dtpTA_PAD_EDate.Value = Convert.ToDateTime(dtpTA_PAD_SDate.Value.Month & "/" & dtpTA_PAD_EDate.Value.Day & "/" & dtpTA_PAD_SDate.Value.Year, DateFormat)
                    End If
                End If
            End If
        ElseIf sender.Name = dtpTA_PAD_EDate.Name Then
            If dtpTA_PAD_EDate.Value.Day < dtpTA_PAD_SDate.Value.Day Or dtpTA_PAD_EDate.Value.Month <> dtpTA_PAD_SDate.Value.Month Or dtpTA_PAD_EDate.Value.Year <> dtpTA_PAD_SDate.Value.Year Then
                If dtpTA_PAD_EDate.Value.Day < dtpTA_PAD_SDate.Value.Day Then
                    ' An end day earlier than the start day pulls the start back to the same date
                    ' as the end.
                    dtpTA_PAD_SDate.Value = dtpTA_PAD_EDate.Value
                Else
                    DaysInMonth2 = System.DateTime.DaysInMonth(dtpTA_PAD_EDate.Value.Year, dtpTA_PAD_EDate.Value.Month)
                    If dtpTA_PAD_SDate.Value.Day > DaysInMonth2 Then
                        dtpTA_PAD_EDate.Value = Convert.ToDateTime(dtpTA_PAD_EDate.Value.Month & "/" & DaysInMonth2 & "/" & dtpTA_PAD_EDate.Value.Year, DateFormat)
                    Else
                        ' The start date moves into the end date's month and year and keeps its
                        ' own day.
                        dtpTA_PAD_SDate.Value = Convert.ToDateTime(dtpTA_PAD_EDate.Value.Month & "/" & dtpTA_PAD_SDate.Value.Day & "/" & dtpTA_PAD_EDate.Value.Year, DateFormat)
                    End If
                End If
            End If
        End If

    End Sub
End Class
