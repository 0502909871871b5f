' Loads visitor records into a typed dataset, rewrites each cell as display text, and shows the
' result in a local report viewer. The form's Shown event picks the report from WhichReport, and
' value 0 runs VisitorRecordsReport, which reads DBPath and RptQuery, so both must be set before
' the form is shown. Date and time columns are rebuilt from fixed-position digit strings by
' GetFormattedDate, GetMonth and SetTimeDelimiter. Failures are logged and shown to the user, and
' the database is closed in the Finally block.
Imports Microsoft.Reporting.WinForms

Public Class frmRptViewer_VS
    Dim LOG As New clsLogs.clsLogs

    Public RptQuery As String = Nothing
    Public DBPath As String

    Public WhichReport As Integer
    Dim arslt_CP As New ArrayList

    Private FrmTitle As String = "MAIS 2 Client"

    Public Sub VisitorRecordsReport()

        Dim rptSource As New ReportDataSource
        Dim DB As New clsDB.clsDatabase

        DB.DBServer = DBPath

        Try

            DB.ExecuteSQLTable(RptQuery, VelraVikDataSet.VisitorRecords.DataSet)

            ' Copies the rows of whichever table is last in the dataset into VisitorRecords, so
            ' the query result has to end up as that last table.
            VelraVikDataSet.VisitorRecords.DataSet.Tables("VisitorRecords").Merge(VelraVikDataSet.VisitorRecords.DataSet.Tables((VelraVikDataSet.Tables.Count - 1)))
            With VelraVikDataSet.VisitorRecords.DataSet.Tables("VisitorRecords")
                For Ctr1 = 0 To .Rows.Count - 1
                    For Ctr = 0 To .Columns.Count - 1
                        ' DBNull is checked first because converting DBNull to String for Trim
                        ' would throw. Columns are chosen by position, so the query's column order
                        ' must match the indexes below.
                        If .Rows(Ctr1).Item(Ctr) Is System.DBNull.Value Then
                            .Rows(Ctr1).Item(Ctr) = Nothing
                        ElseIf Ctr = 0 Or Ctr = 6 Or Ctr = 7 Then     'formatting date for date and card expiry
                            ' The text is read as year in characters 1-4, month in 5-6 and day in
                            ' 7-8, so YYYY03DD becomes "DD Mar YYYY".
                            .Rows(Ctr1).Item(Ctr) = GetFormattedDate(Trim(.Rows(Ctr1).Item(Ctr)))
                        ElseIf Ctr = 1 Or Ctr = 8 Then           'formatting date for time and logged time
                            ' For example, "0930" becomes "09:30".
                            .Rows(Ctr1).Item(Ctr) = SetTimeDelimiter(Trim(.Rows(Ctr1).Item(Ctr)))
                        Else
                            .Rows(Ctr1).Item(Ctr) = Trim(.Rows(Ctr1).Item(Ctr))
                        End If

                    Next
                    ' Lets the UI process messages between rows so the form keeps responding on
                    ' large results.
                    Application.DoEvents()
                Next
            End With

            ' This name has to match the dataset name used inside the embedded rdlc report.
            rptSource.Name = "VelraVikDataSet_VisitorRecords"
            rptSource.Value = VisitorRecordsBindingSource

            ReportViewer1.LocalReport.DataSources.Add(rptSource)
            ReportViewer1.LocalReport.ReportEmbeddedResource = "frmVisitor.frmRptViewer_VS.rdlc"
            ' The binding source was already added to the report, so setting its data here still
            ' takes effect before RefreshReport.
            VisitorRecordsBindingSource.DataSource = VelraVikDataSet.VisitorRecords
            Me.Text = "Report : Visitor Records"
            ReportViewer1.RefreshReport()
            Me.Show()

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptViewer - VisitorRecordsReport : " & ex.Message)
            MessageBox.Show("Unable to load the Visitor Records report: " & ex.Message, FrmTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            DB.Close()
        End Try
    End Sub

    Private Function GetFormattedDate(ByVal sDate As String) As String
        Dim MonthDesc As String = GetMonth(CInt(Mid(sDate, 5, 2)))
        ' The "Invalid Date" text is written into the cell in place of a formatted date.
        If MonthDesc = "Invalid Date" Then Return "Invalid Date"
        Return Mid(sDate, 7, 2) & " " & MonthDesc & " " & Mid(sDate, 1, 4)
    End Function

    Private Function SetTimeDelimiter(ByVal sTime As String) As String
        Return Mid(sTime, 1, 2) & ":" & Mid(sTime, 3, 2)
    End Function

    Private Function GetMonth(ByVal WhichMonth As Integer) As String
        ' Index 0 is left empty so the month number can be used as the index directly.
        Dim aMonths As String() = {"", "Jan", "Feb", "Mar", "Apr", "May", "June", "July", "Aug", "Sept", "Oct", "Nov", "Dec"}
        If WhichMonth <= 12 Then
            Return aMonths(WhichMonth)
        End If
        Return "Invalid Date"
    End Function

    ''' <summary>
    ''' Maps codes 1 to 27 to event labels. Any other number returns an empty string, and text that
    ''' is not numeric makes CInt throw.
    ''' </summary>
    Private Function GetTransaction(ByVal TransType As String) As String
        Dim Transaction As String = ""
        Select Case CInt(TransType)
            Case 1 : Transaction = "Valid IN"
            Case 2 : Transaction = "Valid OUT"
            Case 3 : Transaction = "Invalid In"
            Case 4 : Transaction = "Invalid Out"
            Case 5 : Transaction = "Valid PIN"
            Case 6 : Transaction = "Invalid PIN"
            Case 7 : Transaction = "Door Force Open Alarm"
            Case 8 : Transaction = "Door Left Open Alarm"
            Case 9 : Transaction = "Push Button"
            Case 10 : Transaction = "Buffer Overwrite"
            Case 11 : Transaction = "Add Card"
            Case 12 : Transaction = "Delete Card"
            Case 13 : Transaction = "Reset"
            Case 14 : Transaction = "Cold Start"
            Case 15 : Transaction = "Wrong Timezone"
            Case 16 : Transaction = "Anti-Passback Error"
            Case 17 : Transaction = "Wrong Customer Code"
            Case 18 : Transaction = "Error Read"
            Case 19 : Transaction = "Zone Alarm"
            Case 20 : Transaction = "Duress Alarm"
            Case 21 : Transaction = "Interlock"
            Case 22 : Transaction = "Security ON"
            Case 23 : Transaction = "Security OFF"
            Case 24 : Transaction = "Zone 2 Alarm"
            Case 25 : Transaction = "AC Fail"
            Case 26 : Transaction = "AC Back"
            Case 27 : Transaction = "Card Expired"
        End Select
        Return Transaction
    End Function

    Private Sub frmRptViewer_VS_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Only 0 builds a report. Case 1 does nothing, and any other value just shows the form.
        Select Case WhichReport
            Case 0
                VisitorRecordsReport()
            Case 1
            Case Else
                Me.Show()
        End Select
    End Sub
End Class
