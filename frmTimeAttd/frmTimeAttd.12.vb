' These routines support the time-attendance form. They turn raw clock transactions into a
' first-in and last-out time per day, read a staff member's schedule for a weekday, write daily
' rows and a monthly summary to the attendance tables, and clear or load supporting data.
' GetWorkInOutTime removes the rows it matches from the shared transaction table, so the caller's
' dataset shrinks with each staff member it processes. ProcessAttendanceSummary sums the rows
' written by InsertIntoAttendanceDB, so a month's daily inserts must come before its summary. Each
' database method opens its own clsDB.clsDatabase on DBPath and closes it in a Finally block.
Imports System.Globalization

Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

#Region "Variables Declaration"

    '  ^_^ Time Attendance processing header file (frmTimeAttdHDec.vb)
    ' ======================================================================
#End Region

#Region "Custom Function for Time Attendance"

    ''' <summary>
    ''' Drops the separator from an "HH:MM" string by joining characters 1-2 and 4-5, so "08:30"
    ''' gives "0830". Mid does not fail on a short string, so such input returns whatever characters
    ''' exist rather than "0000".
    ''' </summary>
    Private Function RemoveTimeFormat(ByVal sTime As String) As String
        Try
            Return Mid(sTime, 1, 2) & Mid(sTime, 4, 2)
        Catch ex As Exception
            Return "0000"
        End Try
    End Function

    ''' <summary>
    ''' Fills TransWork(day, 0) with the first clock time and TransWork(day, 1) with the last for
    ''' each day from StartDay to EndDay, and returns False on the first error. Rows are read as
    ''' column 0 = date text whose characters 7-8 are the day, column 1 = time and column 2 = staff
    ''' number. The rows must be grouped by staff and sorted by date, because both loops stop at the
    ''' first row past the staff member or the day.
    ''' </summary>
    Private Function GetWorkInOutTime(ByRef TransWork(,) As String, ByVal TransDataSet As DataSet, ByVal StaffNo As String, ByVal StartDay As Integer, ByVal EndDay As Integer) As Boolean
        Dim i, StartNum, EndNum, j As Integer
        Dim datTable As DataTable
        Dim startFlag As Boolean = True
        Dim WorkOutCheck As String = Nothing
        Dim ValidRecords As New ArrayList
        Dim TempStr() As String
        Dim TempStr2() As String

        Dim k As Integer

        ' The table is changed in place: each matched row is removed from the caller's table, so a
        ' later call with the same dataset no longer sees it.
        datTable = TransDataSet.Tables(0)

        ' looping to get rid off all other staff no transaction
        For i = 0 To datTable.Rows.Count - 1
            If StaffNo = (datTable.Rows(i).Item(2).ToString.Trim) Then
                ' Each matching row is kept as "date|time" text, which the day loop below splits
                ' again.
                ValidRecords.Add(datTable.Rows(i).Item(0).ToString.Trim + "|" + datTable.Rows(i).Item(1).ToString.Trim)

                ' The current row is removed and the scan stops once this staff member's
                ' contiguous block ends, either because the next row belongs to someone else or
                ' because this is the last row.
                If ((i <> datTable.Rows.Count - 1)) Then
                    If Not (StaffNo = (datTable.Rows(i + 1).Item(2).ToString.Trim)) Then
                        datTable.Rows.Remove(datTable.Rows(i))
                        Exit For
                    End If
                Else
                    datTable.Rows.Remove(datTable.Rows(i))
                    Exit For
                End If

                ' Removing row i moves the next row into position i, so i is stepped back to read
                ' it next. For example, with matches at rows 5 and 6 and another staff member at
                ' row 7, row 5 is removed and i returns to 5. The old row 6 is now row 5, and the
                ' end-of-block branch removes it and exits.
                datTable.Rows.Remove(datTable.Rows(i))
                i = i - 1
            End If
            ' DoEvents keeps the form responsive during long scans, and it also lets other queued
            ' UI events run mid-processing.
            Application.DoEvents()
        Next

        ' calculate time in/ time out for the particular staff
        If ValidRecords.Count > 0 Then
            StartNum = StartDay
            EndNum = EndDay

            ' For each day k the records are scanned from the start. The first record whose day
            ' equals k gives the in time, and each later record that day overwrites the out
            ' candidate, so the last one wins.
            For k = StartNum To EndNum
                startFlag = True
                WorkOutCheck = ""

                For j = 0 To ValidRecords.Count - 1
                    TempStr = Split(ValidRecords(j), "|")

                    Try
                        ' The day is compared as two-digit text, so k = 5 becomes "05" and matches
                        ' date text whose characters 7-8 are "05".
                        If Mid(TempStr(0), 7, 2) = String.Format("{0:00}", k) Then
                            If startFlag = True Then
                                If TempStr(1) Is DBNull.Value Then
                                    TransWork(k, 0) = ""
                                Else
                                    TransWork(k, 0) = FormatTimeStr(TempStr(1))
                                End If
                                startFlag = False
                            Else
                                If TempStr(1) Is DBNull.Value Then
                                    If Not WorkOutCheck = "" Then
                                        WorkOutCheck = ""
                                    End If
                                Else
                                    WorkOutCheck = FormatTimeStr(TempStr(1))
                                End If
                            End If
                            ' When the next record is for a different day, day k is complete. Its
                            ' out time is the last later record's formatted time, or a copy of the
                            ' in time if only one record fell on that day.
                            If Not j = ValidRecords.Count - 1 Then
                                TempStr2 = Split(ValidRecords(j + 1), "|")
                                If Not Mid(TempStr2(0), 7, 2) = String.Format("{0:00}", k) Then
                                    If WorkOutCheck = "" Then
                                        TransWork(k, 1) = TransWork(k, 0)
                                    Else
                                        TransWork(k, 1) = WorkOutCheck
                                    End If
                                    Exit For
                                End If
                            End If
                        Else
                            ' A record whose day is later than k means k has no records, given
                            ' date order. Both times are set empty and the next day starts; the
                            ' two-digit text makes the string comparison order correctly, as in
                            ' "05" < "12".
                            If Mid(TempStr(0), 7, 2) > String.Format("{0:00}", k) Then
                                TransWork(k, 0) = ""
                                TransWork(k, 1) = ""
                                Exit For
                            End If
                        End If

                        ' Reaching the last record also closes the day. If no in time was set for
                        ' k, both entries become empty; otherwise the out time follows the same
                        ' rule as above. In VB, comparing a string to Nothing is also true for "",
                        ' so an empty in time takes the empty branch too.
                        If j = ValidRecords.Count - 1 Then
                            If TransWork(k, 0) = Nothing Then
                                TransWork(k, 0) = ""
                                TransWork(k, 1) = ""
                            Else
                                If WorkOutCheck = "" Then
                                    TransWork(k, 1) = TransWork(k, 0)
                                Else
                                    TransWork(k, 1) = WorkOutCheck
                                End If
                            End If
                        End If

                    Catch ex As Exception
                        ' Any exception, such as k outside TransWork's bounds or an error from
                        ' FormatTimeStr, is logged with the day and record index and ends the
                        ' whole call with False. Days already filled keep their values.
                        LOG.WriteErrLog(0, "frmTimeAttd - CalculateWorkingHours : " + ex.Message + "  Day : " + CStr(k) + "  Row : " + CStr(j))
                        Return False
                    End Try
                Next
                Application.DoEvents()
            Next

        Else
            ' With no records for this staff member, every day in the range gets empty in and out
            ' times.
            For k = StartDay To EndDay
                TransWork(k, 0) = ""
                TransWork(k, 1) = ""
            Next
            Application.DoEvents()
        End If

        datTable = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Copies one day's scheduled times for a schedule set into the ByRef outputs. WeekDay runs
    ''' from Monday = 1 to Sunday = 7 and is shifted to a zero-based column, so Wednesday = 3 reads
    ''' column 2. WorkSchdSet is a String used as an array index, so it must convert to the number
    ''' of an existing set.
    ''' </summary>
    Private Sub RetrieveWorkSchedule(ByVal WeekDay As Integer, ByRef WorkInSchd As String, _
                                     ByRef WorkOutSchd As String, ByRef LunchInSchd As String, _
                                     ByRef LunchOutSchd As String, ByRef OTStartSchd As String, _
                                     ByRef OTEndSchd As String, ByRef WorkType As String, _
                                     ByVal WorkSchdSet As String, ByRef GPWorkLunchIn As Integer, _
                                     ByRef GPOTValid As Integer)

        ' Utilise WorkSchdSet to indicate which Work Schedule is used by the staff
        ' 0 indicate the 1st set of working schedule 
        ' while 1 indicate the 2nd set of working schedule 

        'Utilise WeekDay to get the week day. 
        'Monday = 1 ; Sunday = 7

        'Retrieve the work schedule according to the WorkSchdSet identified and week day
        WorkInSchd = WorkSchd(WorkSchdSet, WeekDay - 1).WorkSchd_WorkIn
        WorkOutSchd = WorkSchd(WorkSchdSet, WeekDay - 1).WorkSchd_WorkOut
        LunchInSchd = WorkSchd(WorkSchdSet, WeekDay - 1).WorkSchd_LunchIn
        LunchOutSchd = WorkSchd(WorkSchdSet, WeekDay - 1).WorkSchd_LunchOut
        OTStartSchd = WorkSchd(WorkSchdSet, WeekDay - 1).WorkSchd_OTStart
        OTEndSchd = WorkSchd(WorkSchdSet, WeekDay - 1).WorkSchd_OTEnd
        ' GPWorkLunchIn and GPOTValid come from the schedule set as a whole, not from the weekday
        ' entry.
        GPWorkLunchIn = Schd(WorkSchdSet).GPWorkLunchIn
        GPOTValid = Schd(WorkSchdSet).GPOTValid

        'Identified the work type assiciated to the staff for that day
        Select Case WorkSchd(WorkSchdSet, WeekDay - 1).WorkSchd_Type
            ' Any type code other than 0, 1 or 2 leaves WorkType unchanged, so the caller's
            ' previous value survives.
            Case 0
                WorkType = "Work Day"
            Case 1
                WorkType = "Off Day"
            Case 2
                WorkType = "Holiday"
        End Select
    End Sub

    ''' <summary>
    ''' Writes one daily attendance row for a staff member and date, unless a row already exists for
    ''' that pair. TransactionDate must be yyyymmdd text. Times are stored without their colon, hour
    ''' figures as en-US decimals, and the remark also as a one-hot count, so "Late In" stores
    ''' 0,0,0,1,0,0 in the six count columns.
    ''' </summary>
    Private Sub InsertIntoAttendanceDB(ByVal StaffNo As String, ByVal TransactionDate As String, _
                                        ByVal WorkIn As String, ByVal WorkOut As String, _
                                        ByVal WorkHours As String, ByVal WorkOT As String, _
                                        ByVal WorkShort As String, ByVal Remarks As String)
        Dim WTIn As String
        Dim WTOut As String

        WTIn = RemoveTimeFormat(WorkIn)
        WTOut = RemoveTimeFormat(WorkOut)

        ' The date is built from the yyyymmdd parts in MyCalendar. A malformed date throws here,
        ' before the Try, so the error reaches the caller instead of being logged.
        Dim date1 As New Date(Mid(TransactionDate, 1, 4), Mid(TransactionDate, 5, 2), Mid(TransactionDate, 7, 2), MyCalendar)
        Dim week_day As Integer
        Dim week_day_dec As String = Nothing

        ' With FirstDayOfWeek.Monday, Weekday numbers Monday as 1 through Sunday as 7, which
        ' matches the day-name Select below.
        week_day = Weekday(date1, FirstDayOfWeek.Monday)

        Dim db As clsDB.clsDatabase
        Dim cmd As String

        ' 2007-03-28
        ' Insert an extra table for storing statistic of attendance
        '==============================================================
        Dim AttdRemarksDetails() As Integer = {0, 0, 0, 0, 0, 0}
        '==============================================================

        db = New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            ' 2007-03-28
            ' Counting the total attendance states
            '================================================================================
            Select Case Remarks
                ' Only one counter is set per row, so summing each column over a month counts days
                ' per remark. A remark not listed leaves all six counters at zero.
                Case "Valid"
                    AttdRemarksDetails(0) += 1
                Case "Absent"
                    AttdRemarksDetails(1) += 1
                Case "Early Out"
                    AttdRemarksDetails(2) += 1
                Case "Late In"
                    AttdRemarksDetails(3) += 1
                Case "Late In & Early Out"
                    AttdRemarksDetails(4) += 1
                Case "Incomplete"
                    AttdRemarksDetails(5) += 1
            End Select
            '================================================================================

            ' Follow the week day defined by system (not NumFormatInfo.GetInstance(CultureInfo.CurrentCulture), must follow the format of english misc)
            Select Case week_day
                Case 1
                    week_day_dec = "Monday"
                Case 2
                    week_day_dec = "Tuesday"
                Case 3
                    week_day_dec = "Wednesday"
                Case 4
                    week_day_dec = "Thursday"
                Case 5
                    week_day_dec = "Friday"
                Case 6
                    week_day_dec = "Saturday"
                Case 7
                    week_day_dec = "Sunday"
            End Select

            ' CDec parses WorkHours, WorkOT and WorkShort with the current culture, but they are
            ' written with en-US formatting. A value such as 7,5 in a comma-decimal culture
            ' therefore appears as 7.5 in the SQL text, instead of a comma that would split the
            ' VALUES list.
            Dim Temp As Globalization.NumberFormatInfo = New CultureInfo("en-US", False).NumberFormat()

            ' Single quotes are doubled so that each value can sit inside a quoted SQL literal.
            StaffNo = Replace(StaffNo, "'", "''")
            TransactionDate = Replace(TransactionDate, "'", "''")
            Remarks = Replace(Remarks, "'", "''")
            WTIn = Replace(WTIn, "'", "''")
            WTOut = Replace(WTOut, "'", "''")

            'Check this record is exist or not, if no then insert into table, else allow to edit only
            cmd = "IF NOT EXISTS ( " + _
                  "SELECT * FROM TimeAttd_daily WHERE StaffNo = '" + StaffNo + "' AND SDate = '" + TransactionDate + "'" + _
                  ") " + _
                  "BEGIN " + _
                  "INSERT INTO TimeAttd_Daily VALUES ('" + StaffNo + "', '" + TransactionDate + "', '" + week_day_dec + "', '" + WTIn + "', '" + WTOut + "', " + _
                  CDec(WorkHours).ToString(Temp) + ", " + _
                  CDec(WorkOT).ToString(Temp) + ", " + _
                  CDec(WorkShort).ToString(Temp) + ", '" + _
                  Remarks + "', '" + _
                  CStr(AttdRemarksDetails(0)) + "', '" + _
                  CStr(AttdRemarksDetails(1)) + "', '" + _
                  CStr(AttdRemarksDetails(2)) + "', '" + _
                  CStr(AttdRemarksDetails(3)) + "', '" + _
                  CStr(AttdRemarksDetails(4)) + "', '" + _
                  CStr(AttdRemarksDetails(5)) + "','0') " + _
                  "END"
            ' A failure is shown to the user and logged with the full statement, but it is not
            ' returned, so the caller cannot tell whether the row was written.
            If Not (db.ExecuteSQLCommand(cmd)) Then
                MsgBox("Unable to insert 'Attendance record' into the database", MsgBoxStyle.Exclamation, "MAIS Client")
                LOG.WriteErrLog(0, "frmTimeAttd - InsertIntoAttendanceDB : Failed to insert info to TimeAttd_Daily <" + cmd + ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - InsertIntoAttendanceDB : " + ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Sums one staff member's daily rows for a month and inserts the totals as a monthly row.
    ''' Returns False if the query or the insert fails. Month and Year are joined into yyyymm01 to
    ''' yyyymmDD bounds that are compared against SDate as text, with DaysInMonth supplying the last
    ''' day, such as 29 for February in a leap year.
    ''' </summary>
    Private Function ProcessAttendanceSummary(ByVal StaffNo As String, _
                                              ByVal Month As String, _
                                              ByVal Year As String) As Boolean
        'variables declaration
        Dim cmd As String
        Dim InsertCmd As String
        Dim ValidRecords As ArrayList
        Dim db As clsDB.clsDatabase
        Dim TempStr() As String
        Dim Modified As Integer
        Dim idx As Integer

        StaffNo = Replace(StaffNo, "'", "''")
        Month = Replace(Month, "'", "''")
        Year = Replace(Year, "'", "''")

        ' The ten sums come back as one "|"-joined record in the order listed here, which fixes
        ' the TempStr indices used below.
        cmd = "SELECT SUM(Valid), SUM(Absent), SUM(EarlyOut), SUM(LateIn), SUM(EarlyOut_LateIn), SUM(Incomplete), SUM(WorkHours), SUM(WorkOT), SUM(WorkShort), SUM(UsrModified) FROM TimeAttd_Daily WHERE StaffNo = '" + StaffNo + _
            "' AND SDate >= '" + Year + Month + "01" + "' AND SDate <= '" + Year + Month + CStr(Date.DaysInMonth(CInt(Year), CInt(Month))) + "'"
        ValidRecords = New ArrayList
        Modified = 0

        db = New clsDB.clsDatabase
        db.DBServer = DBPath
        Try

            If Not (db.ExecuteSQLQuery(cmd, ValidRecords)) Then
                MsgBox("Unable to count remarks.")
                Return False
            Else

                If ValidRecords.Count > 0 Then
                    TempStr = Split(ValidRecords.Item(0), "|")

                    ' TempStr(9) is the sum of UsrModified, so a single modified day marks the
                    ' whole month with Modified = 1.
                    If TempStr(9) > 0 Then
                        Modified = 1
                    End If
                    ' The sums are quote-doubled too, because they are placed inside quoted
                    ' literals in the insert.
                    For idx = 0 To TempStr.Length - 1
                        TempStr(idx) = Replace(TempStr(idx), "'", "''")
                    Next
                    InsertCmd = "INSERT INTO TimeAttd_Month VALUES ('" + StaffNo + "', '" + Month + "', '" + Year + "', '" + _
                         TempStr(0) + " ', '" + TempStr(1) + "', '" + TempStr(2) + "', '" + TempStr(3) + "', '" + TempStr(4) + "', '" + TempStr(5) + "', '" + TempStr(6) + "', '" + TempStr(7) + "', '" + TempStr(8) + "', '" + CStr(Modified) + " ','0')"

                    If Not (db.ExecuteSQLCommand(InsertCmd)) Then
                        MsgBox("Unable to insert monthly processed attendance summary into the database", MsgBoxStyle.Exclamation, "MAIS Client")
                        LOG.WriteErrLog(0, "frmTimeAttd - ProcessAttendanceSummary : Failed to insert info to TimeAttd_Month table <" + InsertCmd + ">")
                        Return False
                    End If

                End If

            End If

            ' True is also returned when the query yields no record, in which case nothing is
            ' inserted.
            Return True

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - ProcessAttendanceSummary : " + ex.Message)
            Return False
        Finally
            db.Close()
        End Try

    End Function

    ''' <summary>
    ''' Deletes processed attendance for a date range from four tables in turn and returns False at
    ''' the first failure, without undoing earlier deletes. StartDate and EndDate are yyyymmdd text.
    ''' The monthly table's month and year come from StartDate alone, so only that month's summary
    ''' is cleared even if the range spans two months.
    ''' </summary>
    Private Function ClearTimeAttendanceRecords(ByVal StartDate As String, _
                                                ByVal EndDate As String) As Boolean
        Dim db As clsDB.clsDatabase
        Dim Month As String
        Dim Cmd As String
        Dim Year As String

        Month = Replace(Mid(StartDate, 5, 2), "'", "''")
        Year = Replace(Mid(StartDate, 1, 4), "'", "''")

        StartDate = Replace(StartDate, "'", "''")
        EndDate = Replace(EndDate, "'", "''")

        ' Only daily rows with UsrModified = '0' are removed, and InsertIntoAttendanceDB skips any
        ' staff/date pair that still has a row, so the rows kept here are not replaced.
        Cmd = "DELETE FROM TimeAttd_Daily WHERE SDate >= '" + StartDate + "' AND SDate <= '" + EndDate + "' AND UsrModified = '0'"

        db = New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            'Clear Daily Time Attendance data from database 
            If Not db.ExecuteSQLCommand(Cmd) Then
                MsgBox("Unable to clear previous time attendance data, data process might not be correct!", MsgBoxStyle.Exclamation, "MAIS Client")
                LOG.WriteErrLog(0, "frmTimeAttd - ClearTimeAttendanceRecords : Failed to delete info from TimeAttd_Daily table <" + Cmd + ">")
                Return False
            End If

            'Clear Attendance Summary Data 
            Cmd = "DELETE FROM TimeAttd_Month WHERE AttdMonth = '" + Month + "' AND AttdYear = '" + Year + "'"
            If Not db.ExecuteSQLCommand(Cmd) Then
                MsgBox("Unable to clear previous monthly attendance data, data process might not be correct!", MsgBoxStyle.Exclamation, "MAIS Client")
                LOG.WriteErrLog(0, "frmTimeAttd - ClearTimeAttendanceRecords : Failed to delete info from TimeAttd_Month table <" + Cmd + ">")
                Return False
            End If

            ' Unlike TimeAttd_Daily, these two tables are cleared without regard to UsrModified.
            ' Edited rows in New_TimeAttd_DailyWork within the range are gone after this call, and
            ' GetModifiedAttd will no longer find them.
            Cmd = "DELETE FROM New_TimeAttd_Daily WHERE SDate >= '" + StartDate + "' AND SDate <= '" + EndDate + "'"
            If Not db.ExecuteSQLCommand(Cmd) Then
                MsgBox("Unable to clear previous time attendance data, data process might not be correct!", MsgBoxStyle.Exclamation, "MAIS Client")
                LOG.WriteErrLog(0, "frmTimeAttd - ClearTimeAttendanceRecords : Failed to delete info from New_TimeAttd_Daily table <" + Cmd + ">")
                Return False
            End If

            Cmd = "DELETE FROM New_TimeAttd_DailyWork WHERE SDate >= '" + StartDate + "' AND SDate <= '" + EndDate + "'"
            If Not db.ExecuteSQLCommand(Cmd) Then
                MsgBox("Unable to clear previous time attendance data, data process might not be correct!", MsgBoxStyle.Exclamation, "MAIS Client")
                LOG.WriteErrLog(0, "frmTimeAttd - ClearTimeAttendanceRecords : Failed to delete info from New_TimeAttd_DailyWork table <" + Cmd + ">")
                Return False
            End If

            Return True
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - ClearTimeAttendanceRecords : " + ex.Message)
            Return False
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Appends every Holiday row to the two caller lists in parallel, with the date in Holiday and
    ''' the tag in HolTitle at the same index. Existing entries are not cleared, so calling this
    ''' twice duplicates them. A failed query shows a message and leaves the lists as they were.
    ''' </summary>
    Private Sub GetHoliday(ByRef Holiday As ArrayList, ByRef HolTitle As ArrayList)
        Dim Cmd As String
        Dim db As clsDB.clsDatabase
        Dim HolDetail As ArrayList
        Dim TempStr() As String
        Dim Count As Integer

        'Retrieve holiday from database
        Cmd = "SELECT SDate, HolidayTag FROM Holiday"
        HolDetail = New ArrayList

        'Initialize database object
        db = New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            If Not (db.ExecuteSQLQuery(Cmd, HolDetail)) Then
                MsgBox("Unable to load holiday")
                LOG.WriteErrLog(0, "frmTimeAttd - GetHoliday : " + "Failed to retrieve info from Holiday table <" + Cmd + ">")
                Exit Sub
            End If

            If HolDetail.Count > 0 Then
                For Count = 0 To HolDetail.Count - 1
                    ' Each record arrives as "SDate|HolidayTag" text, following the column order
                    ' of the SELECT.
                    TempStr = Split(HolDetail.Item(Count), "|")
                    Holiday.Add(TempStr(0))
                    HolTitle.Add(TempStr(1))
                Next
            End If


        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - GetHoliday : " + ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the form-level ModifiedAttd list with all New_TimeAttd_DailyWork rows flagged
    ''' UsrModified = '1', each as the text that ExecuteSQLQuery returns. Old rows are dropped
    ''' before the query, whether or not the query succeeds.
    ''' </summary>
    Private Sub GetModifiedAttd()
        Dim Cmd As String
        Dim db As clsDB.clsDatabase

        Cmd = "SELECT * FROM New_TimeAttd_DailyWork WHERE UsrModified='1'"
        db = New clsDB.clsDatabase
        db.DBServer = DBPath

        Try

            If ModifiedAttd.Count > 0 Then
                ModifiedAttd.Clear()
            End If

            If Not (db.ExecuteSQLQuery(Cmd, ModifiedAttd)) Then
                MsgBox("Unable to load edited attendance record", MsgBoxStyle.OkOnly, "MAIS Client")
                LOG.WriteErrLog(0, "frmTimeAttd - GetModifiedAttd : Failed to retrieve info from TimeAttd_Daily table <" + Cmd + ">")
                Exit Sub
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - GetModifiedAttd : " + ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Accepts an empty string, or exactly five characters whose first two and last two are numbers
    ''' in 0-23 and 0-59, so "08:45" passes and "24:00" fails. The middle character is not checked.
    ''' A CDbl failure, as with "ab:cd", is logged and returns False.
    ''' </summary>
    Private Function IsValidTransTime(ByVal TransTime As String) As Boolean

        Try
            If TransTime = "" Then
                Return True
            End If

            If Not TransTime.Length = 5 Then
                Return False
            End If

            If CDbl(Mid(TransTime, 1, 2)) < 0 Or CDbl(Mid(TransTime, 1, 2)) > 23 Then
                Return False
            End If

            If CDbl(Mid(TransTime, 4, 2)) < 0 Or CDbl(Mid(TransTime, 4, 2)) > 59 Then
                Return False
            End If

            Return True

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - IsValidTransTime : " + ex.Message)
            Return False
        End Try

    End Function


#End Region


End Class
