' Turns raw clock transactions into daily and monthly attendance records for a list of staff over
' one date range. CalculateWorkingHours2 loads every matching transaction once. For each staff
' member it then calls GetWorkInOutTime2 to file that person's punches by day of month, runs the
' fixed or flexible schedule calculation for each day up to today, and appends the results to two
' in-memory tables. Both tables are bulk copied to the database only after all staff are
' processed, and the per-staff summary runs only after both copies succeed. GetWorkInOutTime2
' deletes the rows it consumes from the shared transaction table, so each later staff member has
' fewer rows to scan.
Imports clsDB
Imports clsLogs

Imports System.Globalization
Imports System.Text

Imports frmReport


Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form


    'Work Schedule definition

#Region "TimeAttendance Calculation"
    ''' <summary>
    ''' Returns True only when the whole run completes. A load or save failure shows a message and
    ''' returns False, and an exception is logged and leaves the result at its default False.
    ''' StaffList and WorkSchdSet are parallel, so the schedule for StaffList(i) is WorkSchdSet(i).
    ''' Dates are yyyyMMdd strings: day numbers come from characters 7-8, while the year and month
    ''' for every processed day come from TransStartDate alone.
    ''' </summary>
    Private Function CalculateWorkingHours2(ByVal StaffList As ArrayList, ByVal WorkSchdSet As ArrayList, _
                                           ByVal TransStartDate As String, ByVal TransEndDate As String) As Boolean


        '===== Declaration Part =====
        Dim StaffTransWork(31) As StaffTransWork    'Store daily transaction

        ' Filled by one query covering all staff; GetWorkInOutTime2 removes rows from its first
        ' table as each staff member is handled.
        Dim DBTransData As New DataSet

        '(a) Variable used for selected Work Schedule
        Dim WorkSchdId As String
        ' These schedule values are set for each processed day by the fixed or flexible branch.
        ' They are declared outside the loops, so any value a branch does not reassign carries
        ' over from the previous day or staff member.
        Dim WorklHour_Start As String
        Dim LunchIn As String
        Dim WorklHour_End As String
        Dim LunchOut As String
        Dim OTStart As String
        Dim WorkRestMin_Start As String
        Dim OTEnd As String
        Dim WorkRestMin_End As String
        Dim WorkSchdType As String
        Dim GPWorkLunchIn As Integer
        Dim GPOTValid As Integer

        '(b) Variable used for selected Flex. Work Schedule
        Dim FlexWorkHour As Integer
        Dim FlexWorkMin As Integer
        Dim FlexWorkStart_Min As String
        Dim MaxWorkHourBegin As String
        Dim MinWorkHourBegin As String
        Dim GraceTime_Before As Integer        'Grace time before early start 
        Dim GraceTime_After As Integer         'Grace time after late start
        Dim BreakDuration As Integer
        Dim MaxOTDuration As Integer
        Dim MinOTDurationStart As Integer

        '(c) Public Holiday data variable
        Dim Holiday As New ArrayList
        Dim HolTitle As New ArrayList

        '(d) Parameter(s) for Time Attendance Calculation
        Dim Normal_Work_Hours_Hours As Decimal
        ' Passed to the schedule calculation and then to SaveProcessedDataIntoDataTable for each
        ' day; nothing here resets them between days.
        Dim WorkOT As Decimal
        Dim WorkShort As Decimal
        Dim Remark As String
        Dim Lateness As Decimal
        Dim EarlyDepart As Decimal
        Dim ShortHours As Decimal

        ' Stays Nothing when no reader is selected; concatenating Nothing into the query yields an
        ' empty string, so no device filter is applied.
        Dim TimeAttdReader As String

        ' One instance, pointed at DBPath, serves the transaction load and both bulk copies.
        Dim DBMSSQL As New clsDB.clsDatabase
        DBMSSQL.DBServer = DBPath

        ' Reused for every day: cleared before each day, then handed to the calculation and save
        ' calls.
        Dim TimeAttdSummary As New ArrayList


        '(e) Parameter(s) for save daily attendance data to 
        Dim DBTable_DailyWork As New DataTable  'Store daily processed data with just about only working hours and lateness...
        Dim DBTable_Daily As New DataTable  'Store daily processed data

        '========= Start of Programme  =========
        For ColNo As Integer = 0 To 7
            ' Columns are added untyped and unnamed, so only their count and position tie them to
            ' the rows SaveProcessedDataIntoDataTable adds.
            DBTable_DailyWork.Columns.Add(New DataColumn)
        Next ColNo

        For ColNo As Integer = 0 To 13
            DBTable_Daily.Columns.Add(New DataColumn)
        Next ColNo

        Try
            txtTA_PAD_BarMsg.Text = "Cleaning of time attendance records done!"

            Dim SQLStr As String
            Dim i As Integer
            Dim j As Integer


            '(a) Compose selected TimeAttd. reader to list...
            If lbxSelectedTimeAttdReader.Items.Count > 0 Then
                ' Each selected reader becomes a DevTag equality, with single quotes doubled, and
                ' all are joined by OR inside one parenthesised AND clause. For example, readers A
                ' and B give "AND ( DevTag = 'A' OR DevTag = 'B')".
                TimeAttdReader = "AND ( DevTag = '" + Replace(lbxSelectedTimeAttdReader.Items(0).ToString, "'", "''") + "'"
                If lbxSelectedTimeAttdReader.Items.Count > 1 Then
                    For i = 1 To lbxSelectedTimeAttdReader.Items.Count - 1
                        TimeAttdReader = TimeAttdReader & " OR DevTag = '" & Replace(lbxSelectedTimeAttdReader.Items(i).ToString, "'", "''") & "'"
                    Next i
                End If
                ' The fragment goes after the code filter in the query below. That query sorts by
                ' user, then date, time and seconds, and GetWorkInOutTime2 relies on this order to
                ' find each staff member's rows as one block and to stop a day's scan early.
                TimeAttdReader = TimeAttdReader & ")"
            End If

            '(a) Query for all matching transaction records
            SQLStr = "SELECT DISTINCT TransDate, TransTime, TransUser, TransCode, TransTSecond" + _
                     " FROM TransRecord " & _
                     "WHERE (TransDate >= '" + Replace(TransStartDate, "'", "''") + "' AND TransDate <= '" & Replace(TransEndDate, "'", "''") & "') AND (TransCode = '01' OR TransCode = '02') " & _
                     TimeAttdReader & _
                     " ORDER BY TransUser, TransDate, TransTime, TransTSecond"

            'updated to add TransTSecond in distinct on 7-May-09

            If Not DBMSSQL.ExecuteSQLTable(SQLStr, DBTransData) Then
                MsgBox("Unable to load transactions from database", MsgBoxStyle.Exclamation, "MAIS Client")
                LOG.WriteErrLog(0, "frmTimeAttd - CalculateWorkingHours : Failed to retrieve info from TransRecord table <" & SQLStr & ">")
                CalculateWorkingHours2 = False
                Exit Function
            End If

            'Check the current holiday configurations...
            Call GetHoliday(Holiday, HolTitle)


            'Compute daily working for each staff 1 by 1
            For i = 0 To StaffList.Count - 1

                'Insert progress....
                txtTA_PAD_BarMsg.Text = "Processing " & i & " of " & StaffList.Count & " cards"

                'Retrieve staff trans

                For j = 1 To 31
                    ' StaffTransWork is indexed by day of month 1-31, and slot 0 is unused. Each
                    ' slot gets a fresh list for every staff member so that punches from the
                    ' previous person do not remain.
                    StaffTransWork(j).InOutTime = New ArrayList
                Next j


                ' The two-digit day parts of the range dates are converted to integers on the
                ' call. A failure aborts the whole run before either table is copied.
                If Not GetWorkInOutTime2(StaffTransWork, DBTransData, StaffList(i), Mid(TransStartDate, 7, 2), Mid(TransEndDate, 7, 2)) Then
                    MsgBox("Unable to get WorkIn and WorkOut time.")
                    CalculateWorkingHours2 = False
                    Exit Function
                End If


                ' The bounds are the day strings converted to Integer; for example, range days
                ' "01" and "31" give 1 to 31.
                For j = Mid(TransStartDate, 7, 2) To Mid(TransEndDate, 7, 2)
                    ' Year and month always come from TransStartDate, so the range is processed as
                    ' days of that one month. MyCalendar sets the calendar used to build the date.
                    Dim ProcessedDate As Date = New Date(CInt(Mid(TransStartDate, 1, 4)), CInt(Mid(TransStartDate, 5, 2)), CInt(String.Format("{0:00}", j)), MyCalendar)

                    'monday = 1...
                    Dim DayOfWeekNo As Integer = Weekday(ProcessedDate, FirstDayOfWeek.Monday)
                    ' Rebuilt as a yyyyMMdd string so it can be compared as text against today's
                    ' date.
                    Dim ProcessedDay As String = Mid(TransStartDate, 1, 4) & Mid(TransStartDate, 5, 2) & String.Format("{0:00}", j)

                    'Save to TimeAttendanceDetail...
                    TimeAttdSummary.Clear()

                    ' yyyyMMdd strings sort in the same order as the dates they represent, so this
                    ' text comparison skips future days. Those days still advance the progress bar
                    ' but produce no rows.
                    If ProcessedDay > Date.Now.Date.ToString("yyyyMMdd") Then
                        'increase bar counter...
                        pgbTA_PAD.Value = pgbTA_PAD.Value + 1
                    Else

                        '(e) Workday data set 1 support only
                        If Schd(WorkSchdSet(i)).Type = "FIX" Then
                            'Retrieve basic work schedule work min...for this particular day
                            Call RetrieveWorkSchedule(DayOfWeekNo, WorklHour_Start, WorklHour_End, LunchIn, LunchOut, _
                                                      OTStart, OTEnd, WorkSchdType, WorkSchdSet(i), GPWorkLunchIn, GPOTValid)

                            ' Schedule times pass through FormatTimeStr, the same function applied
                            ' to punch times in GetWorkInOutTime2, so both reach the calculation
                            ' in one format.
                            WorklHour_Start = FormatTimeStr(WorklHour_Start)
                            WorklHour_End = FormatTimeStr(WorklHour_End)
                            LunchIn = FormatTimeStr(LunchIn)
                            LunchOut = FormatTimeStr(LunchOut)
                            OTStart = FormatTimeStr(OTStart)
                            OTEnd = FormatTimeStr(OTEnd)

                            ' The local WorkSchdType shadows the form member of the same name, so
                            ' Me is needed to store the schedule set identifier on the form.
                            Me.WorkSchdType = WorkSchdSet(i)

                            'Proceed to calculate work schedule...
                            Call CalcNormalWorkSchd2(TransStartDate, _
                                                    WorklHour_Start, LunchOut, LunchIn, WorklHour_End, _
                                                    OTStart, OTEnd, WorkSchdType, _
                                                    StaffTransWork, j, Holiday, HolTitle, _
                                                    Normal_Work_Hours_Hours, WorkOT, WorkShort, Remark, TimeAttdSummary, GPWorkLunchIn)

                        ElseIf Schd(WorkSchdSet(i)).Type = "FLEX" Then
                            'Retrieve basic work schedule work min...
                            FlexWorkHour = FlexWorkSchd(WorkSchdSet(i)).TotalWorkHours_Hours
                            ' Flexible parameters are read from FlexWorkSchd by schedule set only
                            ' and do not vary by weekday; only the day type below depends on the
                            ' day.
                            FlexWorkMin = FlexWorkSchd(WorkSchdSet(i)).TotalWorkHours_Min
                            WorklHour_Start = FormatTimeStr(FlexWorkSchd(WorkSchdSet(i)).StartWorkTime)
                            GraceTime_Before = FlexWorkSchd(WorkSchdSet(i)).GraceBeforeStart
                            GraceTime_After = FlexWorkSchd(WorkSchdSet(i)).GraceAfterStart
                            BreakDuration = FlexWorkSchd(WorkSchdSet(i)).BreakDuration
                            MaxOTDuration = FlexWorkSchd(WorkSchdSet(i)).MaxOTDuration
                            MinOTDurationStart = FlexWorkSchd(WorkSchdSet(i)).MinOTDurationStart


                            ' Weekday with FirstDayOfWeek.Monday gives 1 for Monday through 7 for
                            ' Sunday, so subtracting 1 gives the 0-6 index into WorkSchd. Codes 0,
                            ' 1 and 2 map to work day, off day and holiday, and any other code
                            ' leaves WorkSchdType as it was for the previous day.
                            Select Case WorkSchd(WorkSchdSet(i), DayOfWeekNo - 1).WorkSchd_Type
                                Case 0
                                    WorkSchdType = "Work Day"
                                Case 1
                                    WorkSchdType = "Off Day"
                                Case 2
                                    WorkSchdType = "Holiday"
                            End Select


                            'Proceed to calculate work schedule...
                            Call CalcFlexibleWorkSchd2(TransStartDate, _
                                                      FlexWorkHour, FlexWorkMin, WorklHour_Start, _
                                                      GraceTime_Before, GraceTime_After, BreakDuration, _
                                                      MaxOTDuration, MinOTDurationStart, WorkSchdType, _
                                                      StaffTransWork, j, Holiday, HolTitle, _
                                                      Normal_Work_Hours_Hours, WorkOT, _
                                                      WorkShort, Remark, TimeAttdSummary)
                        End If

                        'Save processed data into datatable
                        Call SaveProcessedDataIntoDataTable(StaffList(i), Mid(TransStartDate, 1, 4) & Mid(TransStartDate, 5, 2) & String.Format("{0:00}", j), _
                                                           Normal_Work_Hours_Hours, WorkOT, WorkShort, _
                                                           TimeAttdSummary, Remark, DBTable_DailyWork, _
                                                           DBTable_Daily, GPOTValid)
                        ' Lets the form repaint the progress text and bar during a long run.
                        System.Windows.Forms.Application.DoEvents()

                        'increase bar counter...
                        pgbTA_PAD.Value = pgbTA_PAD.Value + 1

                    End If
                Next j

                ' Each staff member adds one extra progress step after its days.
                System.Windows.Forms.Application.DoEvents()

                'increase bar counter...
                pgbTA_PAD.Value = pgbTA_PAD.Value + 1
            Next i

            'Copy datatable into database...
            If Not DBMSSQL.ExecuteSQLBulkCopy(DBTable_DailyWork, "New_TimeAttd_DailyWork") Then
                ' The copies run only after every staff member is processed, so a failure that
                ' exits the loop skips both of them. If this copy succeeds and the next one fails,
                ' the daily work rows stay saved.
                LOG.WriteErrLog(0, "frmTimeAttd - CalculateWorkingHours : Unable to save daily work attendance records")
                MsgBox("Unable to save daily work attendance records", MsgBoxStyle.Exclamation, "MAIS Client")
                CalculateWorkingHours2 = False
                Exit Function
            End If

            If Not DBMSSQL.ExecuteSQLBulkCopy(DBTable_Daily, "New_TimeAttd_Daily") Then
                LOG.WriteErrLog(0, "frmTimeAttd - CalculateWorkingHours : Unable to save daily attendance records")
                MsgBox("Unable to save daily attendance records", MsgBoxStyle.Exclamation, "MAIS Client")
                CalculateWorkingHours2 = False
                Exit Function
            End If

            'Save summary attendance next...
            For i = 0 To StaffList.Count - 1
                'Process summary for each staff
                If Not ProcessAttendanceSummary2(StaffList(i), Mid(TransStartDate, 5, 2), Mid(TransStartDate, 1, 4)) Then
                    ' A summary failure is only logged and the run still returns True. Month and
                    ' year are passed as the string parts of TransStartDate.
                    LOG.WriteErrLog(0, "frmTimeAttd - CalculateWorkingHours : Process Attendance Summary for card no : [" & StaffList(i) & "]")
                End If
                System.Windows.Forms.Application.DoEvents()
            Next i

            CalculateWorkingHours2 = True

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - CalculateWorkingHours2 : " + ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Pulls one staff member's punches out of the shared transaction table and files them by day
    ''' into TransWork. Returns False only if handling a stored entry throws. It returns True even
    ''' when the staff member has no transactions, leaving every day's list empty.
    ''' </summary>
    Private Function GetWorkInOutTime2(ByRef TransWork() As StaffTransWork, _
                                      ByRef TransDataSet As DataSet, ByVal StaffNo As String, _
                                      ByVal StartDay As Integer, ByVal EndDay As Integer) As Boolean


        Dim Status As Boolean = True
        Dim TempStr As String = Nothing
        Dim ArrLstWorkInOut As New ArrayList
        Dim TempArr() As String
        'Retrieve the latest data of the selected year and month

        Dim TitleList As ArrayList
        Dim DetailList As ArrayList

        ' Rows are removed through this reference, so the caller's DataSet changes and later calls
        ' see fewer rows.
        Dim TransTable As DataTable = TransDataSet.Tables(0)
        Dim m As Integer
        Dim n As Integer
        Dim k As Integer
        Dim j As Integer
        ' Matching rows form one contiguous block because of the query's sort by user. Each match
        ' is stored as "TransDate|TransTime|TransCode" and deleted, and m is stepped back so the
        ' row that slides into the same index is examined next.
        For m = 0 To TransTable.Rows.Count - 1
            If StaffNo = TransTable.Rows(m).Item(2).ToString.Trim Then
                ArrLstWorkInOut.Add(TransTable.Rows(m).Item(0).ToString.Trim + "|" + TransTable.Rows(m).Item(1).ToString.Trim + "|" + TransTable.Rows(m).Item(3).ToString.Trim)
                ' A matched row that ends the block (next user differs, or it is the table's last
                ' row) is removed and the scan stops. For example, rows [X, S, S, Y] for staff S:
                ' index 1 is taken and removed, index 1 again holds S, the next row is Y, so it is
                ' removed and the loop exits, leaving [X, Y].
                If Not m = TransTable.Rows.Count - 1 Then
                    If Not StaffNo = TransTable.Rows(m + 1).Item(2).ToString.Trim Then
                        TransTable.Rows.Remove(TransTable.Rows(m))
                        Exit For
                    End If
                Else
                    TransTable.Rows.Remove(TransTable.Rows(m))
                    Exit For
                End If
                TransTable.Rows.Remove(TransTable.Rows(m))
                m = m - 1
            End If
            System.Windows.Forms.Application.DoEvents()
        Next m

        If ArrLstWorkInOut.Count > 0 Then
            ' Entries are in date then time order, so each day's scan adds matches in time order
            ' and stops at the first entry of a later day. Every day rescans the list from the
            ' start.
            For j = StartDay To EndDay
                Status = True
                TempStr = ""


                For m = 0 To ArrLstWorkInOut.Count - 1
                    TempArr = Split(ArrLstWorkInOut(m), "|")
                    Try
                        ' Characters 7-8 of TransDate give the day, and two-digit day strings
                        ' compare as text in numeric order, for example "10" > "09". An entry
                        ' whose date ends in 07, with time T and code C, becomes FormatTimeStr(T)
                        ' & "|" & C in TransWork(7).
                        If Mid(TempArr(0), 7, 2) = String.Format("{0:00}", j) Then
                            If Not TempArr(1) Is System.Convert.DBNull Then
                                TransWork(j).InOutTime.Add(FormatTimeStr(TempArr(1)) & "|" & TempArr(2))
                            End If
                        ElseIf Mid(TempArr(0), 7, 2) > String.Format("{0:00}", j) Then
                            Exit For
                        End If
                    Catch ex As Exception
                        ' An entry with too few fields throws here. The error is logged with the
                        ' day and list position, and the whole lookup fails.
                        LOG.WriteErrLog(0, "frmTimeAttd - GetWorkInOutTime2 : " & ex.Message & "  Day : " & j & "  Row : " & m)
                        Return False
                    End Try
                Next m
                System.Windows.Forms.Application.DoEvents()
            Next j
        End If

        TransTable = Nothing

        GetWorkInOutTime2 = True
    End Function
#End Region

End Class
