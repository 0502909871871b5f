Imports System.Data
Imports System.Data.Sql

Public Class frmMain

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' Tab 0 takes the reset-code path, and any other tab index takes the clear-login path.
        If tabResetTool.SelectedIndex = 0 Then
            If Trim(txtResetCode.Text) = "" Then
                txtResetCode.Focus()
                txtResetCode.SelectAll()
                Exit Sub
            End If

            ' The typed code is trimmed before the comparison, so leading or trailing spaces do
            ' not make it fail.
            If Trim(txtResetCode.Text) <> "RESET_CODE_PLACEHOLDER" Then
                MsgBox("Please key in a valid Reset Code", MsgBoxStyle.Exclamation, "Invalid Reset Code")
                txtResetCode.Focus()
                txtResetCode.SelectAll()
                Exit Sub
            End If

            Call Me.ResetPassword()
        Else
            Dim status As Boolean = Me.VerifyUser()
            If status = False Then
                MsgBox("Incorrect Username and/or Password", MsgBoxStyle.Exclamation, "Invalid Username/Password")
                txtUsr.Focus()
                txtUsr.SelectAll()
                Exit Sub
            End If

            ' Logins are cleared only after VerifyUser finds a matching row, so a wrong username
            ' or password leaves SystemUserLogin untouched.
            status = Me.ClearLoginUser()
            If status = False Then
                MsgBox("Unable to clear login users", MsgBoxStyle.Exclamation, "Clear Login : Failed")
                Exit Sub
            End If
            MsgBox("Clear user login successfully", MsgBoxStyle.Information, "Clear Login : Successful")
        End If

    End Sub

    Private Sub btnSearchDBPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchDBPath.Click

        ' The buttons stay disabled while the search blocks the form, because GetSQLSvrList calls
        ' DoEvents and a queued click could otherwise start a reset or a second search halfway
        ' through.
        pnlWait.Visible = True
        btnSearchDBPath.Enabled = False
        btnReset.Enabled = False
        btnClose.Enabled = False

        Call Me.GetSQLSvrList()

        pnlWait.Visible = False
        btnSearchDBPath.Enabled = True
        btnReset.Enabled = True
        btnClose.Enabled = True

        If tabResetTool.SelectedIndex = 0 Then
            txtResetCode.Focus()
        Else
            txtUsr.Focus()
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tabResetTool.SelectedIndex = 0
        ' This default is the same entry that GetSQLSvrList always puts first, so the form targets
        ' it before any search is run.
        cboDBPath.Text = "(local)\SQLEXPRESS"
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txtResetCode.Focus()
    End Sub

    Private Sub txtResetCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtResetCode.KeyDown

        Try

            If e.KeyCode = Keys.Enter Then
                ' Enter submits through btnReset, so the same reset-code checks run as for a mouse
                ' click.
                If cboDBPath.Text IsNot "" And txtResetCode.Text IsNot "" Then

                    btnReset.PerformClick()

                ElseIf txtResetCode.Text = "" Then
                    MsgBox("Please enter the Reset Code", MsgBoxStyle.Exclamation, "Invalid Reset Code")
                    txtResetCode.Focus()
                    Exit Sub
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub txtPwd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPwd.KeyDown

    End Sub

    Private Sub tabResetTool_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabResetTool.SelectedIndexChanged
        If tabResetTool.SelectedIndex = 0 Then
            txtResetCode.Focus()
        Else
            txtUsr.Focus()
        End If
    End Sub

    Private Sub cboDBPath_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDBPath.SelectedIndexChanged
        If tabResetTool.SelectedIndex = 0 Then
            txtResetCode.Focus()
        Else
            txtUsr.Focus()
        End If
    End Sub

#Region "Local Function"
    Private Sub GetSQLSvrList()

        Try
            Dim SvrName As String = Nothing
            ' The list is rebuilt on each search with the local SQLEXPRESS entry first and
            ' selected, so that choice remains even when enumeration finds nothing or throws.
            cboDBPath.Items.Clear()

            cboDBPath.Items.Add("(local)\SQLEXPRESS")
            cboDBPath.SelectedIndex = 0

            Dim DataSource As SqlDataSourceEnumerator = SqlDataSourceEnumerator.Instance
            ' DoEvents lets the wait panel paint before GetDataSources blocks while it searches
            ' the network.
            Application.DoEvents()
            Dim table As DataTable = DataSource.GetDataSources()

            For Each row As DataRow In table.Rows
                SvrName = row.Item("ServerName")

                ' A default instance has a null or empty InstanceName and is listed by server name
                ' alone, while a named instance becomes, for example, SRV01\SQLEXPRESS.
                If row("InstanceName") IsNot DBNull.Value AndAlso row("InstanceName") <> "" Then
                    SvrName = SvrName + "\" + row.Item("InstanceName")
                End If
                cboDBPath.Items.Add(SvrName)

            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ResetPassword()

        Try
            Dim objDB As clsDB.clsDatabase = New clsDB.clsDatabase
            objDB.DBServer = Trim(cboDBPath.Text)

            ' Only the row whose Username is admin changes, and its password becomes the same
            ' literal admin that the success message shows.
            Dim strSQL As String = "UPDATE SystemUser SET Password = 'admin' WHERE Username = 'admin'"
            If objDB.ExecuteSQLCommand(strSQL) = False Then
                MsgBox("Error resetting password, no changes made", MsgBoxStyle.Exclamation, "Reset Password : Failed")
            Else
                MsgBox("Your default login " & vbNewLine & " ID = 'admin'" & vbNewLine & " Password = 'admin'", _
                       MsgBoxStyle.Information, "Reset Password : Successful")
                txtResetCode.Clear()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    Private Function VerifyUser() As Boolean
        Dim objDB As clsDB.clsDatabase = New clsDB.clsDatabase
        objDB.DBServer = Trim(cboDBPath.Text)

        Dim SQLresult As New ArrayList
        ' ExecuteSQLQuery returns each row as one string with the two columns joined by "|", and a
        ' failed query counts as a failed login.
        If objDB.ExecuteSQLQuery("SELECT Username, Password FROM SystemUser", SQLresult) = False Then
            Return False
        End If

        For Each row As String In SQLresult
            Dim ResultArr As String() = Split(row, "|")
            ' Only the database values are trimmed, so padding stored in the columns is ignored
            ' while spaces typed in the boxes still count; the first matching pair returns True.
            If txtUsr.Text = Trim(ResultArr(0)) And txtPwd.Text = Trim(ResultArr(1)) Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Function ClearLoginUser() As Boolean
        Dim status As Boolean = True

        Dim objDB As clsDB.clsDatabase = New clsDB.clsDatabase
        objDB.DBServer = Trim(cboDBPath.Text)

        ' Every row is deleted, not just the verified user's, and the returned status shows only
        ' whether the command ran.
        Dim strSQL As String = "DELETE FROM SystemUserLogin"

        If objDB.ExecuteSQLCommand(strSQL) = False Then
            status = False
        End If

        Return status
    End Function

#End Region


End Class
