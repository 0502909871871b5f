' Lets a user view and delete time attendance remarks stored in the TimeAttd_Remarks table. When
' the form loads, and again after each delete, PopulateRemarks reads the Description column into
' the list box, leaving out blank and duplicate entries. A delete asks for confirmation, removes
' the matching rows and then writes an AuditTrail row. Each database method sets the shared SQL
' object's DBServer from DBPath and closes it in Finally, so DBPath must be set before the form
' loads.
Imports clsDB

Public Class frmRemarksManagment
    Dim SQL As New clsDatabase
    Dim fTimeAttd As frmTimeAttd = Owner
    Dim LOG As New clsLogs.clsLogs

    Public DBPath As String
    Public User As String

    Private FrmTitle As String = "MAIS 2 Client"

    Private Sub frmRemarksManagment_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SQL.DBServer = DBPath
        PopulateRemarks()
    End Sub

    Private Sub PopulateRemarks()
        SQL.DBServer = DBPath

        Try
            Dim strSQLolah As String = "SELECT Description FROM TimeAttd_Remarks"
            Dim arrList As New ArrayList
            If SQL.ExecuteSQLQuery(strSQLolah, arrList) = False Then
                MsgBox("Unable to load remarks", , FrmTitle)
                LOG.WriteErrLog(0, "frmRemarksManagment - PopulateRemarks : Failed to retrieve info from TimeAttd_Remarks  <" & strSQLolah & ">")
            Else
                ' The list is cleared only after a successful query, so a failed reload leaves the
                ' previous entries on screen.
                lstRemarks.Items.Clear()
                If arrList.Count > 0 Then
                    For i As Integer = 0 To arrList.Count - 1
                        ' Only the text before the first '|' of each returned item is used; for
                        ' example, 'Late|x' yields 'Late'.
                        Dim sRemarks() As String = Split(arrList.Item(i), "|")
                        ' Blank text and entries already in the list are skipped, so a description
                        ' stored in several rows appears only once.
                        If lstRemarks.Items.IndexOf(sRemarks(0)) < 0 And sRemarks(0) <> "" Then
                            lstRemarks.Items.Add(sRemarks(0))
                        End If
                    Next
                    ' Setting Sorted after filling sorts the items already added into alphabetical
                    ' order.
                    lstRemarks.Sorted = True
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRemarksManagment - PopulateRemarks : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    Private Sub RemoveRemarksFromDB(ByVal Remark As String)
        SQL.DBServer = DBPath
        Try
            ' Single quotes are doubled, so can't becomes can''t. Every row with that exact
            ' description is deleted, including duplicates.
            Dim strSQLolah As String = "DELETE FROM TimeAttd_Remarks WHERE Description = '" & Replace(Remark, "'", "''") & "'"
            If SQL.ExecuteSQLCommand(strSQLolah) = False Then
                MsgBox("Unable to remove selected remark from database", , FrmTitle)
                LOG.WriteErrLog(0, "frmRemarksManagment - RemoveRemarksFromDB : Failed to delete info from TimeAttd_Remarks table <" & strSQLolah & ">")
            Else
                ' The audit row is written only when the delete command reports success.
                AuditTrail("User remove time attendance remark of <" & Remark & ">", "Remarks removed from database")
            End If

        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(0, "frmRemarksManagment - RemoveRemarksFromDB : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lstRemarks.SelectedIndex >= 0 Then
            If MsgBox("Are you sure you want to delete?", vbYesNo) = vbYes Then
                RemoveRemarksFromDB(lstRemarks.SelectedItem)
                ' The list is reloaded even if the delete failed, so it always shows what the
                ' database currently holds.
                PopulateRemarks()
            End If
        End If
    End Sub

    Private Sub btnCLose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCLose.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub AuditTrail(ByVal Data As String, ByVal Action As String)
        Dim PC As String = My.Computer.Name

        SQL.DBServer = DBPath
        Try
            ' The values are inserted by position, so they must match the AuditTrail column order.
            ' The date is written as yyyyMMdd and the time as HHmm, so 2:05 pm becomes 1405.
            Dim strSQLolah As String = "INSERT INTO AuditTrail VALUES (" & _
                                        "'" & Date.Now.ToString("yyyyMMdd") & "', " & _
                                        "'" & Date.Now.ToString("HHmm") & "'," & _
                                        "'" & Replace(User, "'", "''") & "', " & _
                                        "'" & Replace(Data, "'", "''") & "', " & _
                                        "'" & Replace(PC, "'", "''") & "', " & _
                                        "'frmRemarksManagement', " & _
                                        "'" & Replace(Action, "'", "''") & "')"
            If SQL.ExecuteSQLCommand(strSQLolah) = False Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmRemarksManagment - AuditTrail : Failed to insert info to AuditTrail table <" & strSQLolah & ">")
                ' Exit Sub still runs the Finally block, so the connection is closed.
                Exit Sub
            End If
        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(0, "frmRemarksManagment - AuditTrail : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub
End Class
