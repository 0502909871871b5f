' Builds two reports on the viewer form, anti-passback transactions and security status. Each
' shows a sort dialog first; if it returns OK and RptQuery is not empty, the code fills a typed
' table from the database, rewrites each row's columns in place into display text, binds the table
' to an embedded rdlc report and shows the form. A cancelled dialog closes the form with Cancel,
' and a failed query closes it with Abort. The remaining functions convert durations between
' minutes and hours-with-minutes text.
Option Strict Off
Option Explicit On

Imports frmReport.clsGlobalVarMod
Imports frmReport.clsGlobalVar
Imports frmReport.clsGlobalDataMod
Imports frmReport.clsOpCodesMod
Imports vb = Microsoft.VisualBasic
Imports Microsoft.Reporting.WinForms
Imports System.Net.Sockets

Partial Public Class frmReportViewer
    Inherits System.Windows.Forms.Form

    'Holds the connected database type

    'Anti-Passback Transactions Report
    Private Sub APBTrans()

        Dim rptTypeName As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim fSort As New frmRptSort
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        ' Index 0 is empty so a status code maps straight to its text: "3" gives "Card
        ' Anti-Passback Update Succesful". A code above 4 throws an index error, which the Catch
        ' below turns into an error message and Abort.
        Dim APBRules() As String = {"", "Valid IN", "Valid OUT", "Card Anti-Passback Update Succesful", _
                                   "Card Anti-Passback Update Time Out"}

        fSort.arrModule = arrModule
        fSort.QueryCtrlType_MFR = QueryCtrlType_MFR 'retrieve value from main form
        fSort.DBPath = DBPath
        ' The sort dialog uses 13 to pick the anti-passback report's sort options; the security
        ' report passes 14.
        fSort.SortWhichReport = 13
        fSort.ShowDialog(Me)
        fSort.Dispose()

        Try
            If fSort.DialogResult = Windows.Forms.DialogResult.OK Then
                If Not RptQuery = "" Then

                    ' On failure the form closes with Abort before anything is bound, and the
                    ' Finally below still closes the connection.
                    If Not db.ExecuteSQLTable(RptQuery, VelraVikDataSet.APBTransaction.DataSet) Then
                        MsgBox("Unable to query anti-passback transaction data from the database", _
                               MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MAIS - Report Viewer")
                        Me.DialogResult = Windows.Forms.DialogResult.Abort
                        Me.Close()
                        Exit Sub
                    End If

                    ' Copies the rows from the dataset's last table into the typed APBTransaction
                    ' table that APBTransactionBindingSource is later bound to.
                    VelraVikDataSet.APBTransaction.DataSet.Tables("APBTransaction").Merge(VelraVikDataSet.APBTransaction.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))

                    With VelraVikDataSet.APBTransaction.DataSet.Tables("APBTransaction")
                        If .Rows.Count > 0 Then
                            Dim i, j As Integer
                            Dim strAPBStatus As String
                            For i = 0 To .Rows.Count - 1
                                ' Stops one column short of the end, so the last column is left as
                                ' fetched.
                                For j = 0 To .Columns.Count - 2
                                    If j = 0 Then
                                        ' Column 0 is the date and column 1 the time. Only the
                                        ' first five characters of the delimited time are kept.
                                        .Rows(i)(j) = GetFormattedDate(Trim(.Rows(i)(j)))
                                    ElseIf j = 1 Then
                                        .Rows(i)(j) = Mid(SetTimeDelimiter(Trim(.Rows(i)(j))), 1, 5)
                                    ElseIf j = 4 Then 'display the status of APB transaction
                                        ' CInt turns the status text into the APBRules index: "02"
                                        ' gives "Valid OUT". Column 8 holds the skip flag that
                                        ' decides the suffix.
                                        strAPBStatus = String.Format("{0:00}", Trim(.Rows(i)(j)))
                                        'checks if the card is an apb skip card
                                        .Rows(i)(j) = APBRules(CInt(strAPBStatus)) & CheckSkipAPBStatus(Trim(.Rows(i)(2)), strAPBStatus, Trim(.Rows(i)(8)))
                                    Else
                                        .Rows(i)(j) = Trim(.Rows(i)(j))
                                    End If
                                Next
                                ' Lets the form repaint and handle input between rows while large
                                ' results are reformatted.
                                System.Windows.Forms.Application.DoEvents()
                            Next
                        End If
                    End With
                    ' This name must match the dataset name used inside RptAPBTransaction.rdlc, or
                    ' the report finds no data.
                    rptTypeName.Name = "VelraVikDataSet_APBTransaction"
                    rptTypeName.Value = APBTransactionBindingSource

                    'add the report source to report viewer
                    ReportViewer1.LocalReport.DataSources.Add(rptTypeName)
                    ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptAPBTransaction.rdlc"
                    APBTransactionBindingSource.DataSource = VelraVikDataSet.APBTransaction
                    Me.Text = "Report : APB Status"
                    ReportViewer1.RefreshReport()
                    Me.Show()
                End If
            Else
                ' Any result other than OK from the sort dialog, including closing it, ends here
                ' without querying.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
                Exit Sub
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - APBTrans : " & ex.Message)
            MsgBox("Unable to load the anti-passback transaction report", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.Close()
        Finally
            ' Runs on every path, including the Exit Sub calls inside the Try, so the connection
            ' is always closed.
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the suffix added to the anti-passback status text. Only codes "01" and "02" get a
    ''' suffix: ("01", "1") gives " - (Skip APB)" and ("02", "0") gives " - (No Skip APB)".
    ''' </summary>
    Private Function CheckSkipAPBStatus(ByVal CardNo As String, ByVal APBTransCode As String, ByVal CardSkipAPB As String) As String

        If APBTransCode = "01" Or APBTransCode = "02" Then
            If CardSkipAPB = "1" Then
                Return " - (Skip APB)"
            ElseIf CardSkipAPB = "0" Then
                Return " - (No Skip APB)"
            End If

        End If
        ' Any other code or flag value gets Nothing, which the & in APBTrans treats as an empty
        ' string, so the status text has no suffix.
        Return Nothing
    End Function

    'Security Status Report
    Private Sub SecurityStatusReport()

        Dim rptTypeName As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim fSort As New frmRptSort
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        fSort.arrModule = arrModule
        fSort.QueryCtrlType_MFR = QueryCtrlType_MFR 'retrieve value from main form
        fSort.DBPath = DBPath
        fSort.SortWhichReport = 14
        fSort.ShowDialog(Me)
        fSort.Dispose()

        Try
            If fSort.DialogResult = Windows.Forms.DialogResult.OK Then
                If Not RptQuery = "" Then

                    If Not db.ExecuteSQLTable(RptQuery, VelraVikDataSet.SecuritySta.DataSet) Then
                        MsgBox("Unable to query security status transaction data from the database", _
                               MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MAIS - Report Viewer")
                        Me.DialogResult = Windows.Forms.DialogResult.Abort
                        Me.Close()
                        Exit Sub
                    End If

                    ' Copies the dataset's last table into the typed SecuritySta table that
                    ' SecurityStatusBindingSource is bound to.
                    VelraVikDataSet.APBTransaction.DataSet.Tables("SecuritySta").Merge(VelraVikDataSet.SecuritySta.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))

                    With VelraVikDataSet.SecuritySta.DataSet.Tables("SecuritySta")
                        If .Rows.Count > 0 Then
                            Dim i, j As Integer
                            Dim strStatus As String
                            For i = 0 To .Rows.Count - 1
                                ' Unlike the anti-passback loop, this one covers every column,
                                ' including the last.
                                For j = 0 To .Columns.Count - 1
                                    If j = 0 Then
                                        .Rows(i)(j) = GetFormattedDate(Trim(.Rows(i)(j)))
                                    ElseIf j = 1 Then
                                        ' Column 1 is joined with the seconds in column 6
                                        ' (TransTSecond) before the delimiter is applied.
                                        .Rows(i)(j) = SetTimeDelimiter(Trim(.Rows(i)(j)) & Trim(.Rows(i)(6)))
                                    ElseIf j = 5 Then 'display the status of Security
                                        strStatus = Trim(.Rows(i)(j))
                                        ' Only "00" means ON; any other text, even an empty one,
                                        ' shows as OFF.
                                        If strStatus = "00" Then
                                            .Rows(i)(j) = "ON"
                                        Else
                                            .Rows(i)(j) = "OFF"
                                        End If
                                    Else
                                        .Rows(i)(j) = Trim(.Rows(i)(j))
                                    End If
                                Next
                                System.Windows.Forms.Application.DoEvents()
                            Next
                        End If
                    End With

                    rptTypeName.Name = "VelraVikDataSet_SecuritySta"
                    rptTypeName.Value = SecurityStatusBindingSource

                    'add the report source to report viewer
                    ReportViewer1.LocalReport.DataSources.Add(rptTypeName)
                    ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptSecurityStatus.rdlc"
                    SecurityStatusBindingSource.DataSource = VelraVikDataSet.SecuritySta
                    Me.Text = "Report : Security Status"
                    ReportViewer1.RefreshReport()
                    Me.Show()
                End If
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
                Exit Sub
            End If
        Catch ex As Exception
            ' Errors here are only logged. The user sees no message and the form's DialogResult is
            ' left as it was.
            LOG.WriteErrLog(0, "frmReportViewer - SecurityStatusReport() : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form from its toolbar.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads "hours.minutes" text as whole minutes: "2.15" gives 135. Text without a dot counts as
    ''' hours, so "3" gives "180".
    ''' </summary>
    Private Function ConvertHoursMinutesToMinutes(ByVal Duration As String) As String
        Dim tempDuration As String = Duration
        Try
            Dim splitDuration() As String = Split(Duration, ".")
            If splitDuration.Length > 1 Then
                Dim nHours As Integer = CInt(splitDuration(0).Trim)
                ' Padding makes a single digit count as tens of minutes, so "1.5" gives 60 + 50 =
                ' 110.
                Dim nMinutes As Integer = CInt(splitDuration(1).Trim.PadRight(2, "0"c))
                tempDuration = ((nHours * 60) + nMinutes).ToString
            Else
                ' Decimal hours without a dot part are scaled directly. Non-numeric input throws
                ' here and falls to the Catch.
                tempDuration = CStr(CDbl(Duration) * 60)
            End If
        Catch ex As Exception

        End Try

        ' If parsing failed, the input string comes back unchanged.
        Return tempDuration
    End Function

    Private Function ConvertMinutesToHoursMinutes(ByVal Duration As String) As String
        ' Starts as the input, so text that CInt cannot convert is returned as given.
        Dim tempDuration As String = Duration
        Try
            ' For example, 135 gives "2.15" and 65 gives "1.05"; values of 59 or less go after "0.",
            ' so 45 gives "0.45" and 5 gives "0.05".
            If CInt(Duration) > 59 Then
                ' Integer division and Mod split the total, so 135 gives 2 hours and 15 minutes.
                Dim hour As Integer = CInt(Duration) \ 60
                Dim minutes As Integer = CInt(Duration) Mod 60
                tempDuration = CStr(hour) & "." & minutes.ToString("00")
            Else
                tempDuration = "0." & CInt(Duration).ToString("00")
            End If
        Catch ex As Exception

        End Try
        Return tempDuration
    End Function

    ''' <summary>
    ''' Decimal hours rounded to two places, as whole hours, Separator and two-digit minutes: "7.5"
    ''' gives "7.30", and 0.995 rounds to 1.00 and gives "1.00". Input that is not a number throws.
    ''' </summary>
    Private Function DecimalHoursToHoursMinutes(ByVal Hours As String, ByVal Separator As String) As String
        Dim Rounded As Decimal = Math.Round(CDec(Hours), 2)
        ' Fix drops the fraction toward zero, and CInt rounds the leftover minutes: 2.33 gives
        ' 0.33 × 60 = 19.8, which rounds to 20, so "2.20".
        Return CInt(Fix(Rounded)) & Separator & Format(CInt((Rounded - Fix(Rounded)) * 60), "00")
    End Function

End Class
