' Builds and shows the activity report. A sort dialog runs first, and the report proceeds only if
' it returns OK. A staff-number-to-name lookup is loaded from Personnel, and RptQuery is run into
' the Activity table of the typed dataset. Each row is then rewritten into readable date, time,
' name and action text, and the table is bound to the embedded RDLC report. On cancel or query
' failure the viewer sets its DialogResult and closes instead of showing.
Imports System.IO
Imports cDBQuery
Imports clsDB
Imports clsLog
Imports Microsoft.Reporting.WinForms

Partial Public Class frmReportViewer
    Inherits System.Windows.Forms.Form

    Public WithEvents VelraVikDataSet As frmReport.VelraVikDataSet

    ''' <summary>
    ''' Staff rows come back as "StaffNo|Name" strings and are split into two parallel arrays, so
    ''' the same index links a number to its name.
    ''' </summary>
    Public Sub ActivityReport()
        Dim CommRs As New ArrayList()
        Dim odb As clsDatabase
        Dim reportname As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim SortForm As New frmRptActSort
        Dim StaffNo(1), Name(1) As String
        Dim Fields() As String

        odb = New clsDatabase
        odb.DBServer = DBPath
        SortForm.DBPath = DBPath
        SortForm.CPersonnel = CPersonnel
        SortForm.CPosition = CPosition
        SortForm.CStaff = CStaff
        SortForm.CDepartment = CDepartment
        SortForm.QueryDevType_CP = QueryDevType_CP
        SortForm.QueryCtrlType_MF = QueryCtrlType_MF
        ' The dialog is modal, so none of the querying below starts until the user has closed it.
        SortForm.ShowDialog(Me)
        SortForm.Dispose()
        Try
            If Not odb.ExecuteSQLQuery("SELECT StaffNo, Name FROM Personnel", CommRs) Then
                Call MsgBox("Unable to get staff information", MsgBoxStyle.OkOnly, FrmTitle)
            ElseIf CommRs.Count > 0 Then
                ' ReDim to Count gives Count+1 slots, so the last slot stays Nothing; for 3 staff
                ' the arrays have indexes 0 to 3.
                ReDim StaffNo(CommRs.Count), Name(CommRs.Count)
                For i As Integer = 0 To CommRs.Count - 1
                    Fields = Split(CStr(CommRs(i)), "|")
                    StaffNo(i) = Fields(0) : Name(i) = Fields(1)
                    Application.DoEvents()
                Next
            End If

            If SortForm.DialogResult = Windows.Forms.DialogResult.OK Then
                ' If the activity query fails, the form closes with Abort, and the Finally block
                ' still closes the database connection.
                If Not odb.ExecuteSQLTable(RptQuery, VelraVikDataSet.Activity.DataSet) Then
                    MsgBox("Unable to query activity data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                    Me.Close()
                    Exit Sub
                End If
                ' The table merged into Activity is whichever table is last in VelraVikDataSet's
                ' Tables collection.
                VelraVikDataSet.Activity.DataSet.Tables("Activity").Merge(VelraVikDataSet.Activity.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
                With VelraVikDataSet.Activity.DataSet.Tables("Activity")
                    For r As Integer = 0 To .Rows.Count - 1
                        Dim StaffRaw As String = ""
                        ' Columns are visited in ascending order, so columns 3 and 4 are still raw
                        ' when case 5 reads them. The last column is never rewritten; column 7 is
                        ' only read as the time suffix.
                        For i As Integer = 0 To .Columns.Count - 2
                            Select Case i
                                Case 0
                                    .Rows(r).Item(i) = GetFormattedDate(Trim(.Rows(r).Item(i)))
                                Case 1
                                    ' The time is built by joining column 1 with column 7 before
                                    ' the delimiter is applied.
                                    .Rows(r).Item(i) = SetTimeDelimiter(Trim(.Rows(r).Item(i)) & Trim(.Rows(r).Item(7)))
                                Case 4
                                    StaffRaw = Trim(.Rows(r).Item(i))
                                    ' Array.IndexOf returns -1 for an unknown staff number, so
                                    ' that row gets an empty name rather than an error.
                                    Dim StaffIndex As Integer = Array.IndexOf(StaffNo, StaffRaw)
                                    If StaffIndex >= 0 Then
                                        .Rows(r).Item(i) = Name(StaffIndex)
                                    Else
                                        .Rows(r).Item(i) = ""
                                    End If
                                Case 5
                                    Dim Action As String
                                    ' The action text depends on both the code in this column and
                                    ' the raw value in column 3, so column 3 must not be blanked
                                    ' before this call.
                                    Action = GetTransaction(Trim(.Rows(r).Item(i)), Trim(.Rows(r).Item(3)))
                                    .Rows(r).Item(i) = Action
                                    ' Exact-match event types carry no card or person, so columns
                                    ' 3 and 4 are cleared. This branch catches "Security On" and
                                    ' "Security Off" before the broader "Security" test below.
                                    If Action = "AC Fail" Or Action = "AC Back" Or Action = "Door Force Open Alarm" Or Action = "Push Button" Or Action = "Buffer Overwrite" Or
                                        Action = "Reset" Or Action = "Cold Start" Or Action = "Error Read" Or Action = "Zone Alarm" Or Action = "Interlock" Or Action = "Security On" Or Action = "Security Off" Or Action = "Zone 2 Alarm" _
                                        Or Action = "Door Left Open Alarm" Then
                                        .Rows(r).Item(3) = ""
                                        .Rows(r).Item(4) = ""
                                    ElseIf Action = "Valid PIN" Then
                                        .Rows(r).Item(3) = "****"
                                    ElseIf InStr(Action, "Pulse Lock Release") > 0 Or InStr(Action, "Security") > 0 Or InStr(Action, "Card Database Checking") > 0 _
                                           Or InStr(Action, "Anti-Passback") > 0 And Action <> "Anti-Passback Error" Then
                                        ' For Anti-Passback events, an 8-character card value
                                        ' keeps its first 6 characters, so "12345678" becomes
                                        ' "123456". Any other length is cleared.
                                        If InStr(Action, "Anti-Passback") > 0 And Trim(.Rows(r).Item(3).ToString).Length = 8 Then
                                            .Rows(r).Item(3) = Mid(Trim(.Rows(r).Item(3)), 1, 6)
                                        Else
                                            .Rows(r).Item(3) = ""
                                        End If
                                        .Rows(r).Item(6) = ""
                                        If StaffRaw = "ITGSYS" Then
                                            .Rows(r).Item(4) = "System"
                                        Else
                                            ' Column 4 already holds the looked-up name from case
                                            ' 4, so this only trims it.
                                            .Rows(r).Item(4) = Trim(.Rows(r).Item(4))
                                        End If
                                    ElseIf Action = "" Then
                                        ' A blank action from staff number "ITGSYS" with an
                                        ' 8-character column 3 is shown as "System".
                                        If StaffRaw = "ITGSYS" And .Rows(r).Item(3).ToString.Length = 8 Then
                                            .Rows(r).Item(4) = "System"
                                        Else
                                            .Rows(r).Item(4) = Trim(.Rows(r).Item(4))
                                        End If
                                        .Rows(r).Item(6) = ""
                                    End If
                                Case 6
                                    .Rows(r).Item(i) = Trim(.Rows(r).Item(i))
                            End Select
                        Next
                        ' DoEvents inside both loops keeps the window responsive while large
                        ' result sets are processed.
                        Application.DoEvents()
                    Next
                End With
                reportname.Name = "VelraVikDataSet_Activity" ' Name of the report dataset in our .RDLC file
                ' The binding source is registered before its DataSource is set at the next step;
                ' RefreshReport then reads the finished table.
                reportname.Value = ActivityBindingSource
                Me.ReportViewer1.LocalReport.DataSources.Add(reportname)
                Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptActivity.rdlc"
                Me.ActivityBindingSource.DataSource = VelraVikDataSet.Activity
                Me.Text = "Report : Activity" '\\ Report Caption
                Me.ReportViewer1.RefreshReport()
                Call MyBase.Show()
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Catch ex As Exception
            ' Errors are logged and the user is told the report could not be produced.
            LOG.WriteErrLog(ErrorCode.FATAL_ERR, "frmReportViewer - ActivityReport : " & ex.Message)
            ' Exceptions are caught here, so the viewer stays open without a report, and the
            ' connection is still closed in Finally.
            Call MsgBox("Unable to generate activity report", MsgBoxStyle.OkOnly, FrmTitle)
        Finally
            odb.Close()
        End Try
    End Sub

End Class
