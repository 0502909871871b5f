' Works out daily attendance figures and stores them. One routine splits an edited clock-in and
' clock-out pair into regular minutes and overtime minutes against the day's schedule. Another
' turns a day's processed sessions into detail rows and one summary row, and a third sums a staff
' member's daily rows for a month into a monthly record. The report button runs one report
' routine, chosen by the report-type combo box, with a wait panel shown during the call. Each
' routine catches its own exceptions and logs them instead of rethrowing.
Imports clsDB.clsDatabase
Imports clsDB.clsDate
Imports clsDB.clsTimeAttendance

Partial Public Class frmTimeAttd

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Times are compared in two ways: as DateTime minute differences and as plain strings after
    ''' FormatTimeStr. The string comparisons order correctly only when both sides share the same
    ''' fixed-width form.
    ''' </summary>
    Private Sub CalculateEditedWorkingHours_Fix2(ByVal WorkSchd As Integer, ByVal sDate As String, ByVal TransWorkIn As String, ByVal TransWorkOut As String, ByRef WorkHours As Integer, ByRef WorkOT As Integer, ByVal Idx As Integer)
        Dim WorkDay As Integer
        Dim WorkDate As Date

        Dim ValWorkIn As String = Nothing
        Dim ValWorkOut As String = Nothing
        Dim ValLunchIn As String = Nothing
        Dim ValLunchOut As String = Nothing
        Dim ValOTStart As String = Nothing
        Dim ValOTEnd As String = Nothing
        Dim ValWorkType As String = Nothing

        Dim TransWorkIn1 As String = ""
        Dim TransWorkOut1 As String = ""
        Dim TransWorkIn2 As String = ""
        Dim TransWorkOut2 As String = ""
        Dim TransWorkHours1 As Integer = 0
        Dim TransWorkHours2 As Integer = 0

        Dim GPWorkLunchIn As Integer = 0
        Dim GPOTValid As Integer = 0

        Try
            WorkDate = New Date(CInt(Mid(sDate, 1, 4)), CInt(Mid(sDate, 5, 2)), CInt(Mid(sDate, 7, 2)), MyCalendar)
            ' With Monday as the first day, Weekday returns 1 for Monday through 7 for Sunday, and
            ' this number selects the schedule row.
            WorkDay = Weekday(WorkDate, FirstDayOfWeek.Monday)

            WorkHours = 0
            WorkOT = 0

            ' The schedule times come back through ByRef arguments. GPWorkLunchIn and GPOTValid
            ' are filled as well but are not read again here.
            Call RetrieveWorkSchedule(WorkDay, ValWorkIn, ValWorkOut, ValLunchIn, ValLunchOut, ValOTStart, ValOTEnd, ValWorkType, WorkSchd, GPWorkLunchIn, GPOTValid)

            ValWorkIn = FormatTimeStr(ValWorkIn)
            ValWorkOut = FormatTimeStr(ValWorkOut)
            ValLunchIn = FormatTimeStr(ValLunchIn)
            ValLunchOut = FormatTimeStr(ValLunchOut)
            ValOTStart = FormatTimeStr(ValOTStart)
            ValOTEnd = FormatTimeStr(ValOTEnd)
            TransWorkIn = FormatTimeStr(TransWorkIn)
            TransWorkOut = FormatTimeStr(TransWorkOut)


            ' TransWorkIn1 keeps the raw clock-in and TransWorkIn2 is the adjusted start that gets
            ' counted. Both begin equal, and only TransWorkIn2 is moved.
            TransWorkIn1 = TransWorkIn
            TransWorkIn2 = TransWorkIn

            ' DateDiff(Minute, a, b) gives b - a, so a negative result means the clock-in is
            ' earlier than ValLunchOut.
            If DateDiff(DateInterval.Minute, Convert.ToDateTime(ValLunchOut), Convert.ToDateTime(TransWorkIn1)) < 0 Then 'transwork in < lunch out
            Else
                ' A clock-in that falls between ValLunchOut and ValLunchIn is moved forward to
                ' ValLunchIn, so minutes during lunch are not counted.
                If DateDiff(DateInterval.Minute, Convert.ToDateTime(ValLunchIn), Convert.ToDateTime(TransWorkIn1)) <= 0 Then 'start
                    TransWorkIn2 = ValLunchIn
                ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(ValWorkOut), Convert.ToDateTime(TransWorkIn1)) >= 0 Then
                    If ValOTStart <> ValOTEnd Then
                        If TransWorkIn1 > ValOTEnd Then
                            TransWorkIn2 = ""
                        ElseIf TransWorkIn1 <= ValOTStart Then
                            TransWorkIn2 = ValOTStart
                        End If
                    Else
                        TransWorkIn2 = ""
                    End If

                End If
            End If

            ' TransWorkOut1 keeps the raw clock-out and TransWorkOut2 is the adjusted end used in
            ' the subtractions below.
            TransWorkOut1 = TransWorkOut
            TransWorkOut2 = TransWorkOut

            ' A clock-out at or before ValLunchOut counts the whole span from the adjusted start,
            ' with no lunch deduction.
            If DateDiff(DateInterval.Minute, Convert.ToDateTime(ValLunchOut), Convert.ToDateTime(TransWorkOut1)) <= 0 Then
                TransWorkHours1 = DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn2), Convert.ToDateTime(TransWorkOut2))

            ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(ValLunchIn), Convert.ToDateTime(TransWorkOut1)) <= 0 Then
                ' A clock-out during lunch is cut back to ValLunchOut. For example, in at 08:00,
                ' out at 12:30 with lunch from 12:00 to 13:00 gives 240 minutes.
                TransWorkOut2 = ValLunchOut

                ' Minutes are counted only for a start before ValLunchOut. A start moved to
                ' ValLunchIn leaves TransWorkHours1 at 0.
                If TransWorkIn2 < ValLunchOut Then
                    TransWorkHours1 = DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn2), Convert.ToDateTime(TransWorkOut2))
                ElseIf TransWorkIn2 = ValLunchIn Then
                End If
            ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(ValWorkOut), Convert.ToDateTime(TransWorkOut1)) < 0 Then
                ' A start before lunch has the lunch span deducted, while a start at or after
                ' ValLunchIn counts straight through to the clock-out.
                If TransWorkIn2 < ValLunchOut Then
                    ' Lunch is deducted as the span from ValLunchOut to ValLunchIn. For
                    ' example, in at 08:00, out at 17:00, ValLunchOut 12:00 and ValLunchIn
                    ' 13:00 give 540 - 60 = 480 minutes.
                    TransWorkHours1 = DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn2), Convert.ToDateTime(TransWorkOut2)) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(ValLunchOut), Convert.ToDateTime(ValLunchIn)))
                ElseIf TransWorkIn2 >= ValLunchIn Then
                    TransWorkHours1 = DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn2), Convert.ToDateTime(TransWorkOut2))
                End If
            ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(ValWorkOut), Convert.ToDateTime(TransWorkOut1)) >= 0 Then
                ' Regular minutes stop at ValWorkOut no matter how late the clock-out is. For
                ' example, in at 08:00, out at 19:00, ValWorkOut 17:00 and lunch from 12:00 to
                ' 13:00 give 540 - 60 = 480. Any time past ValWorkOut can only enter through the
                ' overtime block below.
                If TransWorkIn2 < ValLunchOut Then
                    TransWorkHours1 = DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn2), Convert.ToDateTime(ValWorkOut)) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(ValLunchOut), Convert.ToDateTime(ValLunchIn)))
                ElseIf (TransWorkIn2 >= ValLunchIn) And (TransWorkIn2 <= ValWorkOut) Then
                    TransWorkHours1 = DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn2), Convert.ToDateTime(ValWorkOut))
                End If

                ' Overtime is counted only when an OT window is set, meaning neither end is
                ' "00:00" and the two ends differ.
                If (ValOTStart <> "00:00") And (ValOTEnd <> "00:00") And (ValOTStart <> ValOTEnd) Then
                    ' For a same-day window, overtime is counted only when the clock-out passes
                    ' ValOTStart. The end is capped at ValOTEnd and an earlier start is raised to
                    ' ValOTStart. For example, with OT from 18:00 to 20:00, in at 08:00 and out at
                    ' 21:00, this gives 120 minutes.
                    If Convert.ToDateTime(ValOTStart) < Convert.ToDateTime(ValOTEnd) Then
                        If TransWorkOut1 > ValOTStart Then
                            If TransWorkOut1 > ValOTEnd Then
                                TransWorkOut2 = ValOTEnd
                            End If

                            If TransWorkIn1 < ValOTStart Then
                                TransWorkIn2 = ValOTStart
                            End If

                            TransWorkHours2 = DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn2), Convert.ToDateTime(TransWorkOut2))
                        End If
                    Else
                        ' A ValOTStart later than ValOTEnd marks a window that crosses midnight.
                        ' Such a window applies when the clock-out is after ValOTStart or earlier
                        ' than the clock-in.
                        If (TransWorkOut1 > ValOTStart) Or (TransWorkOut1 < TransWorkIn1) Then
                            If TransWorkIn1 < ValOTStart Then
                                TransWorkIn2 = ValOTStart
                            End If

                            If TransWorkOut1 > ValOTStart Then
                                TransWorkHours2 = DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn2), Convert.ToDateTime(TransWorkOut2))
                            ElseIf TransWorkOut1 <= ValOTEnd Then
                                ' Minutes up to 23:59, plus 1 for the last minute before midnight,
                                ' plus the minutes from 0:00 onward. For example, a start of 22:00
                                ' and an end of 01:00 give 119 + 1 + 60 = 180.
                                TransWorkHours2 = DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn2), Convert.ToDateTime("23:59")) + 1 + DateDiff(DateInterval.Minute, Convert.ToDateTime("0:00"), Convert.ToDateTime(TransWorkOut2))
                            Else
                                ' A clock-out past ValOTEnd is capped at ValOTEnd, using the same
                                ' midnight arithmetic.
                                TransWorkHours2 = DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn2), Convert.ToDateTime("23:59")) + 1 + DateDiff(DateInterval.Minute, Convert.ToDateTime("0:00"), Convert.ToDateTime(ValOTEnd))
                            End If
                        End If
                    End If
                End If
            End If

            WorkHours = TransWorkHours1
            WorkOT = TransWorkHours2

            ' The same minutes are also written into the per-staff lists at Idx, so those lists
            ' agree with the ByRef outputs.
            CurrStaffTWorkHours.Item(Idx) = TransWorkHours1
            CurrStaffTWorkOT.Item(Idx) = TransWorkHours2

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - CalculateEditedWorkingHours_Fix2 : " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Adds one dtDailyWork row for each processed session and one dtDaily row for the day. Each
    ''' ProcessedData entry is a pipe-separated string with at least six fields: index, in, out,
    ''' hours, OT and source.
    ''' </summary>
    Private Sub SaveProcessedDataIntoDataTable(ByVal StaffNo As String, ByVal TransactionDate As String, ByVal WorkHours As String, ByVal WorkOT As String, ByVal WorkShort As String, ByVal ProcessedData As ArrayList, ByVal AttRemarks As String, ByRef dtDailyWork As DataTable, ByRef dtDaily As DataTable, ByVal GPOTValid As Integer)
        Dim aRow As DataRow
        Dim WorkDay As Integer
        Dim arrOutput(13) As String
        Dim aDWRow As DataRow
        Dim WorkDate As Date
        Dim Day As String = Nothing
        Dim RemarkCount() As Integer = {0, 0, 0, 0, 0, 0, 0}
        Dim dWorkHours As Decimal
        Dim sTranNo As String = ""
        Dim sWorkRow() As String

        Try
            WorkDate = New Date(CInt(Mid(TransactionDate, 1, 4)), CInt(Mid(TransactionDate, 5, 2)), CInt(Mid(TransactionDate, 7, 2)), MyCalendar)
            WorkDay = Weekday(WorkDate, FirstDayOfWeek.Monday)

            Dim oWorkHoursFormat As System.Globalization.NumberFormatInfo
            ' The en-US number format makes the hour figures use a period as the decimal mark,
            ' whatever the machine's culture.
            oWorkHoursFormat = New System.Globalization.CultureInfo("en-US", False).NumberFormat

            For i As Integer = 0 To ProcessedData.Count - 1
                sWorkRow = ProcessedData(i).ToString.Split("|"c)
                aDWRow = dtDailyWork.NewRow
                Dim arrDWOutput(7) As String
                Dim bExist As Boolean = False

                arrDWOutput(0) = StaffNo 'staffno
                arrDWOutput(1) = sWorkRow(0) 'TimeTable Index
                arrDWOutput(2) = RemoveTimeFormat(sWorkRow(1)) 'transin
                arrDWOutput(3) = RemoveTimeFormat(sWorkRow(2)) 'transout 
                arrDWOutput(4) = sWorkRow(3) 'work hours

                Dim sOriginalsource As String = ""

                ' Searches ModifiedAttd for the first entry whose first four pipe fields match
                ' this row. sOriginalsource is read before each test, so after Exit For it holds
                ' field 6 of the matching entry.
                For j As Integer = 0 To ModifiedAttd.Count - 1
                    Dim sModAttd() As String = Split(ModifiedAttd.Item(j), "|")
                    Dim ModStaffNo As String = sModAttd(0)
                    Dim ModTransDate As String = sModAttd(1)
                    Dim ModTransIn As String = sModAttd(2)
                    Dim ModTransOut As String = sModAttd(3)

                    sOriginalsource = sModAttd(6)

                    If (ModStaffNo = arrDWOutput(0)) And (ModTransDate = arrDWOutput(1)) And _
                    (ModTransIn = arrDWOutput(2)) And (ModTransOut = arrDWOutput(3)) Then
                        bExist = True
                        Exit For
                    End If
                Next
                ' A matching session is flagged 1 and keeps the source recorded in ModifiedAttd. A
                ' session with no match is flagged 0 and takes its source from the processed row.
                If bExist = True Then
                    arrDWOutput(6) = sOriginalsource
                    arrDWOutput(7) = 1  'Flagging
                Else
                    arrDWOutput(6) = sWorkRow(5)
                    arrDWOutput(7) = 0
                End If

                ' The day's OT string is converted to a number and compared with GPOTValid. For
                ' example, with GPOTValid 30 and a day total of 20, every session's OT is stored
                ' as 0.
                If WorkOT >= GPOTValid Then
                    arrDWOutput(5) = sWorkRow(4)
                Else
                    arrDWOutput(5) = 0
                End If


                aDWRow.ItemArray = arrDWOutput
                dtDailyWork.Rows.Add(aDWRow)
            Next

            ' The same threshold zeroes the day total before it goes into the dtDaily row.
            If WorkOT < GPOTValid Then
                WorkOT = 0
            End If

            ' A recognised remark sets exactly one of the seven counters to 1. Any other text
            ' leaves all seven at 0.
            Select Case AttRemarks
                Case "Valid"
                    RemarkCount(0) += 1
                Case "Absent"
                    RemarkCount(1) += 1
                Case "Early Out"
                    RemarkCount(2) += 1
                Case "Late In"
                    RemarkCount(3) += 1
                Case "Late In & Early Out"
                    RemarkCount(4) += 1
                Case "Incomplete"
                    RemarkCount(5) += 1
                Case "Off Day"
                    RemarkCount(6) += 1
            End Select

            Select Case WorkDay
                Case 1
                    Day = "Monday"
                Case 2
                    Day = "Tuesday"
                Case 3
                    Day = "Wednesday"
                Case 4
                    Day = "Thursday"
                Case 5
                    Day = "Friday"
                Case 6
                    Day = "Saturday"
                Case 7
                    Day = "Sunday"
            End Select

            arrOutput(0) = StaffNo
            arrOutput(1) = TransactionDate
            arrOutput(2) = WorkDay
            ' Each figure passes through Decimal so the en-US format is applied. A non-numeric
            ' string throws here, after the detail rows have already been added, so the day's
            ' summary row is then missing.
            dWorkHours = WorkHours
            arrOutput(3) = dWorkHours.ToString(oWorkHoursFormat)
            dWorkHours = WorkOT
            arrOutput(4) = dWorkHours.ToString(oWorkHoursFormat)
            dWorkHours = WorkShort
            arrOutput(5) = dWorkHours.ToString(oWorkHoursFormat)
            arrOutput(6) = RemarkCount(0)
            arrOutput(7) = RemarkCount(1)
            arrOutput(8) = RemarkCount(2)
            arrOutput(9) = RemarkCount(3)
            arrOutput(10) = RemarkCount(4)
            arrOutput(11) = RemarkCount(5)
            arrOutput(12) = RemarkCount(6)
            arrOutput(13) = 0

            aRow = dtDaily.NewRow
            aRow.ItemArray = arrOutput
            dtDaily.Rows.Add(aRow)

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - SaveProcessedData : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False on a query failure, an insert failure or an exception. It returns True
    ''' otherwise, including when the query brings back no row and nothing is inserted.
    ''' </summary>
    Private Function ProcessAttendanceSummary2(ByVal StaffNo As String, ByVal Month As String, ByVal Year As String) As Boolean
        Dim sSQL1 As String
        Dim sSQL2 As String
        Dim Db1 As clsDB.clsDatabase
        Dim ReadData As ArrayList
        Dim BlIdentifier As Integer
        Dim ReadRow() As String

        ' The range runs from day 01 to DaysInMonth of the month, compared as yyyyMMdd strings, so
        ' Month must arrive as two digits. February of a leap year, for example, ends at 29.
        sSQL1 = "SELECT SUM(Valid), SUM(Absent), SUM(EarlyOut), SUM(LateIn), SUM(EarlyOut_LateIn), SUM(Incomplete), SUM(WorkHours), SUM(WorkOT), SUM(WorkShort), SUM(UsrModified), SUM(OffDay) " & _
                "FROM New_TimeAttd_Daily " & _
                "WHERE StaffNo = '" & Replace(StaffNo, "'", "''") & "' AND SDate >= '" & Year & Month & "01' AND SDate <= '" & Year & Month & DateTime.DaysInMonth(Year, Month) & "'"

        ReadData = New ArrayList
        BlIdentifier = 0

        Db1 = New clsDB.clsDatabase
        Db1.DBServer = DBPath

        Try
            If Db1.ExecuteSQLQuery(sSQL1, ReadData) = False Then
                MsgBox("Unable to count remarks.")
                Return False
            Else
                If ReadData.Count > 0 Then
                    ' Fields follow the SUM order, so index 9 is the UsrModified total and index
                    ' 10 the OffDay total.
                    ReadRow = Split(ReadData.Item(0), "|")
                    ' Any modified day in the month stores 1 instead of the actual count.
                    If ReadRow(9) > 0 Then
                        BlIdentifier = 1
                    End If
                    ' With no column list, the values must follow the table's column order: staff,
                    ' month and year, then the sums in query order, with the identifier replacing
                    ' the UsrModified total.
                    sSQL2 = "INSERT INTO TimeAttd_Month " & _
                    "VALUES ('" & Replace(StaffNo, "'", "''") & "', '" & Month & "', '" & Year & "', " & _
                    "'" & ReadRow(0) & " ', '" & ReadRow(1) & "', '" & ReadRow(2) & "', '" & ReadRow(3) & "', " & _
                    "'" & ReadRow(4) & "', '" & ReadRow(5) & "', '" & ReadRow(6) & "', '" & ReadRow(7) & "', " & _
                    "'" & ReadRow(8) & "', '" & BlIdentifier & "', '" & ReadRow(10) & " ')"

                    If Db1.ExecuteSQLCommand(sSQL2) = False Then
                        MsgBox("Unable to insert monthly processed attendance summary into the database", MsgBoxStyle.Exclamation, "MAIS Client")
                        LOG.WriteErrLog(0, "frmTimeAttd - ProcessAttendanceSummary : Failed to insert info to TimeAttd_Month table <" & sSQL2 & ">")
                        Return False
                    End If
                End If
            End If
            Return True

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - ProcessAttendanceSummary2 : " & ex.Message)
            Return False

        Finally
            ' Runs on every path, including the early Return statements, so the connection is
            ' closed each time.
            Db1.Close()
        End Try
    End Function

    ''' <summary>
    ''' While the selected report runs on the UI thread, the wait panel is shown and the button is
    ''' disabled. Indexes 0 to 7 pick a report, and any other index runs nothing.
    ''' </summary>
    Private Sub btnTA_Rpt_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTA_Rpt_View.Click
        pnlWait.Visible = True
        btnTA_Rpt_View.Enabled = False
        pnlWait.BringToFront()

        Select Case cboTA_Rpt_Type.SelectedIndex
            Case 0
                TimeSheetReport()
            Case 1
                NewDailyAttdReport()
            Case 2
                NewDailyAttdSummReport()
            Case 3
                NewMonthlyReport()
            Case 4
                MonthlySummReport()
            Case 5
                CustReportWorkInWorkOut()
            Case 6
                DailyReport()
            Case 7
                MonthlyReport()
        End Select

        btnTA_Rpt_View.Enabled = True
        pnlWait.Visible = False
        pnlWait.SendToBack()
    End Sub

End Class
