' Builds four reports on this viewer form. Each method runs a SQL query through clsDatabase into
' the form's typed dataset, merges the newest result table into a named table, and rewrites that
' table's cells in place column by column. It then hands the table to ReportViewer1 through a
' BindingSource wrapped in a ReportDataSource, whose Name must match a dataset name inside the
' embedded RDLC. AuditTrail gets its query from a criteria dialog and shows the form itself; the
' other three take the query as a parameter and add a second data source, a CPTagResource row
' filled from form-level values. MonthlyReport also accumulates per-group totals into columns 17
' to 19, and every method closes its clsDatabase in Finally and logs exceptions instead of
' rethrowing them.
Imports Microsoft.Reporting.WinForms
Imports clsLogs.clsLogs
Imports clsDB

Partial Public Class frmReportViewer
    Inherits System.Windows.Forms.Form

    '// Variables for logging

    '// Declare report query here to be accessible for all subs

    '// Form Title

    '// Module Array List

    '// Code to translate code to words

    Public Sub AuditTrail()

        ' AuditTrail lets the user pick criteria in frmRptSort, then fills, formats and displays
        ' the AuditTrail2 table with rptAuditTrail2.rdlc when the dialog returns OK and RptQuery
        ' is not empty; a dialog result other than OK closes this form with DialogResult Cancel.
        Dim rptDS As New ReportDataSource
        Dim Sorting As New frmRptSort
        Dim DB As New clsDatabase
        DB.DBServer = DBPath
        ' The dialog receives this form's module list and database path before it is shown
        ' modally.
        Sorting.arrModule = arrModule
        Sorting.DBPath = DBPath
        Sorting.SortWhichReport = 10
        '// Display criterias for selection
        Sorting.ShowDialog(Me)
        Sorting.Dispose()

        Try
            If Sorting.DialogResult = Windows.Forms.DialogResult.OK Then
                ' An empty RptQuery skips loading entirely, so in that case the form is neither
                ' shown nor closed.
                If RptQuery <> "" Then

                    '//Call class to execute query statement that will return data table
                    If Not DB.ExecuteSQLTable(RptQuery, Me.VelraVikDataSet.AuditTrail2.DataSet) Then
                        ' A failed query closes the form with DialogResult Abort, which keeps a
                        ' database error distinct from the Cancel result set when the dialog is
                        ' not accepted.
                        MsgBox("Unable to query audit trail data from the database", vbExclamation, FrmTitle)
                        LOG.WriteErrLog(0, "frmReportViewer - AuditTrail : Failed to retrieve info from AuditTrail table <" & RptQuery & ">")
                        Me.DialogResult = Windows.Forms.DialogResult.Abort
                        Me.Close()
                        Exit Sub
                    End If
                    ' AuditTrail.DataSet and AuditTrail2.DataSet both return the containing
                    ' VelraVikDataSet, so the merge source is whichever table is last in that
                    ' dataset's Tables collection, and the target is its AuditTrail2 table.
                    Me.VelraVikDataSet.AuditTrail.DataSet.Tables("AuditTrail2").Merge(Me.VelraVikDataSet.AuditTrail2.DataSet.Tables(Me.VelraVikDataSet.Tables.Count - 1))

                    '//Loop through the data in the data table
                    With Me.VelraVikDataSet.AuditTrail2.DataSet.Tables("AuditTrail2")
                        If .Rows.Count > 0 Then
                            ' Only column 0 (through GetFormattedDate) and column 1 (through
                            ' SetTimeDelimiter) are rewritten; other columns keep their values,
                            ' unlike the trimming done in the other reports.
                            For ctr As Integer = 0 To .Rows.Count - 1
                                For ctr1 As Integer = 0 To .Columns.Count - 1
                                    If ctr1 = 0 Then
                                        .Rows(ctr).Item(ctr1) = GetFormattedDate(Trim(.Rows(ctr).Item(ctr1)))
                                    ElseIf ctr1 = 1 Then
                                        ' Only the first five characters of the delimited time are
                                        ' kept, so a value rendered as "hh:mm:ss" would be cut to
                                        ' "hh:mm".
                                        .Rows(ctr).Item(ctr1) = Mid(SetTimeDelimiter(Trim(.Rows(ctr).Item(ctr1))), 1, 5)
                                    End If
                                Next
                                ' DoEvents after each row lets the window keep processing messages
                                ' while a large result set is reformatted.
                                Application.DoEvents()
                            Next
                        End If
                    End With

                    ' The data source holds a reference to the binding source, so assigning the
                    ' binding source's DataSource afterwards still reaches the report before
                    ' RefreshReport runs.
                    rptDS.Name = "DataSet1" 'This refers to the dataset name in the RDLC file        
                    rptDS.Value = AuditTrailBindingSource
                    ReportViewer1.LocalReport.DataSources.Add(rptDS)
                    ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.rptAuditTrail2.rdlc"

                    '// Assign your dataset to the report viewer
                    AuditTrailBindingSource.DataSource = Me.VelraVikDataSet.AuditTrail2

                    Me.Text = "Report : Audit Trail"
                    ReportViewer1.RefreshReport()
                    ' Show comes after RefreshReport, so the form appears with the report already
                    ' requested.
                    Me.Show()
                End If
            Else
                ' Closing here does not end the method; execution continues into the trimming
                ' block below and then the Finally clause.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If

            '//Uppdate audit by content
            With Me.VelraVikDataSet.AuditTrail.DataSet.Tables("AuditTrail")
                ' This trimming runs after either branch of the dialog check and works on the
                ' AuditTrail table, not the AuditTrail2 table bound to the report.
                If .Rows.Count > 0 Then
                    For ctr As Integer = 0 To .Rows.Count - 1
                        For ctr1 As Integer = 0 To .Columns.Count - 1
                            .Rows(ctr).Item(ctr1) = Trim(.Rows(ctr).Item(ctr1))
                        Next
                        Application.DoEvents()
                    Next
                End If
            End With

        Catch ex As Exception
            ' Exceptions are only logged, so the form stays in whatever state it had reached.
            LOG.WriteErrLog(0, "frmReportViewer - AuditTrail : " & ex.Message)
        Finally
            ' Close runs on every exit path, including the Exit Sub after a failed query, because
            ' leaving a Try block still passes through Finally.
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' TimeSheetReport fills TransRecord from sQuery, reformats it and binds it, together with a
    ''' one-row CPTagResource table, to RptTimeSheet.rdlc; unlike AuditTrail it neither shows nor
    ''' closes the form.
    ''' </summary>
    Public Sub TimeSheetReport(ByVal sQuery As String)
        Dim rptDS As New ReportDataSource
        Dim rptDS1 As New ReportDataSource
        Dim DB As New clsDatabase
        DB.DBServer = DBPath

        Try
            '//Call class to execute query statement that will return data table`
            If Not DB.ExecuteSQLTable(sQuery, Me.VelraVikDataSet.TransRecord.DataSet) Then
                MsgBox("Unable to query time sheet data from the database", vbExclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmReportViewer - TimeSheetReport : Failed to retrieve info from TransRecord table <" & sQuery & ">")
                Exit Sub
            End If
            ' Same merge pattern as the other reports: the last table in VelraVikDataSet is merged
            ' into the named TransRecord table.
            Me.VelraVikDataSet.TransRecord.DataSet.Tables("TransRecord").Merge(Me.VelraVikDataSet.TransRecord.DataSet.Tables(Me.VelraVikDataSet.Tables.Count - 1))

            '//Loop through the data in the data table 
            With Me.VelraVikDataSet.TransRecord.DataSet.Tables("TransRecord")
                If .Rows.Count > 0 Then
                    For ctr As Integer = 0 To .Rows.Count - 1
                        For ctr1 As Integer = 0 To .Columns.Count - 1
                            If ctr1 = 3 Then
                                ' Column 3 is read as an eight-character YYYYMMDD string and
                                ' rebuilt as DD/MM/YYYY, so "12345678" becomes "78/56/1234"; a
                                ' shorter string gives empty pieces from Mid rather than an error.
                                .Rows(ctr).Item(ctr1) = Mid(.Rows(ctr).Item(ctr1), 7, 2) & "/" & Mid(.Rows(ctr).Item(ctr1), 5, 2) & "/" & Mid(.Rows(ctr).Item(ctr1), 1, 4)
                            ElseIf ctr1 = 6 Then
                                ' Column 6 is replaced by TransCode applied to its trimmed value;
                                ' every other column is only trimmed.
                                .Rows(ctr).Item(ctr1) = TransCode(Trim(.Rows(ctr).Item(ctr1)))
                            Else
                                .Rows(ctr).Item(ctr1) = Trim(.Rows(ctr).Item(ctr1))
                            End If
                        Next
                        Application.DoEvents()
                    Next
                End If
            End With

            ' The new row starts with 1 in its first column, which is overwritten next; the four
            ' assignments target Rows(0), so they reach the added row only when the table was
            ' empty beforehand.
            Me.VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Add(New Object() {1})
            Me.VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(0) = CPersonnel
            Me.VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(1) = CStaff
            Me.VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(2) = CDepartment
            Me.VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(3) = CPosition

            '// Assign your dataset to the report viewer
            TransRecordBindingSource.DataMember = "TransRecord"
            ' The BindingSource points directly at the merged TransRecord table, and the
            ' DataMember set just before names that same table.
            TransRecordBindingSource.DataSource = Me.VelraVikDataSet.TransRecord.DataSet.Tables("TransRecord")

            ' Both data source names must match dataset names declared in RptTimeSheet.rdlc, or
            ' the report cannot resolve its fields.
            rptDS.Name = "VelraVikDataSet_TransRecord" 'This refers to the dataset name in the RDLC file
            rptDS.Value = TransRecordBindingSource
            CPTagBindingSource.DataSource = Me.VelraVikDataSet.CPTagResource
            ReportViewer1.LocalReport.DataSources.Add(rptDS)

            rptDS1.Name = "VelraVikDataSet_CPTagResource" 'This refers to the dataset name in the RDLC file
            rptDS1.Value = CPTagBindingSource
            ReportViewer1.LocalReport.DataSources.Add(rptDS1)

            ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptTimeSheet.rdlc"
            ' RefreshReport comes last so the report is processed with both data sources and the
            ' report resource already set.
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - TimeSheetReport : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' DailyReport follows the TimeSheetReport sequence on TimeAttd_Daily with its own column rules
    ''' and binds the result to RptDaily.rdlc.
    ''' </summary>
    Public Sub DailyReport(ByVal sQuery As String)
        '//Declar database class
        Dim DB As New clsDatabase
        DB.DBServer = DBPath

        Dim rptDS As New ReportDataSource
        Dim rptDS1 As New ReportDataSource

        Try
            '//Call class to execute query statement that will return data table`
            If Not DB.ExecuteSQLTable(sQuery, Me.VelraVikDataSet.TimeAttd_Daily.DataSet) Then
                MsgBox("Unable to query daily attendance data from the database", vbExclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmReportViewer - DailyReport : Failed to retrieve info from TimeAttd_Daily table <" & sQuery & ">")
                Exit Sub
            End If
            Me.VelraVikDataSet.TimeAttd_Daily.DataSet.Tables("TimeAttd_Daily").Merge(Me.VelraVikDataSet.TimeAttd_Daily.DataSet.Tables(Me.VelraVikDataSet.Tables.Count - 1))

            '//Loop through the data in the data table            
            With Me.VelraVikDataSet.TimeAttd_Daily.DataSet.Tables("TimeAttd_Daily")
                If .Rows.Count > 0 Then
                    For ctr As Integer = 0 To .Rows.Count - 1
                        For ctr1 As Integer = 0 To .Columns.Count - 1
                            ' Column 3 gets the same YYYYMMDD to DD/MM/YYYY rebuild as in
                            ' TimeSheetReport, and columns 5 and 6 go through SetTimeDelimiter.
                            If ctr1 = 3 Then
                                .Rows(ctr).Item(ctr1) = Mid(.Rows(ctr).Item(ctr1), 7, 2) & "/" & Mid(.Rows(ctr).Item(ctr1), 5, 2) & "/" & Mid(.Rows(ctr).Item(ctr1), 1, 4)
                            ElseIf ctr1 = 5 Or ctr1 = 6 Then
                                .Rows(ctr).Item(ctr1) = SetTimeDelimiter(.Rows(ctr).Item(ctr1).ToString.Trim)
                            ElseIf ctr1 = 7 Or ctr1 = 8 Or ctr1 = 9 Then
                                .Rows(ctr).Item(ctr1) = Trim(.Rows(ctr).Item(ctr1).ToString)
                                ' CDbl throws InvalidCastException on blank or non-numeric text,
                                ' which lands in the Catch below and stops the report; a zero
                                ' value stays as the trimmed text without conversion.
                                If CDbl(.Rows(ctr).Item(ctr1).ToString) <> 0 Then
                                    .Rows(ctr).Item(ctr1) = DecimalHoursToHoursMinutes(.Rows(ctr).Item(ctr1).ToString, ".")
                                End If
                            Else
                                .Rows(ctr).Item(ctr1) = Trim(.Rows(ctr).Item(ctr1).ToString)
                            End If
                        Next
                        Application.DoEvents()
                    Next
                End If
            End With

            ' Same one-row CPTagResource fill as in TimeSheetReport, taken from the form-level
            ' CPersonnel, CStaff, CDepartment and CPosition values.
            Me.VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Add(New Object() {1})
            Me.VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(0) = CPersonnel
            Me.VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(1) = CStaff
            Me.VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(2) = CDepartment
            Me.VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(3) = CPosition

            '// Assign your dataset to the report viewer
            TimeAttd_DailyBindingSource.DataMember = "TimeAttd_Daily"
            TimeAttd_DailyBindingSource.DataSource = Me.VelraVikDataSet.TimeAttd_Daily.DataSet.Tables("TimeAttd_Daily")

            rptDS.Name = "VelraVikDataSet_TimeAttd_Daily" 'This refers to the dataset name in the RDLC file        
            rptDS.Value = TimeAttd_DailyBindingSource
            CPTagBindingSource.DataSource = Me.VelraVikDataSet.CPTagResource
            ReportViewer1.LocalReport.DataSources.Add(rptDS)

            rptDS1.Name = "VelraVikDataSet_CPTagResource" 'This refers to the dataset name in the RDLC file
            rptDS1.Value = CPTagBindingSource
            ReportViewer1.LocalReport.DataSources.Add(rptDS1)

            ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptDaily.rdlc"
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - DailyReport : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' MonthlyReport formats TimeAttd_Daily like DailyReport and keeps three running totals in
    ''' TotalMonth, one each for columns 7, 8 and 9. The totals reset whenever column 1 changes
    ''' between consecutive rows, so rows must arrive grouped by column 1 for each total to cover
    ''' one group.
    ''' </summary>
    Public Sub MonthlyReport(ByVal sQuery As String, ByVal DaysInMonth As Integer)
        Dim rptDS As New ReportDataSource
        Dim rptDS1 As New ReportDataSource

        ' The totals are held as strings and go through CDec on every addition; they start as
        ' "0.0" and are reset to "0".
        Dim TotalMonth() As String = {"0.0", "0.0", "0.0"}
        '//Declar database class
        Dim DB As New clsDatabase
        DB.DBServer = DBPath

        Try
            '//Call class to execute query statement that will return data table`
            If Not DB.ExecuteSQLTable(sQuery, Me.VelraVikDataSet.TimeAttd_Daily.DataSet) Then
                MsgBox("Unable to query monthly attendance data from the database", vbExclamation, FrmTitle)
                Exit Sub
            End If
            Me.VelraVikDataSet.TimeAttd_Daily.DataSet.Tables("TimeAttd_Daily").Merge(Me.VelraVikDataSet.TimeAttd_Daily.DataSet.Tables(Me.VelraVikDataSet.Tables.Count - 1))

            '//Loop through the data in the data table            
            With Me.VelraVikDataSet.TimeAttd_Daily.DataSet.Tables("TimeAttd_Daily")
                If .Rows.Count > 0 Then
                    For ctr As Integer = 0 To .Rows.Count - 1
                        For ctr1 As Integer = 0 To .Columns.Count - 1
                            ' With column 1 values A, A, B: at row 2, column 1 differs from row 1,
                            ' so row 1's columns 17 to 19 receive the converted totals of both A
                            ' rows, the totals reset, and row 2 starts the B group; the last group
                            ' is closed after the loop.
                            If ctr > 0 Then
                                If ctr1 = 1 Then
                                    ' The group check runs at column 1, before columns 7 to 9 of
                                    ' the current row are added, so those values count toward the
                                    ' new group.
                                    If .Rows(ctr - 1).Item(ctr1) <> .Rows(ctr).Item(ctr1) Then
                                        .Rows(ctr - 1).Item(17) = ConvertMinutesToHoursMinutes(TotalMonth(0))
                                        .Rows(ctr - 1).Item(18) = ConvertMinutesToHoursMinutes(TotalMonth(1))
                                        .Rows(ctr - 1).Item(19) = ConvertMinutesToHoursMinutes(TotalMonth(2))
                                        TotalMonth(0) = "0"
                                        TotalMonth(1) = "0"
                                        TotalMonth(2) = "0"
                                    End If
                                End If
                            End If
                            If ctr1 = 3 Then
                                .Rows(ctr).Item(ctr1) = Mid(.Rows(ctr).Item(ctr1), 7, 2) & "/" & Mid(.Rows(ctr).Item(ctr1), 5, 2) & "/" & Mid(.Rows(ctr).Item(ctr1), 1, 4)
                            ElseIf ctr1 = 5 Or ctr1 = 6 Then
                                .Rows(ctr).Item(ctr1) = SetTimeDelimiter(.Rows(ctr).Item(ctr1).ToString.Trim)
                            ElseIf ctr1 = 7 Or ctr1 = 8 Or ctr1 = 9 Then
                                .Rows(ctr).Item(ctr1) = Trim(.Rows(ctr).Item(ctr1).ToString)
                                ' Conversion also requires CheckDecimal to pass, but And evaluates
                                ' both operands, so CDbl still runs, and throws on non-numeric
                                ' text, whatever CheckDecimal returns.
                                If CDbl(.Rows(ctr).Item(ctr1).ToString) <> 0 And CheckDecimal(.Rows(ctr).Item(ctr1).ToString) Then
                                    .Rows(ctr).Item(ctr1) = DecimalHoursToHoursMinutes(.Rows(ctr).Item(ctr1).ToString, ".")
                                End If
                                If ctr1 = 7 Then
                                    ' Columns 7 to 9 have already been converted to hours.minutes
                                    ' above, so the sum is taken in minutes. Columns 17 to 19 of
                                    ' each row therefore hold a running total in minutes. Only the
                                    ' last row of each person gets the converted value.
                                    TotalMonth(0) = CDec(TotalMonth(0)) + CDec(ConvertHoursMinutesToMinutes(.Rows(ctr).Item(ctr1).ToString))
                                ElseIf ctr1 = 8 Then
                                    TotalMonth(1) = CDec(TotalMonth(1)) + CDec(ConvertHoursMinutesToMinutes(.Rows(ctr).Item(ctr1).ToString))
                                ElseIf ctr1 = 9 Then
                                    TotalMonth(2) = CDec(TotalMonth(2)) + CDec(ConvertHoursMinutesToMinutes(.Rows(ctr).Item(ctr1).ToString))
                                End If
                            ElseIf ctr1 = 17 Then
                                ' Columns 17 to 19 are visited after columns 7 to 9 in the inner
                                ' loop, so each row's stored total already includes its own
                                ' values.
                                .Rows(ctr).Item(ctr1) = TotalMonth(0)
                            ElseIf ctr1 = 18 Then
                                .Rows(ctr).Item(ctr1) = TotalMonth(1)
                            ElseIf ctr1 = 19 Then
                                .Rows(ctr).Item(ctr1) = TotalMonth(2)
                            Else
                                .Rows(ctr).Item(ctr1) = Trim(.Rows(ctr).Item(ctr1))
                            End If
                        Next
                        Application.DoEvents()
                    Next
                    ' No later row follows the final group to trigger the change check, so its
                    ' totals are converted here; this only runs when the table has at least one
                    ' row.
                    .Rows(.Rows.Count - 1).Item(17) = ConvertMinutesToHoursMinutes(TotalMonth(0))
                    .Rows(.Rows.Count - 1).Item(18) = ConvertMinutesToHoursMinutes(TotalMonth(1))
                    .Rows(.Rows.Count - 1).Item(19) = ConvertMinutesToHoursMinutes(TotalMonth(2))
                End If
            End With

            Me.VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Add(New Object() {1})
            Me.VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(0) = CPersonnel
            Me.VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(1) = CStaff
            Me.VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(2) = CDepartment
            Me.VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(3) = CPosition

            '// Assign your dataset to the report viewer
            TimeAttd_DailyBindingSource.DataMember = "TimeAttd_Daily"
            ' TimeAttd_Month.DataSet is the same containing dataset, so this resolves to the
            ' TimeAttd_Daily table filled above, not to a separate monthly table.
            TimeAttd_DailyBindingSource.DataSource = Me.VelraVikDataSet.TimeAttd_Month.DataSet.Tables("TimeAttd_Daily")
            CPTagBindingSource.DataSource = Me.VelraVikDataSet.CPTagResource

            rptDS.Name = "VelraVikDataSet_TimeAttd_Daily" 'This refers to the dataset name in the RDLC file        
            rptDS.Value = TimeAttd_DailyBindingSource
            ReportViewer1.LocalReport.DataSources.Add(rptDS)

            rptDS1.Name = "VelraVikDataSet_CPTagResource" 'This refers to the dataset name in the RDLC file        
            rptDS1.Value = CPTagBindingSource
            ReportViewer1.LocalReport.DataSources.Add(rptDS1)

            ' RptMthly.rdlc is given the same two data source names that the daily report uses.
            ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptMthly.rdlc"
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - MonthlyReport : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

End Class
