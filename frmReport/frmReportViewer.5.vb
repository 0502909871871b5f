' Fills the typed VelraVikDataSet from SQL queries, rewrites the raw attendance values as display
' text, and hands the result to embedded local reports shown in ReportViewer1. Each of the two
' report methods runs the caller's query through clsDatabase and merges the last table of the
' dataset into a named typed table. It then rewrites cells column by column while summing the
' work, overtime and short columns. Last, it fills the shared CPTagResource header row from
' CPersonnel, CStaff, CDepartment and CPosition and binds both tables to the report. The private
' helpers format time, date and month text, and the ones that query the database each open their
' own clsDatabase on DBPath and close it in Finally, reading rows as pipe-delimited strings.
Imports clsLogs.clsLogs
Imports Microsoft.Reporting.WinForms
Imports System.Math

Partial Public Class frmReportViewer
    Inherits System.Windows.Forms.Form

#Region "Report Form Viewer"

    ' Cumulative Report
    Public Sub MonthlySumReport(ByVal sQuery As String, Month As String, Year As String)
        ' Builds the monthly summary report. The minute columns are totalled, each minute cell is
        ' shown as hours.minutes, and the three totals go only into the first row as "Xh MMm" text
        ' for the report to read.
        Dim Report_DS_Detail As New ReportDataSource
        Dim Report_DS_Header As New ReportDataSource

        ' The totals are kept as strings and converted with CDec on every addition, so they hold
        ' minutes as decimal text until the final pass turns them into display strings.
        Dim TotalSummWorkHours(2) As String
        TotalSummWorkHours(0) = "0.0"          'Total Summary of Work Hours
        TotalSummWorkHours(1) = "0.0"        'Total Summary of Work OT
        TotalSummWorkHours(2) = "0.0"        'Total Summary of Work Short Hours

        Dim DB As New clsDB.clsDatabase
        ' OvertimeInMinutes is reused for each of the three totals, not only for overtime.
        Dim row1, col1, I, J, OvertimeInMinutes As Integer
        Dim iHours, OverTimeHours, sTemp As String

        DB.DBServer = DBPath
        Try
            ' ExecuteSQLTable loads the query result into the dataset that owns TimeAttd_Month. On
            ' a False return the method leaves before any binding, and the Finally block still
            ' closes the connection.
            If Not DB.ExecuteSQLTable(sQuery, VelraVikDataSet.TimeAttd_Month.DataSet) Then
                MsgBox("Unable to query monthly summary data from the database", vbExclamation, FrmTitle)
                Exit Sub
            End If
            ' Rows are copied from the last table in VelraVikDataSet into the typed table, so the
            ' query result has to be that last table.
            VelraVikDataSet.TimeAttd_Month.DataSet.Tables("TimeAttd_Month").Merge(VelraVikDataSet.TimeAttd_Month.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))

            With VelraVikDataSet.TimeAttd_Month.DataSet.Tables("TimeAttd_Month")
                ' With no rows the totals are never written, since they only go into row 0, but
                ' the header row and the report are still bound and refreshed.
                If .Rows.Count > 0 Then
                    For row1 = 0 To .Rows.Count - 1
                        ' Column positions are fixed: 1 is the month number, 11 to 13 are minutes,
                        ' and every other column is only trimmed.
                        For col1 = 0 To .Columns.Count - 1

                            If (col1 = 11 Or col1 = 12 Or col1 = 13) Then                'Work Hours, OTHours, ShortHours         'This part is to calculate the summary of work, OT and Shorts
                                .Rows(row1)(col1) = Trim(.Rows(row1)(col1).ToString)

                                If col1 = 11 Then                                                                   'if  Work
                                    ' Columns 11 to 13 hold minutes, and the total is taken from
                                    ' the trimmed raw value before the cell is rewritten below. A
                                    ' blank or non-numeric cell makes CDec throw, and the whole
                                    ' report then stops in the Catch, which logs and tells the user.
                                    TotalSummWorkHours(0) = CDec(TotalSummWorkHours(0)) + CDec(.Rows(row1)(col1).ToString)
                                ElseIf col1 = 12 Then                                                          'if OT
                                    TotalSummWorkHours(1) = CDec(TotalSummWorkHours(1)) + CDec(.Rows(row1)(col1).ToString)
                                ElseIf col1 = 13 Then
                                    TotalSummWorkHours(2) = CDec(TotalSummWorkHours(2)) + CDec(.Rows(row1)(col1).ToString)             'ShortHours
                                End If

                                ' Late binding compares the string with 0 numerically, so both "0"
                                ' and "0.0" count as zero and get the fixed "0.00" text.
                                If .Rows(row1)(col1).ToString <> 0 Then
                                    ' Example: 135 minutes gives 135 \ 60 = 2 and 135 Mod 60 = 15,
                                    ' written as "2.15". 65 minutes gives 1 and 5, padded to
                                    ' "1.05", so the part after the dot is minutes, not a fraction
                                    ' of an hour.
                                    I = CInt(.Rows(row1)(col1))
                                    OverTimeHours = I \ 60
                                    sTemp = I Mod 60
                                    If sTemp.Length = 1 Then sTemp = "0" & sTemp
                                    .Rows(row1)(col1) = OverTimeHours & "." & sTemp

                                Else
                                    .Rows(row1)(col1) = "0.00"
                                End If

                            ElseIf col1 = 1 Then  'Month

                                ' The month number in column 1 is replaced with its name from
                                ' GetMonth, so 9 becomes "Sept" and any value above 12 becomes
                                ' "Invalid Date".
                                .Rows(row1)(col1) = GetMonth(.Rows(row1)(col1))

                            Else

                                .Rows(row1)(col1) = Trim(.Rows(row1)(col1))

                            End If

                        Next col1
                        ' DoEvents after each row lets the form repaint and handle input while a
                        ' long result is reformatted.
                        Application.DoEvents()
                    Next row1

                    ' Each total is turned from minutes into text. For example, 1500 minutes gives
                    ' 1500 \ 60 = 25 and 1500 Mod 60 = 0, which is padded to "25h 00m".
                    For J = 0 To 2

                        If TotalSummWorkHours(J) <> 0 Then
                            ' CInt rounds fractional minutes to the nearest whole number, with
                            ' ties going to even, before the value is split into hours and
                            ' minutes.
                            OvertimeInMinutes = CInt(TotalSummWorkHours(J))
                            iHours = OvertimeInMinutes \ 60
                            OverTimeHours = OvertimeInMinutes Mod 60
                            If OverTimeHours.Length = 1 Then OverTimeHours = "0" & OverTimeHours
                            TotalSummWorkHours(J) = iHours & "h " & OverTimeHours & "m"
                        Else
                            ' This branch is reached only for a zero total, so it yields "0h 00m".
                            If CInt(TotalSummWorkHours(J)) = 0 Then TotalSummWorkHours(J) = "0h 00m"
                        End If

                    Next J

                    ' Only row 0 receives the three totals. The other rows keep whatever those
                    ' columns held from the query.
                    .Rows(0)("SummWorkHours") = TotalSummWorkHours(0)
                    .Rows(0)("SummWorkOT") = TotalSummWorkHours(1)
                    .Rows(0)("SummWorkShorts") = TotalSummWorkHours(2)

                End If

            End With

            ' A row is added with 1 in its first column, and then row 0's four columns are
            ' overwritten with the header values. If the table already held a row, row 0 is that
            ' older row and the new row keeps its 1.
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Add(New Object() {1})        'Count of data but SS had issue so pass line by line        'To access the rowscount in home page
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(0) = CPersonnel        'Report Parameter
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(1) = CStaff
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(2) = CDepartment
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(3) = CPosition
            ' DataMember is set before DataSource, and the detail binding source ends up pointing
            ' at the TimeAttd_Month table itself.
            TimeAttd_MonthBindingSource.DataMember = "TimeAttd_Month"                                                        'for SS2008
            TimeAttd_MonthBindingSource.DataSource = VelraVikDataSet.TimeAttd_Month.DataSet.Tables("TimeAttd_Month")

            ' These data source names must match the dataset names used inside RptMthSummary.rdlc,
            ' or the report cannot find its data.
            Report_DS_Detail.Name = "VelraVikDataSet_TimeAttd_Month"
            Report_DS_Detail.Value = TimeAttd_MonthBindingSource

            ' The header binding source points at the typed CPTagResource table, which gives the
            ' report a second dataset besides the detail rows.
            CPTagBindingSource.DataSource = VelraVikDataSet.CPTagResource                                                                           'Ways to create more than 1set
            ReportViewer1.LocalReport.DataSources.Add(Report_DS_Detail)

            Report_DS_Header.Name = "VelraVikDataSet_CPTagResource"
            Report_DS_Header.Value = CPTagBindingSource
            ReportViewer1.LocalReport.DataSources.Add(Report_DS_Header)
            ' The report definition is loaded from the assembly's embedded resource, and
            ' RefreshReport renders it with the two data sources just added.
            ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptMthSummary.rdlc"                                   'Call the attached Report
            ReportViewer1.RefreshReport()

        Catch ex As Exception
            ' Any exception in the load, the formatting loop or the binding is logged and shown to
            ' the user as one message, and the report is then not refreshed.
            LOG.WriteErrLog(0, "frmReportViewer - MonthlySumReport : " & ex.Message)
            MsgBox("Unable to generate the monthly summary report", MsgBoxStyle.Exclamation, FrmTitle)
        Finally
            DB.Close()
        End Try
    End Sub

    ' Report of Work In Work Out
    Public Sub CustReportWorkInWorkOut(ByVal sQuery As String, ByVal DaysInMonth As Integer)

        ' Builds the work-in/work-out report. The result is read in blocks of DaysInMonth
        ' consecutive rows, and the last row of each block gets that block's totals of the work,
        ' overtime and short columns.
        Dim Report_DS_Detail As New ReportDataSource
        Dim Report_DS_Header As New ReportDataSource

        ' The totals here hold the decimal values from columns 7 to 9, not minutes, and they are
        ' reset after each block of DaysInMonth rows.
        Dim TotalSummWorkHours(2) As String         'Total Summary of Work Hours
        TotalSummWorkHours(0) = "0.0"          'Total Summary of Work Hours
        TotalSummWorkHours(1) = "0.0"        'Total Summary of Work OT
        TotalSummWorkHours(2) = "0.0"        'Total Summary of Work Short Hours

        Dim DB As New clsDB.clsDatabase
        Dim row1, col1, J As Integer

        DB.DBServer = DBPath
        Try
            ' A False return leaves before any binding, with a message to the user, and the
            ' Finally block still closes the connection.
            If Not DB.ExecuteSQLTable(sQuery, VelraVikDataSet.TimeAttd_Daily.DataSet) Then
                MsgBox("Unable to query attendance data from the database", vbExclamation, FrmTitle)
                Exit Sub
            End If
            ' As in MonthlySumReport, the query result must be the last table of VelraVikDataSet
            ' for its rows to reach TimeAttd_Daily.
            VelraVikDataSet.TimeAttd_Daily.DataSet.Tables("TimeAttd_Daily").Merge(VelraVikDataSet.TimeAttd_Daily.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))

            With VelraVikDataSet.TimeAttd_Daily.DataSet.Tables("TimeAttd_Daily")
                If .Rows.Count > 0 Then
                    For row1 = 0 To .Rows.Count - 1
                        For col1 = 0 To .Columns.Count - 1

                            If col1 = 3 Then
                                ' Column 3 arrives as YYYYMMDD text and is rearranged by position
                                ' into DD/MM/YYYY. A shorter value leaves empty parts around the
                                ' slashes.
                                .Rows(row1)(col1) = Mid(.Rows(row1)(col1), 7, 2) & "/" & Mid(.Rows(row1)(col1), 5, 2) & "/" & Mid(.Rows(row1)(col1), 1, 4)

                            ElseIf (col1 = 5 Or col1 = 6) Then

                                ' Columns 5 and 6 hold clock times without separators and are
                                ' trimmed before SetTimeDelimiter adds the colons.
                                .Rows(row1)(col1) = SetTimeDelimiter(.Rows(row1)(col1).ToString.Trim)


                            ElseIf (col1 = 7 Or col1 = 8 Or col1 = 9) Then
                                ' The same trimmed value is used both for the running total and
                                ' for the formatting check below.
                                .Rows(row1)(col1) = Trim(.Rows(row1)(col1).ToString)

                                'Get the summary in Every month
                                If col1 = 7 Then
                                    ' The sum uses the raw value before it is reformatted below. A
                                    ' blank or non-numeric cell makes CDec throw, which ends the
                                    ' whole report in the Catch.
                                    TotalSummWorkHours(0) = CDec(TotalSummWorkHours(0)) + CDec(.Rows(row1)(col1).ToString)
                                ElseIf col1 = 8 Then
                                    TotalSummWorkHours(1) = CDec(TotalSummWorkHours(1)) + CDec(.Rows(row1)(col1).ToString)
                                ElseIf col1 = 9 Then
                                    TotalSummWorkHours(2) = CDec(TotalSummWorkHours(2)) + CDec(.Rows(row1)(col1).ToString)
                                End If

                                ' Only values that are nonzero and contain a dot are converted.
                                ' Whole numbers such as "8" and zeros stay as they are. And
                                ' evaluates both sides.
                                If (.Rows(row1)(col1).ToString <> 0 And CheckDecimal(.Rows(row1)(col1).ToString)) Then
                                    .Rows(row1)(col1) = DecimalHoursToHoursMinutes(.Rows(row1)(col1).ToString, ".")

                                End If

                            Else

                                .Rows(row1)(col1) = Trim(.Rows(row1)(col1))

                            End If

                            ' After the last column of every DaysInMonth-th row, the running
                            ' totals are formatted into that row; with DaysInMonth 30 these are
                            ' rows 29, 59 and 89. Rows after the last full block never get totals,
                            ' and a DaysInMonth of 0 makes Mod throw a DivideByZeroException that
                            ' the Catch logs.
                            If ((col1 = .Columns.Count - 1) And ((row1 + 1) Mod DaysInMonth = 0)) Then        'this part is to get the summary in a month

                                For J = 0 To 2

                                    ' Each total falls into one of three cases. A nonzero value
                                    ' with a dot goes through DecimalHoursToHoursMinutes with ":",
                                    ' a zero such as "0.0" becomes "0:00", and a nonzero whole
                                    ' number gets ":00" appended, so 8 becomes "8:00".
                                    If (TotalSummWorkHours(J) <> 0 And CheckDecimal(TotalSummWorkHours(J))) Then
                                        TotalSummWorkHours(J) = DecimalHoursToHoursMinutes(TotalSummWorkHours(J), ":")

                                    ElseIf (CInt(TotalSummWorkHours(J)) = 0) Then
                                        TotalSummWorkHours(J) = "0:00"
                                    Else
                                        TotalSummWorkHours(J) = TotalSummWorkHours(J) & ":00"       'Set Deciaml or times on 0.00

                                    End If
                                Next J

                                ' The formatted totals overwrite this row's total columns, which
                                ' the report then shows for the block.
                                .Rows(row1)("TotalWorkHours") = TotalSummWorkHours(0)
                                .Rows(row1)("TotalWorkOT") = TotalSummWorkHours(1)
                                .Rows(row1)("TotalWorkShort") = TotalSummWorkHours(2)

                                'Re-declare back to 0 so it wont collide with the next dta
                                TotalSummWorkHours(0) = "0"
                                TotalSummWorkHours(1) = "0"
                                TotalSummWorkHours(2) = "0"

                            End If

                        Next col1
                        Application.DoEvents()
                    Next row1

                End If

            End With

            ' The header row is filled the same way as in MonthlySumReport, including the case
            ' where row 0 is an older row.
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Add(New Object() {1})        'Count of data but SS had issue so pass line by line        'To access the rowscount in home page
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(0) = CPersonnel        'Report Parameter
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(1) = CStaff
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(2) = CDepartment
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(3) = CPosition
            TimeAttd_DailyBindingSource.DataMember = "TimeAttd_Daily"                                                        'for SS2008
            TimeAttd_DailyBindingSource.DataSource = VelraVikDataSet.TimeAttd_Month.DataSet.Tables("TimeAttd_Daily")

            CPTagBindingSource.DataSource = VelraVikDataSet.CPTagResource                                                                           'Ways to create more than 1set

            Report_DS_Detail.Name = "VelraVikDataSet_TimeAttd_Daily"
            Report_DS_Detail.Value = TimeAttd_DailyBindingSource
            ReportViewer1.LocalReport.DataSources.Add(Report_DS_Detail)

            Report_DS_Header.Name = "VelraVikDataSet_CPTagResource"
            Report_DS_Header.Value = CPTagBindingSource
            ReportViewer1.LocalReport.DataSources.Add(Report_DS_Header)
            ' This uses the RptWorkInWorkOut.rdlc definition, whose dataset names must match the
            ' two names set above.
            ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptWorkInWorkOut.rdlc"                                   'Call the attached Report
            ReportViewer1.RefreshReport()

        Catch ex As Exception
            ' Exceptions here are only logged, and the user gets no message, unlike a failed query
            ' above, which does show one.
            LOG.WriteErrLog(0, "frmReportViewer - MonthlyReport : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Inserts colons into a clock string that has none. A four-character value such as "0830"
    ''' becomes "08:30". Any other length is read as six characters, so "083015" becomes "08:30:15"
    ''' and an empty string becomes "::".
    ''' </summary>
    Private Function SetTimeDelimiter(ByVal sTime As String) As String
        Dim sTmp As String = ""

        If sTime.Length = 4 Then
            sTmp = Mid(sTime, 1, 2) & ":" & Mid(sTime, 3, 2)
        Else
            sTmp = Mid(sTime, 1, 2) & ":" & Mid(sTime, 3, 2) & ":" & Mid(sTime, 5, 2)
        End If

        Return sTmp

    End Function
    'For OverHours
    Private Function CheckDecimal(ByVal sTmp As String)
        ' Returns True as soon as a "." appears anywhere in the text, so "8.5" and "." are True
        ' and an empty string is False. No return type is declared, so the result is an Object
        ' holding a Boolean.
        Dim intTmp As Integer
        For intTmp = 0 To sTmp.Length - 1
            If sTmp(intTmp) = "." Then Return True
        Next
        Return False
    End Function

    ' For retrieving the month
    Private Function GetMonth(ByVal WhichMonth As Integer) As String
        ' Index 0 maps to an empty string and 1 to 12 map to the month names used in the reports.
        ' Values above 12 return "Invalid Date", and a negative value is outside the array and
        ' throws.
        Dim cMonth(12) As String
        cMonth(0) = ""
        cMonth(1) = "Jan"
        cMonth(2) = "Feb"
        cMonth(3) = "Mar"
        cMonth(4) = "Apr"
        cMonth(5) = "May"
        cMonth(6) = "June"
        cMonth(7) = "July"
        cMonth(8) = "Aug"
        cMonth(9) = "Sept"
        cMonth(10) = "Oct"
        cMonth(11) = "Nov"
        cMonth(12) = "Dec"

        If WhichMonth <= 12 Then
            Return cMonth(WhichMonth)
        Else
            Return "Invalid Date"
        End If
    End Function

    ''' <summary>
    ''' Returns the two start-end windows of the timer tied to a reader tag and timer tag as two
    ''' lines, read from the first matching row only.
    ''' </summary>
    Private Function RetrieveTimerInterval(ByVal ReaderTag As String, ByVal TimerTag As String) As String
        Dim sSQL, sResult, rFields() As String
        Dim nLst As ArrayList
        Dim DB As New clsDB.clsDatabase

        ' Both tags are embedded with their single quotes doubled, so a quote inside a tag stays
        ' inside the SQL string literal.
        sSQL = "SELECT Timer.StartTime01, Timer.EndTime01, Timer.StartTime02, Timer.EndTime02 FROM Timer " _
        & "INNER JOIN ReaderTimer ON Timer.TimerTag = ReaderTimer.TimerTag " _
        & "INNER JOIN ReaderTimezone ON ReaderTimer.RdrTmrTag = ReaderTimezone.TimerMon " _
        & "AND ReaderTimer.ReaderTag = ReaderTimezone.ReaderTag WHERE (ReaderTimezone.ReaderTag = '" & _
            Replace(ReaderTag, "'", "''") & "') AND (ReaderTimezone.TimerMon = '" & Replace(TimerTag, "'", "''") & "')"

        sResult = ""
        nLst = New ArrayList
        DB.DBServer = DBPath
        Try
            ' ExecuteSQLQuery fills nLst with one pipe-delimited string per row. On failure the
            ' user is told, the SQL is logged, and an empty string is returned.
            If Not DB.ExecuteSQLQuery(sSQL, nLst) Then
                MsgBox("<Report Viewer> Retrieve Timer Interval : Unable to retrieve result from query", _
                       MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmReportViewer - RetrieveTimerInterval : Failed to retrieve info from Timer table " & "<" & sSQL & ">")
                sResult = ""
            Else
                ' With no matching row the result stays empty. A row with fewer than four fields
                ' throws on indexing, and the Catch then returns an empty string.
                If nLst.Count > 0 Then
                    rFields = Split(nLst.Item(0), "|")
                    sResult = rFields(0) & "-" & rFields(1) & ControlChars.NewLine _
                            & rFields(2) & "-" & rFields(3)
                End If
            End If
            Return sResult
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - RetrieveTimerInterval : " & ex.Message)
            Return ""
        Finally
            DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' WhichDay 1 to 7 picks the Monday to Sunday timer column of the timezone, and 8 picks the
    ''' holiday column. The first matching row's two windows come back as two "start-end" lines.
    ''' </summary>
    Private Function GetTimezoneTimers(ByVal WhichDay As Integer, ByVal WhichTimezone As String) As String
        Dim sQuery, sColumn, sResult, rFields() As String
        Dim nLst As ArrayList
        Dim DB As New clsDB.clsDatabase

        sQuery = "SELECT Timezone.TZTag, "
        sColumn = ""
        nLst = New ArrayList
        sResult = ""
        DB.DBServer = DBPath

        Try
            ' Any other WhichDay adds no day column and leaves the text after "INNER JOIN Timer
            ' ON" empty, so the query is built without a join condition.
            Select Case WhichDay
                Case 1
                    sQuery = sQuery & "Timezone.MonTmr, "
                    sColumn = "Timezone.MonTmr = Timer.TimerTag "
                Case 2
                    sQuery = sQuery & "Timezone.TueTmr, "
                    sColumn = "Timezone.TueTmr = Timer.TimerTag "
                Case 3
                    sQuery = sQuery & "Timezone.WedTmr, "
                    sColumn = "Timezone.WedTmr = Timer.TimerTag "
                Case 4
                    sQuery = sQuery & "Timezone.ThuTmr, "
                    sColumn = "Timezone.ThuTmr = Timer.TimerTag "
                Case 5
                    sQuery = sQuery & "Timezone.FriTmr, "
                    sColumn = "Timezone.FriTmr = Timer.TimerTag "
                Case 6
                    sQuery = sQuery & "Timezone.SatTmr, "
                    sColumn = "Timezone.SatTmr = Timer.TimerTag "
                Case 7
                    sQuery = sQuery & "Timezone.SunTmr, "
                    sColumn = "Timezone.SunTmr = Timer.TimerTag "
                Case 8
                    sQuery = sQuery & "Timezone.HolTmr, "
                    sColumn = "Timezone.HolTmr = Timer.TimerTag "
            End Select

            sQuery = sQuery & "Timer.StartTime01, Timer.EndTime01, " _
                  & "Timer.StartTime02, Timer.EndTime02 FROM Timezone " _
                  & "INNER JOIN Timer ON " & sColumn & _
                  "WHERE Timezone.TZTag = '" & Replace(WhichTimezone, "'", "''") & "'"

            If Not DB.ExecuteSQLQuery(sQuery, nLst) Then
                MsgBox("Unable to query timer information from the given timezone", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmReportViewer - GetTimezoneTimers : Failed to retrieve info from Timezone table " & "<" & sQuery & ">")
                sResult = ""
            Else
                If nLst.Count > 0 Then
                    ' Field 0 is TZTag and field 1 is the chosen day's timer tag, so the times
                    ' start at field 2.
                    rFields = Split(nLst.Item(0), "|")  'Column Values
                    sResult = rFields(2) & "-" & rFields(3) & ControlChars.NewLine _
                            & rFields(4) & "-" & rFields(5)
                Else
                    ' No matching timezone gives "<Unknown>", as an exception does, while a failed
                    ' query gives an empty string.
                    sResult = "<Unknown>"
                End If
            End If
            Return sResult
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - GetTimezoneTimers : " & ex.Message)       'Message, then return unknown
            Return "<Unknown>"
        Finally
            DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Looks up a position's description and falls back to the tag itself when no row matches or
    ''' the query fails. It returns an empty string only when an exception is thrown.
    ''' </summary>
    Private Function GetPostDesc(ByVal PositionTag As String) As String     'To retrieve Position
        Dim sSQL, rFields(), sResult As String
        Dim nLst As ArrayList
        Dim DB As New clsDB.clsDatabase

        sSQL = "SELECT PostDesc FROM Position WHERE PostTag = '" & Replace(PositionTag, "'", "''") & "'"
        sResult = PositionTag
        nLst = New ArrayList
        DB.DBServer = DBPath
        Try
            If DB.ExecuteSQLQuery(sSQL, nLst) Then
                If nLst.Count > 0 Then
                    rFields = Split(nLst.Item(0), "|")
                    sResult = rFields(0)
                End If
            Else
                LOG.WriteErrLog(0, "frmReportViewer - GetPostDesc : Failed to retrieve info from Position table " & "<" & sSQL & ">")
            End If

            Return sResult

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - GetPostDesc : " & ex.Message)
            Return ""
        Finally
            DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Follows the same lookup pattern as GetPostDesc for the Department table: the tag is the
    ''' fallback, and an exception gives an empty string.
    ''' </summary>
    Private Function GetDeptDesc(ByVal DepartmentTag As String) As String
        Dim sSQL, rFields(), sResult As String
        Dim nLst As ArrayList
        Dim DB As New clsDB.clsDatabase

        'to retrieve department
        sSQL = "SELECT DeptDesc FROM Department WHERE DeptTag = '" & Replace(DepartmentTag, "'", "''") & "'"
        sResult = DepartmentTag
        nLst = New ArrayList
        DB.DBServer = DBPath
        Try
            If DB.ExecuteSQLQuery(sSQL, nLst) Then
                If nLst.Count > 0 Then
                    rFields = Split(nLst.Item(0), "|")
                    sResult = rFields(0)
                End If
            Else
                LOG.WriteErrLog(0, "frmReportViewer - GetDeptDesc : Failed to retrieve info from Department table " & "<" & sSQL & ">")
            End If
            Return sResult
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - GetDeptDesc : " & ex.Message)
            Return ""
        Finally
            DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Follows the same lookup pattern for the Accessibility table, reading its Description column
    ''' by AccTag.
    ''' </summary>
    Private Function GetAccDesc(ByVal AccTag As String) As String
        Dim sSQL, rFields(), sResult As String
        Dim nLst As ArrayList
        Dim DB As New clsDB.clsDatabase

        sSQL = "SELECT Description FROM Accessibility WHERE AccTag = '" & Replace(AccTag, "'", "''") & "'"
        sResult = AccTag
        nLst = New ArrayList
        DB.DBServer = DBPath
        Try
            If DB.ExecuteSQLQuery(sSQL, nLst) Then
                If nLst.Count > 0 Then
                    rFields = Split(nLst.Item(0), "|")
                    sResult = rFields(0)
                End If
            Else
                LOG.WriteErrLog(0, "frmReportViewer - GetAccDesc : Failed to retrieve info from Accessibility table " & "<" & sSQL & ">")
            End If
            Return sResult
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - GetAccDesc : " & ex.Message)
            Return ""
        Finally
            DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns an empty string for an empty tag without touching the database. Otherwise it behaves
    ''' like the other description lookups, against the Area table.
    ''' </summary>
    Private Function GetAreaDesc(ByVal AreaTag As String) As String
        Dim sSQL, rFields(), sResult As String
        Dim nLst As ArrayList
        Dim DB As clsDB.clsDatabase

        If AreaTag = "" Then
            Return ""
        End If


        sSQL = "SELECT AreaDesc FROM Area WHERE AreaTag = '" & Replace(AreaTag, "'", "''") & "'"
        nLst = New ArrayList
        sResult = AreaTag
        ' The connection object is created only after the empty-tag check, so the early return
        ' needs no Close.
        DB = New clsDB.clsDatabase
        DB.DBServer = DBPath
        Try
            If DB.ExecuteSQLQuery(sSQL, nLst) Then
                If nLst.Count > 0 Then
                    rFields = Split(nLst.Item(0), "|")
                    sResult = rFields(0)
                End If
            Else
                LOG.WriteErrLog(0, "frmReportViewer - GetAreaDesc : Failed to retrieve info from Area table " & "<" & sSQL & ">")
            End If
            Return sResult
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - GetAreaDesc : " & ex.Message)
            Return ""
        Finally
            DB.Close()
        End Try

    End Function

#End Region

    'to format the date
    Private Function GetFormattedDate(ByVal sDate As String) As String
        ' Turns YYYYMMDD text into "DD Mon YYYY" through GetMonth; for example, month digits 06
        ' put "June" in the middle.
        Dim sMonth As String

        ' CInt on non-numeric month digits throws, and nothing here catches it. Month 00 gives an
        ' empty name and so two spaces in the result.
        sMonth = GetMonth(CInt(Mid(sDate, 5, 2)))

        ' Month numbers above 12 return "Invalid Date" in place of a formatted date.
        If sMonth = "Invalid Date" Then
            Return "Invalid Date"
        End If

        Return Mid(sDate, 7, 2) & " " & sMonth & " " & Mid(sDate, 1, 4)
    End Function

End Class
