' Lets the user pick transaction types for an export from a checked list whose first item acts as
' select-all. Checking or unchecking any other item records or removes its list index, as a
' string, in TransTypeList. Toggling the first item sets every other item, which raises ItemCheck
' for those items and so fills or empties the list through the same path. On OK the recorded
' indexes are copied into the owner form's TransSelectedList. Load must have run first, because it
' creates the list.
Imports cLogs = clsLogs.clsLogs

Public Class frmSelExpTransType
    Private TransTypeList As ArrayList

    Private Sub clbTransType_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbTransType.ItemCheck
        Try
            Dim i As Integer
            ' Index 0 is only a switch for the other rows and is never stored in TransTypeList
            ' itself.
            If e.NewValue = CheckState.Checked And e.Index = 0 Then
                For i = 1 To clbTransType.Items.Count - 1
                    clbTransType.SetItemChecked(i, True)
                Next
            ElseIf e.NewValue = CheckState.Unchecked And e.Index = 0 Then
                For i = 1 To clbTransType.Items.Count - 1
                    clbTransType.SetItemChecked(i, False)
                Next
            ElseIf e.NewValue = CheckState.Checked And e.Index <> 0 Then
                ' NewValue is the state about to be applied, so checking the fourth row stores "3"
                ' before the tick shows.
                Call UpdateTransList(e.Index, 1)
            ElseIf e.NewValue = CheckState.Unchecked And e.Index <> 0 Then
                Call UpdateTransList(e.Index, 0)
            End If

        Catch ex As Exception
            Dim objLogging As New cLogs
            ' Errors are logged with code 0 and swallowed, so a failed toggle leaves the list
            ' unchanged without telling the user.
            objLogging.WriteErrLog(0, "frmSelExpTransType - clbTransType_ItemCheck : " & ex.Message)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim I As Integer
        ' This relies on the dialog being shown with a frmImpExp as its owner.
        Dim ownerForm As frmImpExp = Me.Owner

        ' Clearing first means the owner ends up holding exactly this dialog's selection, in the
        ' order the items were checked.
        ownerForm.TransSelectedList.Clear()
        For I = 0 To Me.TransTypeList.Count - 1
            ownerForm.TransSelectedList.Add(CStr(TransTypeList(I)))
        Next
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmSelExpTransType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Created here, so UpdateTransList and btnOK_Click depend on Load having already run.
        TransTypeList = New ArrayList
    End Sub

    ''' <summary>
    ''' AddRemove 1 adds and 0 removes; any other value does nothing. Entries are matched by string
    ''' equality, so the list never holds a duplicate. For example, checking index 3 twice stores
    ''' "3" once, and unchecking it removes that single entry.
    ''' </summary>
    Private Sub UpdateTransList(ByVal TransIndex As Integer, ByVal AddRemove As Integer)
        Try
            If AddRemove = 0 Then
                If TransTypeList.IndexOf(CStr(TransIndex)) > -1 Then
                    TransTypeList.RemoveAt(TransTypeList.IndexOf(CStr(TransIndex)))
                End If
            ElseIf AddRemove = 1 Then
                If TransTypeList.IndexOf(CStr(TransIndex)) < 0 Then
                    TransTypeList.Add(CStr(TransIndex))
                End If
            End If

        Catch ex As Exception
            Dim objLogging As New cLogs
            objLogging.WriteErrLog(0, "frmSelExpTransType - UpdateTransList : " & ex.Message)
        End Try
    End Sub
End Class
