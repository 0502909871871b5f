' Builds SQL text for six attendance reports from the report controls of frmTimeAttd, then shows
' each result in a modal frmReportViewer. Each method takes the same path: it reads the month,
' year, calendar date and From/To range selections and concatenates a SELECT that joins Personnel
' and Department to one attendance table. It then appends inclusive range filters and the ORDER BY
' picked by a sort combo. Finally it creates the viewer, copies DBPath and the CPersonnel,
' CPosition, CDepartment and CStaff objects onto it, calls the matching viewer method and shows
' it. Exceptions go to LOG, and the viewer is disposed in Finally.
Imports clsDB
Imports System.Data.SqlClient

Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists every TimeAttd_Daily row in one calendar month, with WorkIN, WorkOUT and the status
    ''' flags, for staff inside both the department range and the staff-number range; the month's
    ''' day count goes to the viewer with the query.
    ''' </summary>
    Private Sub MonthlyReport()

        ' Report has no initializer, so it is still Nothing if anything throws before the viewer
        ' is created; the Finally check depends on that.
        Dim Report As frmReport.frmReportViewer

        Dim SelMonth As String = ""
        Dim SelYear As String = ""
        Dim SelDept As String = ""
        Dim SelStaffNo As String = ""
        Dim SelDays As Integer

        Dim SQLQuery As String

        Dim DateMonthYearFrom, DateMonthYearTo As String

        Try
            ' SelectedIndex is zero-based, so index 3 gives "04". With nothing selected the index
            ' is -1, which gives "00", and DaysInMonth below then throws; the Catch logs that.
            SelMonth = String.Format("{0:00}", cboTA_Rpt_Monthly_Month.SelectedIndex + 1)
            SelYear = nudTA_Rpt_Monthly_Year.Value
            SelDept = cboTA_Rpt_Monthly_Dept_From.Text
            SelStaffNo = cboTA_Rpt_Monthly_StaffNo_From.Text
            ' SelYear and SelMonth are strings that are converted to integers for this call. A
            ' month of "04" returns 30, and February's result depends on the year.
            SelDays = Date.DaysInMonth(SelYear, SelMonth)

            ' The bounds are fixed-width yyyyMMdd text, the same shape the daily reports compare
            ' SDate against, so string order matches date order: April gives <year>0401 through
            ' <year>0430.
            DateMonthYearFrom = SelYear & SelMonth & "01"
            DateMonthYearTo = SelYear & SelMonth & String.Format("{0:00}", SelDays)

            ' The three Total columns repeat StaffNo under new names, so the result set has
            ' columns with those names but holds staff numbers, not sums.
            SQLQuery = "SELECT TimeAttd_Daily.StaffNo, " & _
            "Personnel.Name, " & _
            "Department.DeptDesc, " & _
            "TimeAttd_Daily.SDate AS [Dates], " & _
            "TimeAttd_Daily.SDay AS [Day], " & _
            "TimeAttd_Daily.WorkIN, " & _
            "TimeAttd_Daily.WorkOUT, " & _
            "TimeAttd_Daily.WorkHours, " & _
            "TimeAttd_Daily.WorkOT, " & _
            "TimeAttd_Daily.WorkShort, " & _
            "TimeAttd_Daily.Remarks, " & _
            "TimeAttd_Daily.Valid, " & _
            "TimeAttd_Daily.Absent, " & _
            "TimeAttd_Daily.EarlyOut, " & _
            "TimeAttd_Daily.LateIn, " & _
            "TimeAttd_Daily.EarlyOut_LateIn, " & _
            "TimeAttd_Daily.Incomplete, " & _
            "TimeAttd_Daily.StaffNo AS [TotalWorkHours], " & _
            "TimeAttd_Daily.StaffNo AS [TotalWorkOT], " & _
            "TimeAttd_Daily.StaffNo AS [TotalWorkShort], " & _
            "UsrModified " & _
            "FROM Personnel INNER JOIN " & _
            "TimeAttd_Daily ON Personnel.StaffNo = TimeAttd_Daily.StaffNo INNER JOIN " & _
            "Department ON Personnel.DeptTag = Department.DeptTag " & _
            "WHERE (TimeAttd_Daily.SDate >= '" & DateMonthYearFrom & "' " & _
            "AND TimeAttd_Daily.SDate <= '" & DateMonthYearTo & "') "

            ' Doubling each apostrophe keeps a typed value inside its N'...' literal. Both bounds
            ' are inclusive text comparisons, so a From value that sorts after To matches no rows.
            SQLQuery = SQLQuery & "AND (Department.DeptDesc >= N'" & cboTA_Rpt_Monthly_Dept_From.Text.Replace("'", "''") & "' " & _
            "AND Department.DeptDesc <= N'" & cboTA_Rpt_Monthly_Dept_To.Text.Replace("'", "''") & "')"

            ' Staff numbers are compared as text as well, so the order is character by character:
            ' "10" sorts before "9".
            SQLQuery = SQLQuery & "AND (Personnel.StaffNo >= N'" & cboTA_Rpt_Monthly_StaffNo_From.Text.Replace("'", "''") & "' " & _
            "AND Personnel.StaffNo <= N'" & cboTA_Rpt_Monthly_StaffNo_To.Text.Replace("'", "''") & "') "

            ' Every sort ends with SDate, so each person's days appear in date order; the
            ' department sort adds StaffNo so that people in one department stay grouped.
            Select Case cboTA_Rpt_Monthly_SortBy.SelectedIndex
                Case 0
                    SQLQuery = SQLQuery & "ORDER BY Personnel.Name, TimeAttd_Daily.SDate"
                Case 1
                    SQLQuery = SQLQuery & "ORDER BY Personnel.StaffNo, TimeAttd_Daily.SDate"
                Case 2
                    SQLQuery = SQLQuery & "ORDER BY Department.DeptDesc, Personnel.StaffNo, TimeAttd_Daily.SDate"
                Case Else
            End Select

            Report = New frmReport.frmReportViewer
            ' The viewer gets the database path and the form's shared lookup objects before its
            ' report method runs.
            Report.DBPath = Me.DBPath

            Report.CPersonnel = CPersonnel
            Report.CPosition = CPosition
            Report.CDepartment = CDepartment
            Report.CStaff = CStaff

            ' The query and day count are handed over before ShowDialog, which blocks until the
            ' user closes the viewer.
            Report.MonthlyReport(SQLQuery, SelDays)
            Report.ShowDialog(Me)

        Catch ex As Exception
            ' The error is only logged; the user sees no message and the method simply returns.
            LOG.WriteErrLog(0, "frmTimeAttd - MonthlyReport : " & ex.Message)
        Finally
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' once the modal viewer returns or loading fails.
            If Report IsNot Nothing Then Report.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Reads one precomputed row per staff member from TimeAttd_Month for a single month and year,
    ''' filtered by department and staff-number ranges.
    ''' </summary>
    Private Sub MonthlySummReport()

        Dim Report As frmReport.frmReportViewer

        Dim SQLQuery As String, SelMonth As String, SelYear As String

        Try
            ' This report has its own month and year controls. AttdMonth is matched against
            ' two-digit text, so index 0 matches '01', not '1'.
            SelMonth = String.Format("{0:00}", cboTA_Rpt_MonthSumm_Month.SelectedIndex + 1)

            SelYear = nudTA_Rpt_MonthSumm_Year.Value

            ' The three Summ columns repeat StaffNo under new names. Month and year are equality
            ' filters here, unlike the date ranges in the daily-table reports.
            SQLQuery = "SELECT TimeAttd_Month.StaffNo, " & _
            "TimeAttd_Month.AttdMonth, " & _
            "TimeAttd_Month.AttdYear, " & _
            "Personnel.Name, " & _
            "Department.DeptDesc, " & _
            "TimeAttd_Month.Valid, " & _
            "TimeAttd_Month.Absent, " & _
            "TimeAttd_Month.EarlyOut, " & _
            "TimeAttd_Month.LateIn, " & _
            "TimeAttd_Month.EarlyOut_LateIn, " & _
            "TimeAttd_Month.Incomplete, " & _
            "TimeAttd_Month.TotalWorkHours, " & _
            "TimeAttd_Month.TotalWorkOT, " & _
            "TimeAttd_Month.TotalWorkShort, " & _
            "TimeAttd_Month.StaffNo AS [SummWorkHours], " & _
            "TimeAttd_Month.StaffNo AS [SummWorkOT], " & _
            "TimeAttd_Month.StaffNo AS [SummWorkShorts], " & _
            "TimeAttd_Month.OffDay, " & _
            "TimeAttd_Month.UsrModified " & _
            "FROM Personnel INNER JOIN " & _
            "TimeAttd_Month ON " & _
            "Personnel.StaffNo = TimeAttd_Month.StaffNo INNER JOIN " & _
            "Department ON Personnel.DeptTag = Department.DeptTag " & _
            "WHERE TimeAttd_Month.AttdMonth = '" & SelMonth & "' " & _
            "AND TimeAttd_Month.AttdYear = '" & SelYear & "' " & _
            "AND (Department.DeptDesc >= N'" & cboTA_Rpt_MonthSumm_Department_From.Text.Replace("'", "''") & "' " & _
            "AND " & _
            "Department.DeptDesc <= N'" & cboTA_Rpt_MonthSumm_Department_To.Text.Replace("'", "''") & "') " & _
            "AND (Personnel.StaffNo >= N'" & cboTA_Rpt_MonthSumm_StaffNo_From.Text.Replace("'", "''") & "' " & _
            "AND Personnel.StaffNo <= N'" & cboTA_Rpt_MonthSumm_StaffNo_To.Text.Replace("'", "''") & "') " & _
            "ORDER BY "

            ' The query text already ends with "ORDER BY ", so each case supplies only the column
            ' list; within the sorted column, row order is left to the database.
            Select Case cboTA_Rpt_MonthSumm_SortBy.SelectedIndex
                Case 0
                    SQLQuery = SQLQuery & "Personnel.Name"

                Case 1
                    SQLQuery = SQLQuery & "Personnel.StaffNo"

                Case 2
                    SQLQuery = SQLQuery & "Department.DeptDesc"

                Case Else
            End Select

            Report = New frmReport.frmReportViewer
            Report.DBPath = Me.DBPath

            Report.CPersonnel = CPersonnel
            Report.CPosition = CPosition
            Report.CDepartment = CDepartment
            Report.CStaff = CStaff

            ' Month and year are passed as the same strings used in the WHERE clause.
            Report.MonthlySumReport(SQLQuery, SelMonth, SelYear)
            Report.ShowDialog(Me)

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - MonthlySummReport : " & ex.Message)
        Finally
            If Report IsNot Nothing Then Report.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Lists New_TimeAttd_Daily rows for the single date picked in the calendar, limited to a
    ''' department range, a name or staff-number range, and a span of status flags chosen by index
    ''' in two remark combos.
    ''' </summary>
    Private Sub NewDailyAttdSummReport()
        Dim Report As frmReport.frmReportViewer
        Dim SQLQuery As String
        Dim bAndOr As Boolean = True
        Dim Filter As Integer
        Dim Filter2 As Integer
        Try
            ' Only the start of the calendar selection is used, formatted as yyyyMMdd. Remarks
            ' repeats Personnel.Name under that column name.
            SQLQuery = "SELECT New_TimeAttd_Daily.StaffNo, " & _
           "Personnel.Name, " & _
           "Department.DeptDesc, " & _
           "New_TimeAttd_Daily.SDate AS [Dates], " & _
           "New_TimeAttd_Daily.SDay AS [Day], " & _
           "New_TimeAttd_Daily.WorkHours, " & _
           "New_TimeAttd_Daily.WorkOT, " & _
           "New_TimeAttd_Daily.WorkShort, " & _
           "New_TimeAttd_Daily.Valid, " & _
           "New_TimeAttd_Daily.Absent, " & _
           "New_TimeAttd_Daily.EarlyOut, " & _
           "New_TimeAttd_Daily.LateIn, " & _
           "New_TimeAttd_Daily.EarlyOut_LateIn, " & _
           "New_TimeAttd_Daily.Incomplete, " & _
           "New_TimeAttd_Daily.OffDay, " & _
           "New_TimeAttd_Daily.UsrModified, " & _
           "Personnel.Name as [Remarks] " & _
           "FROM Personnel INNER JOIN " & _
           "New_TimeAttd_Daily ON Personnel.StaffNo = New_TimeAttd_Daily.StaffNo INNER JOIN " & _
           "Department ON Personnel.DeptTag = Department.DeptTag " & _
           "WHERE (Department.DeptDesc >= N'" & cboTA_Rpt_Daily_Department_From.Text.Replace("'", "''") & "' " & _
           "AND " & _
           "Department.DeptDesc <= N'" & cboTA_Rpt_Daily_Department_To.Text.Replace("'", "''") & "') " & _
           "AND New_TimeAttd_Daily.SDate = '" & mtcTA_Rpt_Filter.SelectionRange.Start.ToString("yyyyMMdd") & "' "


            ' Each branch ends by opening the group "And (". The remark loop fills it, and the
            ' sort clause closes it.
            If rdoTA_Rpt_Daily_Name.Checked = True Then
                SQLQuery = SQLQuery & "AND (Personnel.Name >= N'" & cboTA_Rpt_Daily_Name_From.Text.Replace("'", "''") & "' " & _
                "AND Personnel.Name <= N'" & cboTA_Rpt_Daily_Name_To.Text.Replace("'", "''") & "') And ("

            ElseIf rdoTA_Rpt_Daily_StaffNo.Checked = True Then
                SQLQuery = SQLQuery & "AND (Personnel.StaffNo >= N'" & cboTA_Rpt_Daily_StaffNo_From.Text.Replace("'", "''") & "' " & _
                "AND Personnel.StaffNo <= N'" & cboTA_Rpt_Daily_StaffNo_To.Text.Replace("'", "''") & "') And ("

            End If
            ' True means the next remark condition is the first in the group and gets no OR
            ' prefix.
            bAndOr = True


            ' Walks every index from the From remark to the To remark. From 1 to 3 yields
            ' "EarlyOut = '1' OR Incomplete = '1' OR LateIn = '1'". If To is below From, the loop
            ' body never runs.
            For Filter = cboTA_Rpt_Daily_Remarks_From.SelectedIndex To cboTA_Rpt_Daily_Remarks_To.SelectedIndex


                Select Case Filter
                    ' Index 0 has no OR form; in an ascending range starting at 0 it is the first
                    ' condition.
                    Case 0

                        SQLQuery = SQLQuery & "New_TimeAttd_Daily.Absent = '1' "

                    Case 1
                        If bAndOr = True Then
                            SQLQuery = SQLQuery & "New_TimeAttd_Daily.EarlyOut = '1' "
                        Else
                            SQLQuery = SQLQuery & "OR New_TimeAttd_Daily.EarlyOut = '1' "
                        End If

                    Case 2
                        If bAndOr = True Then
                            SQLQuery = SQLQuery & "New_TimeAttd_Daily.Incomplete = '1' "
                        Else
                            SQLQuery = SQLQuery & "OR New_TimeAttd_Daily.Incomplete = '1' "
                        End If

                    Case 3
                        If bAndOr = True Then
                            SQLQuery = SQLQuery & "New_TimeAttd_Daily.LateIn = '1' "
                        Else
                            SQLQuery = SQLQuery & "OR New_TimeAttd_Daily.LateIn = '1' "
                        End If

                    Case 4
                        If bAndOr = True Then
                            SQLQuery = SQLQuery & "New_TimeAttd_Daily.EarlyOut_LateIn = '1' "
                        Else
                            SQLQuery = SQLQuery & "OR New_TimeAttd_Daily.EarlyOut_LateIn = '1' "
                        End If

                    Case 5
                        If bAndOr = True Then
                            SQLQuery = SQLQuery & "New_TimeAttd_Daily.OffDay = '1' "
                        Else
                            SQLQuery = SQLQuery & "OR New_TimeAttd_Daily.OffDay = '1' "
                        End If
                    Case 6
                        If bAndOr = True Then
                            SQLQuery = SQLQuery & "New_TimeAttd_Daily.Valid = '1' "
                        Else
                            SQLQuery = SQLQuery & "OR New_TimeAttd_Daily.Valid = '1' "
                        End If
                End Select
                ' Cleared after each index, so every later condition in the range is joined with
                ' OR.
                bAndOr = False
            Next
            ' A remark range that adds no condition still needs one inside the opened group; like the
            ' other ranges, it then matches no rows.
            If SQLQuery.EndsWith("And (") Then
                SQLQuery = SQLQuery & "1 = 0 "
            End If


            ' The ")" at the start of each ORDER BY closes the remark group opened above, so the
            ' flags combine as one OR set that is ANDed with the other filters.
            Select Case cboTA_Rpt_Daily_SortBy.SelectedIndex
                Case 0
                    SQLQuery = SQLQuery & ") ORDER BY Personnel.Name, New_TimeAttd_Daily.SDate"
                Case 1
                    SQLQuery = SQLQuery & ") ORDER BY Personnel.StaffNo, New_TimeAttd_Daily.SDate"
                Case 2
                    SQLQuery = SQLQuery & ") ORDER BY Department.DeptDesc, New_TimeAttd_Daily.SDate"
                Case Else
            End Select

            Report = New frmReport.frmReportViewer
            Report.DBPath = Me.DBPath
            Report.CPersonnel = CPersonnel
            Report.CPosition = CPosition
            Report.CDepartment = CDepartment
            Report.CStaff = CStaff

            ' The viewer receives the finished query; the sorting and filtering are already in it.
            Report.NewDailyAttdSummReport(SQLQuery)
            Report.ShowDialog(Me)

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - DailyReport : " & ex.Message)
        Finally
            If Report IsNot Nothing Then Report.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the separate work sessions (WorkIn, WorkOut, hours, OT) for the calendar's start date,
    ''' together with a second query that reads that day's hours and OT per staff member from
    ''' New_TimeAttd_Daily.
    ''' </summary>
    Private Sub NewDailyAttdReport()
        Dim Report As frmReport.frmReportViewer
        Dim SQLQuery As String
        Dim SQLQuery2 As String
        Try
            ' TWorkHoursPerStaff and TWorkOTPerStaff both repeat WorkHours under new names; the OT
            ' alias also carries hours, not WorkOT.
            SQLQuery = "SELECT New_TimeAttd_DailyWork.StaffNo, " & _
           "Personnel.Name, " & _
           "Department.DeptDesc, " & _
           "New_TimeAttd_DailyWork.SDate AS [Dates], " & _
           "New_TimeAttd_DailyWork.WorkIn, " & _
           "New_TimeAttd_DailyWork.WorkOut, " & _
           "New_TimeAttd_DailyWork.WorkHours, " & _
           "New_TimeAttd_DailyWork.WorkOT, " & _
           "New_TimeAttd_DailyWork.Remarks, " & _
           "New_TimeAttd_DailyWork.UsrModified, " & _
           "New_TimeAttd_DailyWork.WorkHours AS TWorkHoursPerStaff, " & _
           "New_TimeAttd_DailyWork.WorkHours AS TWorkOTPerStaff " & _
           "FROM Personnel INNER JOIN " & _
           "New_TimeAttd_DailyWork ON Personnel.StaffNo = New_TimeAttd_DailyWork.StaffNo INNER JOIN " & _
           "Department ON Personnel.DeptTag = Department.DeptTag " & _
           "WHERE (Department.DeptDesc >= N'" & cboTA_Rpt_Daily_Department_From.Text.Replace("'", "''") & "' " & _
           "AND " & _
           "Department.DeptDesc <= N'" & cboTA_Rpt_Daily_Department_To.Text.Replace("'", "''") & "') " & _
           "AND New_TimeAttd_DailyWork.SDate = '" & mtcTA_Rpt_Filter.SelectionRange.Start.ToString("yyyyMMdd") & "' "

            ' Unlike the summary report, no group is left open here, so each range clause closes
            ' itself with ") ".
            If rdoTA_Rpt_Daily_Name.Checked = True Then
                SQLQuery = SQLQuery & "AND (Personnel.Name >= N'" & cboTA_Rpt_Daily_Name_From.Text.Replace("'", "''") & "' " & _
                "AND Personnel.Name <= N'" & cboTA_Rpt_Daily_Name_To.Text.Replace("'", "''") & "') "

            ElseIf rdoTA_Rpt_Daily_StaffNo.Checked = True Then
                SQLQuery = SQLQuery & "AND (Personnel.StaffNo >= N'" & cboTA_Rpt_Daily_StaffNo_From.Text.Replace("'", "''") & "' " & _
                "AND Personnel.StaffNo <= N'" & cboTA_Rpt_Daily_StaffNo_To.Text.Replace("'", "''") & "') "
            End If

            Select Case cboTA_Rpt_Daily_SortBy.SelectedIndex
                Case 0
                    SQLQuery = SQLQuery & "ORDER BY Personnel.Name, New_TimeAttd_DailyWork.SDate"
                Case 1
                    SQLQuery = SQLQuery & "ORDER BY Personnel.StaffNo, New_TimeAttd_DailyWork.SDate"
                Case 2
                    SQLQuery = SQLQuery & "ORDER BY Department.DeptDesc, New_TimeAttd_DailyWork.SDate"
                Case Else
            End Select


            ' Uses the same department, date and person filters as the first query, so both result
            ' sets cover the same staff and day; this one has no ORDER BY.
            SQLQuery2 = "SELECT New_TimeAttd_Daily.StaffNo, " & _
           "New_TimeAttd_Daily.WorkHours, " & _
           "New_TimeAttd_Daily.WorkOT " & _
           "FROM Personnel INNER JOIN " & _
           "New_TimeAttd_Daily ON Personnel.StaffNo = New_TimeAttd_Daily.StaffNo INNER JOIN " & _
           "Department ON Personnel.DeptTag = Department.DeptTag " & _
           "WHERE (Department.DeptDesc >= N'" & cboTA_Rpt_Daily_Department_From.Text.Replace("'", "''") & "' " & _
           "AND " & _
           "Department.DeptDesc <= N'" & cboTA_Rpt_Daily_Department_To.Text.Replace("'", "''") & "') " & _
           "AND New_TimeAttd_Daily.SDate = '" & mtcTA_Rpt_Filter.SelectionRange.Start.ToString("yyyyMMdd") & "' "

            If rdoTA_Rpt_Daily_Name.Checked = True Then
                SQLQuery2 = SQLQuery2 & "AND (Personnel.Name >= N'" & cboTA_Rpt_Daily_Name_From.Text.Replace("'", "''") & "' " & _
                "AND Personnel.Name <= N'" & cboTA_Rpt_Daily_Name_To.Text.Replace("'", "''") & "') "

            ElseIf rdoTA_Rpt_Daily_StaffNo.Checked = True Then
                SQLQuery2 = SQLQuery2 & "AND (Personnel.StaffNo >= N'" & cboTA_Rpt_Daily_StaffNo_From.Text.Replace("'", "''") & "' " & _
                "AND Personnel.StaffNo <= N'" & cboTA_Rpt_Daily_StaffNo_To.Text.Replace("'", "''") & "') "
            End If

            ' Both queries travel to the viewer as one string, joined by a "|" character.
            SQLQuery = SQLQuery & "|" & SQLQuery2


            Report = New frmReport.frmReportViewer
            Report.DBPath = Me.DBPath
            Report.CPersonnel = CPersonnel
            Report.CPosition = CPosition
            Report.CDepartment = CDepartment
            Report.CStaff = CStaff

            Report.NewDailyAttdReport(SQLQuery)
            Report.ShowDialog(Me)

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - NewDailyWorkAttdReport : " & ex.Message)
        Finally
            If Report IsNot Nothing Then Report.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same month, range and sort handling as MonthlyReport, but it reads New_TimeAttd_Daily and
    ''' passes the day count to the viewer's NewMonthlyAttdReport.
    ''' </summary>
    Private Sub NewMonthlyReport()

        Dim Report As frmReport.frmReportViewer

        Dim SelMonth As String = ""
        Dim SelYear As String = ""
        Dim SelDept As String = ""
        Dim SelStaffNo As String = ""
        Dim SelDays As Integer

        Dim SQLQuery As String

        Dim DateMonthYearFrom, DateMonthYearTo As String

        Try
            SelMonth = String.Format("{0:00}", cboTA_Rpt_Monthly_Month.SelectedIndex + 1)
            SelYear = nudTA_Rpt_Monthly_Year.Value
            SelDept = cboTA_Rpt_Monthly_Dept_From.Text
            SelStaffNo = cboTA_Rpt_Monthly_StaffNo_From.Text
            SelDays = Date.DaysInMonth(SelYear, SelMonth)

            DateMonthYearFrom = SelYear & SelMonth & "01"
            DateMonthYearTo = SelYear & SelMonth & String.Format("{0:00}", SelDays)

            ' This table has no WorkIN or WorkOUT columns here; OffDay is added, and Remarks and
            ' the three TWork columns repeat Personnel.Name under those names.
            SQLQuery = "SELECT New_TimeAttd_Daily.StaffNo, " & _
            "Personnel.Name, " & _
            "Department.DeptDesc, " & _
            "New_TimeAttd_Daily.SDate AS [Dates], " & _
            "New_TimeAttd_Daily.SDay AS [Day], " & _
            "New_TimeAttd_Daily.WorkHours, " & _
            "New_TimeAttd_Daily.WorkOT, " & _
            "New_TimeAttd_Daily.WorkShort, " & _
            "New_TimeAttd_Daily.Valid, " & _
            "New_TimeAttd_Daily.Absent, " & _
            "New_TimeAttd_Daily.EarlyOut, " & _
            "New_TimeAttd_Daily.LateIn, " & _
            "New_TimeAttd_Daily.EarlyOut_LateIn, " & _
            "New_TimeAttd_Daily.Incomplete, " & _
            "New_TimeAttd_Daily.OffDay, " & _
            "New_TimeAttd_Daily.UsrModified, " & _
            " Personnel.Name AS [Remarks], " & _
            "Personnel.Name AS [TWorkHours], " & _
            "Personnel.Name AS [TWorkOT], " & _
            "Personnel.Name AS [TWorkShort] " & _
            "FROM Personnel INNER JOIN " & _
            "New_TimeAttd_Daily ON Personnel.StaffNo = New_TimeAttd_Daily.StaffNo INNER JOIN " & _
            "Department ON Personnel.DeptTag = Department.DeptTag " & _
            "WHERE (New_TimeAttd_Daily.SDate >= '" & DateMonthYearFrom & "' " & _
            "AND New_TimeAttd_Daily.SDate <= '" & DateMonthYearTo & "') "

            ' This clause ends with a space, so the staff-number clause that follows starts as a
            ' separate token.
            SQLQuery = SQLQuery & "AND (Department.DeptDesc >= N'" & cboTA_Rpt_Monthly_Dept_From.Text.Replace("'", "''") & "' " & _
            "AND Department.DeptDesc <= N'" & cboTA_Rpt_Monthly_Dept_To.Text.Replace("'", "''") & "') "

            SQLQuery = SQLQuery & "AND (Personnel.StaffNo >= N'" & cboTA_Rpt_Monthly_StaffNo_From.Text.Replace("'", "''") & "' " & _
            "AND Personnel.StaffNo <= N'" & cboTA_Rpt_Monthly_StaffNo_To.Text.Replace("'", "''") & "') "

            ' The department sort includes StaffNo, so each person's rows stay together and in
            ' date order within a department.
            Select Case cboTA_Rpt_Monthly_SortBy.SelectedIndex
                Case 0
                    SQLQuery = SQLQuery & "ORDER BY Personnel.Name, New_TimeAttd_Daily.SDate"
                Case 1
                    SQLQuery = SQLQuery & "ORDER BY Personnel.StaffNo, New_TimeAttd_Daily.SDate"
                Case 2
                    SQLQuery = SQLQuery & "ORDER BY Department.DeptDesc, Personnel.StaffNo, New_TimeAttd_Daily.SDate"
                Case Else
            End Select

            Report = New frmReport.frmReportViewer
            Report.DBPath = Me.DBPath

            Report.CPersonnel = CPersonnel
            Report.CPosition = CPosition
            Report.CDepartment = CDepartment
            Report.CStaff = CStaff

            Report.NewMonthlyAttdReport(SQLQuery, SelDays)
            Report.ShowDialog(Me)

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - NewMonthlyReport : " & ex.Message)
        Finally
            If Report IsNot Nothing Then Report.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Builds the same TimeAttd_Daily query from the same monthly controls as MonthlyReport; only
    ''' the viewer method that receives it differs.
    ''' </summary>
    Private Sub CustReportWorkInWorkOut()

        Dim Report As frmReport.frmReportViewer

        Dim SelMonth As String = ""
        Dim SelYear As String = ""
        Dim SelDept As String = ""
        Dim SelStaffNo As String = ""
        Dim SelDays As Integer

        Dim SQLQuery As String

        Dim DateMonthYearFrom, DateMonthYearTo As String

        Try
            SelMonth = String.Format("{0:00}", cboTA_Rpt_Monthly_Month.SelectedIndex + 1)
            SelYear = nudTA_Rpt_Monthly_Year.Value
            SelDept = cboTA_Rpt_Monthly_Dept_From.Text
            SelStaffNo = cboTA_Rpt_Monthly_StaffNo_From.Text
            ' An unselected month gives index -1 and "00", so this call throws and the report is
            ' skipped after logging.
            SelDays = Date.DaysInMonth(SelYear, SelMonth)

            DateMonthYearFrom = SelYear & SelMonth & "01"
            DateMonthYearTo = SelYear & SelMonth & String.Format("{0:00}", SelDays)

            SQLQuery = "SELECT TimeAttd_Daily.StaffNo, " & _
            "Personnel.Name, " & _
            "Department.DeptDesc, " & _
            "TimeAttd_Daily.SDate AS [Dates], " & _
            "TimeAttd_Daily.SDay AS [Day], " & _
            "TimeAttd_Daily.WorkIN, " & _
            "TimeAttd_Daily.WorkOUT, " & _
            "TimeAttd_Daily.WorkHours, " & _
            "TimeAttd_Daily.WorkOT, " & _
            "TimeAttd_Daily.WorkShort, " & _
            "TimeAttd_Daily.Remarks, " & _
            "TimeAttd_Daily.Valid, " & _
            "TimeAttd_Daily.Absent, " & _
            "TimeAttd_Daily.EarlyOut, " & _
            "TimeAttd_Daily.LateIn, " & _
            "TimeAttd_Daily.EarlyOut_LateIn, " & _
            "TimeAttd_Daily.Incomplete, " & _
            "TimeAttd_Daily.StaffNo AS [TotalWorkHours], " & _
            "TimeAttd_Daily.StaffNo AS [TotalWorkOT], " & _
            "TimeAttd_Daily.StaffNo AS [TotalWorkShort], " & _
            "UsrModified " & _
            "FROM Personnel INNER JOIN " & _
            "TimeAttd_Daily ON Personnel.StaffNo = TimeAttd_Daily.StaffNo INNER JOIN " & _
            "Department ON Personnel.DeptTag = Department.DeptTag " & _
            "WHERE (TimeAttd_Daily.SDate >= '" & DateMonthYearFrom & "' " & _
            "AND TimeAttd_Daily.SDate <= '" & DateMonthYearTo & "') "

            SQLQuery = SQLQuery & "AND (Department.DeptDesc >= N'" & cboTA_Rpt_Monthly_Dept_From.Text.Replace("'", "''") & "' " & _
            "AND Department.DeptDesc <= N'" & cboTA_Rpt_Monthly_Dept_To.Text.Replace("'", "''") & "')"

            SQLQuery = SQLQuery & "AND (Personnel.StaffNo >= N'" & cboTA_Rpt_Monthly_StaffNo_From.Text.Replace("'", "''") & "' " & _
            "AND Personnel.StaffNo <= N'" & cboTA_Rpt_Monthly_StaffNo_To.Text.Replace("'", "''") & "') "

            Select Case cboTA_Rpt_Monthly_SortBy.SelectedIndex
                Case 0
                    SQLQuery = SQLQuery & "ORDER BY Personnel.Name, TimeAttd_Daily.SDate"
                Case 1
                    SQLQuery = SQLQuery & "ORDER BY Personnel.StaffNo, TimeAttd_Daily.SDate"
                Case 2
                    SQLQuery = SQLQuery & "ORDER BY Department.DeptDesc, Personnel.StaffNo, TimeAttd_Daily.SDate"
                Case Else
            End Select

            Report = New frmReport.frmReportViewer
            Report.DBPath = Me.DBPath

            Report.CPersonnel = CPersonnel
            Report.CPosition = CPosition
            Report.CDepartment = CDepartment
            Report.CStaff = CStaff

            ' The day count is passed with the query, as in the other monthly reports.
            Report.CustReportWorkInWorkOut(SQLQuery, SelDays)
            Report.ShowDialog(Me)

        Catch ex As Exception
            ' The logged tag names this method, so entries can be told apart from MonthlyReport's,
            ' whose query is identical.
            LOG.WriteErrLog(0, "frmTimeAttd - CustReportWorkInWorkOut : " & ex.Message)
        Finally
            If Report IsNot Nothing Then Report.Dispose()
        End Try

    End Sub

End Class
