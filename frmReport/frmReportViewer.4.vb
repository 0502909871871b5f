' Builds three attendance reports in a ReportViewer. Each method runs its query through
' clsDB.clsDatabase into a table of VelraVikDataSet, rewrites that table's cells in place as
' display text, then binds it with a header table to an embedded RDLC report and renders it. Every
' method follows the same steps: load and merge the query result, reformat row by row, fill the
' first CPTagResource row from CPersonnel, CStaff, CDepartment and CPosition, add two named
' ReportDataSources, set the report resource and call RefreshReport. A failed query shows a
' message box, other exceptions are written with LOG.WriteErrLog, and the database object is
' closed in Finally. The monthly method also keeps per-staff minute totals across rows, so it
' depends on rows arriving in blocks of DaysInMonth.
Imports Microsoft.Reporting.WinForms
Partial Public Class frmReportViewer
    Inherits System.Windows.Forms.Form

#Region " New Monthly Attendacne Report Summary "

    ''' <summary>
    ''' The inner loop reads columns by fixed position 0 to 16, so the result table needs at least
    ''' 17 columns, and column 16 is overwritten with a status word derived from the flag columns 8
    ''' to 14.
    ''' </summary>
    Public Sub NewDailyAttdSummReport(ByVal sQuery As String)
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Dim oReporDS As New ReportDataSource
        Dim oReportTagDS As New ReportDataSource

        Try
            ' On a false return the user is told and the method leaves; Exit Sub inside Try still
            ' runs Finally, so db is closed.
            If Not db.ExecuteSQLTable(sQuery, VelraVikDataSet.New_TimeAttd_Daily.DataSet) Then
                MsgBox("Unable to query daily attendance data from the database", vbExclamation, FrmTitle)
                Exit Sub
            End If
            ' Copies the rows of the dataset's last table into New_TimeAttd_Daily, the table that
            ' every later step reads and that the report binds to.
            VelraVikDataSet.New_TimeAttd_Daily.DataSet.Tables("New_TimeAttd_Daily").Merge(VelraVikDataSet.New_TimeAttd_Daily.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))

            With VelraVikDataSet.New_TimeAttd_Daily.DataSet.Tables("New_TimeAttd_Daily")
                If .Rows.Count > 0 Then
                    For RecordCount As Integer = 0 To .Rows.Count - 1
                        For Ctr As Integer = 0 To 16 Step 1
                            If Ctr = 3 Then
                                ' Column 3 is read as an eight-digit year-month-day string:
                                ' characters 7-8 become the day, 5-6 go through GetMonth and 1-4
                                ' give the year, so YYYYMMDD turns into "DD <GetMonth(MM)> YYYY".
                                .Rows(RecordCount).Item(Ctr) = Mid(.Rows(RecordCount).Item(Ctr), 7, 2) & " " & GetMonth(Mid(.Rows(RecordCount).Item(Ctr), 5, 2)) & " " & Mid(.Rows(RecordCount).Item(Ctr), 1, 4)
                            ElseIf Ctr = 5 Or Ctr = 6 Or Ctr = 7 Then
                                .Rows(RecordCount).Item(Ctr) = Trim(.Rows(RecordCount).Item(Ctr).ToString())
                                ' The text is compared with 0.0 as a number, so "0" or "0.00"
                                ' skips the conversion and stays as trimmed text. Otherwise whole
                                ' minutes become hours plus two-digit minutes joined by a dot: 125
                                ' gives 2 and 5, padded to "2.05". The dot is not a decimal point,
                                ' since 2.05 means two hours five minutes.
                                If .Rows(RecordCount).Item(Ctr).ToString <> 0.0 Then
                                    Dim lMinutes As Integer = CInt(.Rows(RecordCount).Item(Ctr))
                                    Dim Hours As String = lMinutes \ 60
                                    Dim Mins As String = lMinutes Mod 60
                                    If Mins.Length = 1 Then Mins = "0" & Mins
                                    .Rows(RecordCount).Item(Ctr) = Hours & "." & Mins
                                End If
                            ElseIf Ctr = 16 Then
                                ' Flags are tested in order from column 8 to 14 and the first
                                ' equal to 1 wins, so a row with both 10 and 11 set shows "Early
                                ' Out"; a row with none set gets an empty string.
                                If .Rows(RecordCount).Item(8) = 1 Then
                                    .Rows(RecordCount).Item(Ctr) = "Valid"
                                ElseIf .Rows(RecordCount).Item(9) = 1 Then
                                    .Rows(RecordCount).Item(Ctr) = "Absent"
                                ElseIf .Rows(RecordCount).Item(10) = 1 Then
                                    .Rows(RecordCount).Item(Ctr) = "Early Out"
                                ElseIf .Rows(RecordCount).Item(11) = 1 Then
                                    .Rows(RecordCount).Item(Ctr) = "Late In"
                                ElseIf .Rows(RecordCount).Item(12) = 1 Then
                                    .Rows(RecordCount).Item(Ctr) = "Late In & Early Out"
                                ElseIf .Rows(RecordCount).Item(13) = 1 Then
                                    .Rows(RecordCount).Item(Ctr) = "Incomplete"
                                ElseIf .Rows(RecordCount).Item(14) = 1 Then
                                    .Rows(RecordCount).Item(Ctr) = "Off Day"
                                Else
                                    .Rows(RecordCount).Item(Ctr) = ""
                                End If
                            Else
                                .Rows(RecordCount).Item(Ctr) = Trim(.Rows(RecordCount).Item(Ctr))
                            End If
                        Next
                        ' Lets the form process pending messages after each row so the window
                        ' stays responsive during a long table.
                        Application.DoEvents()
                    Next
                End If
            End With

            'Report Default Header '
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Add(New Object() {1})
            ' A row is added, then values are written to row 0 by index, which is the added row
            ' only when CPTagResource starts empty. Columns 0 to 3 hold the header captions for
            ' the report.
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Item(0).Item(0) = CPersonnel
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Item(0).Item(1) = CStaff
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Item(0).Item(2) = CDepartment
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Item(0).Item(3) = CPosition

            Dim oReportData As New BindingSource
            oReportData.DataMember = "New_TimeAttd_Daily"
            ' The binding source wraps the reformatted table, so the report shows the rewritten
            ' text rather than the raw query values.
            oReportData.DataSource = VelraVikDataSet.New_TimeAttd_Daily.DataSet.Tables("New_TimeAttd_Daily")

            ' CPTagBindingSource is a form member used by all three methods; each call points it
            ' at CPTagResource.
            Me.CPTagBindingSource.DataSource = VelraVikDataSet.CPTagResource

            ' Report Data - Dynamic Query
            oReporDS.Name = "VelraVikDataSet_New_TimeAttd_Daily"
            ' LocalReport matches a ReportDataSource to a report dataset by its name, so these
            ' names must equal the dataset names defined inside the RDLC file.
            oReporDS.Value = oReportData
            ReportViewer1.LocalReport.DataSources.Add(oReporDS)

            ' Report Header - Resource
            oReportTagDS.Name = "VelraVikDataSet_CPTagResource"
            oReportTagDS.Value = Me.CPTagBindingSource
            ReportViewer1.LocalReport.DataSources.Add(oReportTagDS)

            ' Selects the embedded RDLC by resource name; RefreshReport then renders it with the
            ' two sources added above.
            ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptNewDailyAttdSumm.rdlc"
            ReportViewer1.RefreshReport()

        Catch ex As Exception
            ' Exceptions from reformatting or binding are only logged with this method tag, not
            ' shown to the user.
            LOG.WriteErrLog(0, "frmReportViewer - NewDailyAttdReport : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

#End Region


#Region " New Monthly Daily Attendnace Work Report "

    ''' <summary>
    ''' sQuery carries two statements separated by "|": the first fills New_TimeAttd_DailyWork, the
    ''' second returns keyed minute pairs that are written into columns 10 and 11.
    ''' </summary>
    Public Sub NewDailyAttdReport(ByVal sQuery As String)
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Dim oReporDS As New ReportDataSource
        Dim oReportTagDS As New ReportDataSource

        Dim sAryQuery() As String
        ' Without a "|" there is no sAryQuery(1), so the second query's index raises inside Try
        ' and is logged after the table has already loaded.
        sAryQuery = Split(sQuery, "|")

        Dim ALTimeAttdDailyWork As New ArrayList

        Try
            If Not db.ExecuteSQLTable(sAryQuery(0), VelraVikDataSet.New_TimeAttd_DailyWork.DataSet) Then
                MsgBox("Unable to query daily attendance data from the database", vbExclamation, FrmTitle)
                Exit Sub
            End If
            ' Same merge as in the summary, into New_TimeAttd_DailyWork.
            VelraVikDataSet.New_TimeAttd_DailyWork.DataSet.Tables("New_TimeAttd_DailyWork").Merge(VelraVikDataSet.New_TimeAttd_DailyWork.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))

            ' Fills ALTimeAttdDailyWork; each entry is later split on "|" into a key matched
            ' against column 0 and two minute counts.
            db.ExecuteSQLQuery(sAryQuery(1), ALTimeAttdDailyWork)

            With VelraVikDataSet.New_TimeAttd_DailyWork.DataSet.Tables("New_TimeAttd_DailyWork")
                If .Rows.Count > 0 Then
                    For RecordCount As Integer = 0 To .Rows.Count - 1
                        ' This loop spans every column, but the Exit For after column 10 ends it,
                        ' so columns after 11 are neither trimmed nor changed.
                        For Ctr As Integer = 0 To .Columns.Count - 1
                            If Ctr = 3 Then
                                .Rows(RecordCount).Item(Ctr) = Mid(.Rows(RecordCount).Item(Ctr), 7, 2) & " " & GetMonth(Mid(.Rows(RecordCount).Item(Ctr), 5, 2)) & " " & Mid(.Rows(RecordCount).Item(Ctr), 1, 4)
                            ElseIf Ctr = 4 Or Ctr = 5 Then
                                If Trim(.Rows(RecordCount).Item(Ctr)) <> "" Then
                                    ' Time columns 4 and 5 go through SetTimeDelimiter only when
                                    ' they hold non-blank text; blanks are left as they are.
                                    .Rows(RecordCount).Item(Ctr) = SetTimeDelimiter(.Rows(RecordCount).Item(Ctr))
                                End If
                            ElseIf Ctr = 6 Or Ctr = 7 Then
                                .Rows(RecordCount).Item(Ctr) = Trim(.Rows(RecordCount).Item(Ctr).ToString())
                                ' Same conversion as in the summary: 75 minutes gives "1.15", and
                                ' a zero value stays as trimmed text.
                                If .Rows(RecordCount).Item(Ctr).ToString <> 0.0 Then
                                    Dim lMinutes As Integer = CInt(.Rows(RecordCount).Item(Ctr))
                                    Dim Hours As String = lMinutes \ 60
                                    Dim Mins As String = lMinutes Mod 60
                                    If Mins.Length = 1 Then Mins = "0" & Mins
                                    .Rows(RecordCount).Item(Ctr) = Hours & "." & Mins
                                End If
                            ElseIf Ctr = 10 Then
                                ' Linear search per row: the first entry whose key equals column 0
                                ' sets both columns 10 and 11, then Exit For ends the search. A
                                ' row with no match keeps its original values there. Example: an
                                ' entry "K|90|0" gives column 10 "1.30" and column 11 the number
                                ' 0.
                                For iCount = 0 To ALTimeAttdDailyWork.Count - 1
                                    Dim sSplit() As String = ALTimeAttdDailyWork(iCount).Split("|")
                                    If .Rows(RecordCount).Item(0) = sSplit(0) Then
                                        If sSplit(1) = 0 Then
                                            .Rows(RecordCount).Item(Ctr) = 0
                                        Else
                                            Dim lMinutes As Integer = CInt(sSplit(1))
                                            Dim Hours As String = lMinutes \ 60
                                            Dim Mins As String = lMinutes Mod 60
                                            If Mins.Length = 1 Then Mins = "0" & Mins
                                            .Rows(RecordCount).Item(Ctr) = Hours & "." & Mins
                                        End If

                                        If sSplit(2) = 0 Then
                                            .Rows(RecordCount).Item(Ctr + 1) = 0
                                        Else
                                            Dim lMinutes As Integer = CInt(sSplit(2))
                                            Dim Hours As String = lMinutes \ 60
                                            Dim Mins As String = lMinutes Mod 60
                                            If Mins.Length = 1 Then Mins = "0" & Mins
                                            .Rows(RecordCount).Item(Ctr + 1) = Hours & "." & Mins
                                        End If
                                        Exit For
                                    End If
                                Next
                                ' Leaves the column loop once column 10 is handled, which is why
                                ' column 11 is filled above through Ctr + 1 rather than by its own
                                ' branch.
                                Exit For
                            Else
                                .Rows(RecordCount).Item(Ctr) = Trim(.Rows(RecordCount).Item(Ctr))
                            End If
                        Next
                        Application.DoEvents()
                    Next
                End If
            End With

            'Report Default Header '
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Add(New Object() {1})
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Item(0).Item(0) = CPersonnel
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Item(0).Item(1) = CStaff
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Item(0).Item(2) = CDepartment
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Item(0).Item(3) = CPosition

            Dim oReportData As New BindingSource
            oReportData.DataMember = "New_TimeAttd_DailyWork"
            oReportData.DataSource = VelraVikDataSet.New_TimeAttd_DailyWork.DataSet.Tables("New_TimeAttd_DailyWork")

            Me.CPTagBindingSource.DataSource = VelraVikDataSet.CPTagResource

            ' Report Data - Dynamic Query
            oReporDS.Name = "VelraVikDataSet_New_TimeAttd_DailyWork"
            oReporDS.Value = oReportData
            ReportViewer1.LocalReport.DataSources.Add(oReporDS)

            ' Report Header - Resource
            oReportTagDS.Name = "VelraVikDataSet_CPTagResource"
            oReportTagDS.Value = Me.CPTagBindingSource
            ReportViewer1.LocalReport.DataSources.Add(oReportTagDS)

            ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptNewDailyAttdReport.rdlc"
            ReportViewer1.RefreshReport()

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - NewDailyWorkAttdReport : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

#End Region

#Region " New Monthly Attendacne Work Report "

    ''' <summary>
    ''' DaysInMonth is the block size that decides where per-staff totals are written, so it must be
    ''' positive; Mod by zero raises, and the Catch logs it.
    ''' </summary>
    Public Sub NewMonthlyAttdReport(ByVal sQuery As String, ByVal DaysInMonth As Integer)
        ' Declared without New but assigned before Try, so the close in Finally has an object to
        ' act on.
        Dim db As clsDB.clsDatabase
        Dim ALDay As ArrayList
        Dim ALHoliday As ArrayList

        Dim oReportDS As New ReportDataSource
        Dim oReportTagDS As New ReportDataSource
        ' Running sums of columns 5, 6 and 7 in minutes, kept as strings and converted with CInt
        ' on each add; they carry across rows until a block of DaysInMonth rows ends.
        Dim Ary_TTLMinutes(2) As String
        Ary_TTLMinutes(0) = "0"
        Ary_TTLMinutes(1) = "0"
        Ary_TTLMinutes(2) = "0"

        ALDay = New ArrayList()
        ALHoliday = New ArrayList()

        db = New clsDB.clsDatabase
        db.DBServer = DBPath
        Try
            If Not db.ExecuteSQLTable(sQuery, VelraVikDataSet.New_TimeAttd_Daily.DataSet) Then
                MsgBox("Unable to query daily attendance data from the database", vbExclamation, FrmTitle)
                Exit Sub
            End If
            VelraVikDataSet.New_TimeAttd_Daily.DataSet.Tables("New_TimeAttd_Daily").Merge(VelraVikDataSet.New_TimeAttd_Daily.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
            With VelraVikDataSet.New_TimeAttd_Daily.DataSet.Tables("New_TimeAttd_Daily")
                If .Rows.Count > 0 Then
                    ' Fills ALDay and ALHoliday as parallel lists: an index found in ALDay picks
                    ' the holiday text at the same index in ALHoliday. It runs only when there are
                    ' rows.
                    Call GetHoliday(ALHoliday, ALDay)
                    For RecordCount As Integer = 0 To .Rows.Count - 1
                        For Ctr As Integer = 0 To .Columns.Count - 1
                            If Ctr = 3 Then
                                ' Here column 3 becomes DD/MM/YYYY. Column 16 later relies on that
                                ' layout, and the column order guarantees it is already rewritten
                                ' within the same row.
                                .Rows(RecordCount).Item(Ctr) = Mid(.Rows(RecordCount).Item(Ctr), 7, 2) & "/" & Mid(.Rows(RecordCount).Item(Ctr), 5, 2) & "/" & Mid(.Rows(RecordCount).Item(Ctr), 1, 4)
                            ElseIf Ctr = 4 Then
                                Dim sDayname As String = Trim(.Rows(RecordCount).Item(Ctr))
                                ' Day numbers 1 to 7 map to Monday through Sunday; any other value
                                ' is left unchanged, not even trimmed.
                                If sDayname = "1" Then
                                    .Rows(RecordCount).Item(Ctr) = "Monday"
                                ElseIf sDayname = "2" Then
                                    .Rows(RecordCount).Item(Ctr) = "Tuesday"
                                ElseIf sDayname = "3" Then
                                    .Rows(RecordCount).Item(Ctr) = "Wednesday"
                                ElseIf sDayname = "4" Then
                                    .Rows(RecordCount).Item(Ctr) = "Thursday"
                                ElseIf sDayname = "5" Then
                                    .Rows(RecordCount).Item(Ctr) = "Friday"
                                ElseIf sDayname = "6" Then
                                    .Rows(RecordCount).Item(Ctr) = "Saturday"
                                ElseIf sDayname = "7" Then
                                    .Rows(RecordCount).Item(Ctr) = "Sunday"
                                End If
                            ElseIf Ctr = 5 Or Ctr = 6 Or Ctr = 7 Then
                                .Rows(RecordCount).Item(Ctr) = Trim(.Rows(RecordCount).Item(Ctr).ToString())
                                If Ctr = 5 Then
                                    ' Sums are taken from the raw minute value before the
                                    ' formatting below replaces it, so these two steps must stay
                                    ' in this order; 480 and 450 add up to 930.
                                    Ary_TTLMinutes(0) = CInt(Ary_TTLMinutes(0)) + CInt(.Rows(RecordCount).Item(Ctr))
                                ElseIf Ctr = 6 Then
                                    Ary_TTLMinutes(1) = CInt(Ary_TTLMinutes(1)) + CInt(.Rows(RecordCount).Item(Ctr))
                                ElseIf Ctr = 7 Then
                                    Ary_TTLMinutes(2) = CInt(Ary_TTLMinutes(2)) + CInt(.Rows(RecordCount).Item(Ctr))
                                End If
                                ' Example: 95 minutes gives 1 and 35, so "1.35". Unlike the other
                                ' two methods, a zero value is written as "0.0".
                                If .Rows(RecordCount).Item(Ctr).ToString <> 0.0 Then
                                    Dim lMinutes As Integer = CInt(Trim(.Rows(RecordCount).Item(Ctr)))
                                    Dim Hours As String = lMinutes \ 60
                                    Dim Mins As String = lMinutes Mod 60
                                    If Mins.Length = 1 Then Mins = "0" & Mins
                                    .Rows(RecordCount).Item(Ctr) = Hours & "." & Mins
                                Else
                                    .Rows(RecordCount).Item(Ctr) = "0.0"
                                End If
                            ElseIf Ctr = 16 Then
                                If .Rows(RecordCount).Item(8) = 1 Then
                                    .Rows(RecordCount).Item(Ctr) = "Valid"
                                ElseIf .Rows(RecordCount).Item(9) = 1 Then
                                    .Rows(RecordCount).Item(Ctr) = "Absent"
                                ElseIf .Rows(RecordCount).Item(10) = 1 Then
                                    .Rows(RecordCount).Item(Ctr) = "Early Out"
                                ElseIf .Rows(RecordCount).Item(11) = 1 Then
                                    .Rows(RecordCount).Item(Ctr) = "Late In"
                                ElseIf .Rows(RecordCount).Item(12) = 1 Then
                                    .Rows(RecordCount).Item(Ctr) = "Late In & Early Out"
                                ElseIf .Rows(RecordCount).Item(13) = 1 Then
                                    .Rows(RecordCount).Item(Ctr) = "Incomplete"
                                ElseIf .Rows(RecordCount).Item(14) = 1 Then
                                    ' Builds an MMDD key from the DD/MM/YYYY text, with characters
                                    ' 4-5 as the month and 1-2 as the day. A match shows that
                                    ' holiday's text; otherwise the row is an ordinary off day.
                                    Dim DayIndex As Integer = ALDay.IndexOf(Mid(.Rows(RecordCount).Item(3), 4, 2) & Mid(.Rows(RecordCount).Item(3), 1, 2))
                                    If DayIndex >= 0 Then
                                        .Rows(RecordCount).Item(Ctr) = ALHoliday(DayIndex)
                                    Else
                                        .Rows(RecordCount).Item(Ctr) = "Off Day"
                                    End If
                                Else
                                    .Rows(RecordCount).Item(Ctr) = ""
                                End If
                            ElseIf Ctr = 17 Or Ctr = 18 Or Ctr = 19 Then
                                ' Columns 17 to 19 are blanked on every row.
                                .Rows(RecordCount).Item(Ctr) = ""
                            Else
                                .Rows(RecordCount).Item(Ctr) = Trim(.Rows(RecordCount).Item(Ctr))
                            End If
                            ' This runs once the row's last column is done, so nothing later in
                            ' the loop overwrites the totals. It fires on every row whose 1-based
                            ' position is a multiple of the days in the month (one row per staff
                            ' per day): for a 30-day month, rows 30, 60 and 90.
                            If Ctr = .Columns.Count - 1 And (RecordCount + 1) Mod DaysInMonth = 0 Then
                                ' Totals use a colon, not the dot of the daily cells: 2430 minutes
                                ' becomes 40 and 30, giving "40:30", and a zero total becomes
                                ' "0:00". Rows left after the last full block never receive their
                                ' sums.
                                For PtrTTLMinutes = 0 To 2 Step 1
                                    If CInt(Ary_TTLMinutes(PtrTTLMinutes)) = 0 Then
                                        Ary_TTLMinutes(PtrTTLMinutes) = "0:00"
                                    Else
                                        Dim lMinutes As Integer = CInt(Ary_TTLMinutes(PtrTTLMinutes))
                                        Dim Hours As String = lMinutes \ 60
                                        Dim Mins As String = lMinutes Mod 60
                                        If Mins.Length = 1 Then Mins = "0" & Mins
                                        Ary_TTLMinutes(PtrTTLMinutes) = Hours & ":" & Mins
                                    End If
                                Next
                                .Rows(RecordCount).Item("TWorkHours") = Ary_TTLMinutes(0)
                                .Rows(RecordCount).Item("TWorkOT") = Ary_TTLMinutes(1)
                                .Rows(RecordCount).Item("TWorkShort") = Ary_TTLMinutes(2)
                                ' Reset so the next block of rows starts counting from zero.
                                Ary_TTLMinutes(0) = "0"
                                Ary_TTLMinutes(1) = "0"
                                Ary_TTLMinutes(2) = "0"
                            End If
                        Next
                        Application.DoEvents()
                    Next
                End If
            End With

            'Report Default Header '
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Add(New Object() {1})
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Item(0).Item(0) = CPersonnel
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Item(0).Item(1) = CStaff
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Item(0).Item(2) = CDepartment
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Item(0).Item(3) = CPosition

            Dim oReportData As New BindingSource
            oReportData.DataMember = "New_TimeAttd_Daily"
            oReportData.DataSource = VelraVikDataSet.New_TimeAttd_Daily.DataSet.Tables("New_TimeAttd_Daily")

            Me.CPTagBindingSource.DataSource = VelraVikDataSet.CPTagResource

            ' Report Data - Dynamic Query
            oReportDS.Name = "VelraVikDataSet_New_TimeAttd_Daily"
            oReportDS.Value = oReportData
            ReportViewer1.LocalReport.DataSources.Add(oReportDS)

            ' Report Header - Resource
            oReportTagDS.Name = "VelraVikDataSet_CPTagResource"
            oReportTagDS.Value = Me.CPTagBindingSource
            ReportViewer1.LocalReport.DataSources.Add(oReportTagDS)

            ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptNewMonthlyAttdReport.rdlc"
            ReportViewer1.RefreshReport()

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - NewMonthlyAttdReport : " & ex.Message)
        Finally
            db.Close()
            ' Both lists are emptied after each run, so GetHoliday has to refill them on the next
            ' call.
            ALHoliday.Clear()
            ALDay.Clear()
        End Try
    End Sub

#End Region

End Class
