Option Explicit On

Imports clsLogs.clsLogs
Imports clsDB.clsDatabase

''' <summary>
''' Logout and shut-down dialog that checks the typed password against the SystemUser row for the
''' user name, writes an audit row, then calls frmMain.Logout_ShutDown with "L" (logout) or "X"
''' (shut down).
''' </summary>
Public Class frmLogout

    ''' <summary>
    ''' Taken from the owning frmMain in fLogout_Load, so the form must be shown with a frmMain as
    ''' owner before any handler here logs.
    ''' </summary>
    Private LOG As clsLogs.clsLogs
    Private fMain As frmMain
    Private FrmTitle As String = "MAIS 2 Client"

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
        ' Disposed once ShowDialog has returned: Mono's modal loop never ends for a dialog disposed inside it.
        BeginInvoke(New MethodInvoker(AddressOf Dispose))
    End Sub

    Private Sub BtnLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogout.Click
        ' An empty option blocks the check. After that, SelectedIndex 0 means logout and 1 means
        ' shut down, both here and in CheckLogoutDetails.
        If CmbBoxOption.Text = "" Then
            MsgBox("Please Select the Logout Option.")
            Exit Sub
        End If

        CheckLogoutDetails()
    End Sub

    ''' <summary>
    ''' Only changes the captions. A mode other than "L" or "X" leaves them as they are.
    ''' </summary>
    Sub SetLogout(ByVal mode As Char)
        Select Case mode
            Case "L"c
                Me.Text = "Logout System"
                BtnLogout.Text = "Logout"
            Case "X"c
                Me.Text = "Shut Down"
                BtnLogout.Text = "Shut Down"
        End Select
    End Sub

    Private Sub CmbBoxOption_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBoxOption.SelectedIndexChanged
        If CmbBoxOption.SelectedIndex = 0 Then
            SetLogout("L"c)
        ElseIf CmbBoxOption.SelectedIndex = 1 Then
            SetLogout("X"c)
        End If
    End Sub

    Private Sub CheckLogoutDetails()
        Dim SQL As String
        ' Single quotes in the name are doubled, so a name such as O'Neil stays inside the SQL
        ' literal.
        SQL = "SELECT Username, Password FROM SystemUser " & _
              "WHERE Username = '" & Replace(txtUsrname.Text, "'", "''") & "'"


        Dim DB As clsDB.clsDatabase
        Dim S As String()
        Dim RecordSet As New ArrayList
        S = Nothing
        DB = New clsDB.clsDatabase
        DB.DBServer = fMain.SQL.DBServer

        Try
            If DB.ExecuteSQLQuery(SQL, RecordSet) = True Then
                If RecordSet.Count > 0 Then
                    ' Each result row holds its columns joined by "|", so S(0) is the user name
                    ' and S(1) the password. Only the first row is read.
                    S = Split(CStr(RecordSet(0)), "|")
                Else
                    MsgBox("Failed to check user details!", MsgBoxStyle.Exclamation)
                    LOG.WriteErrLog(0, "frmLogout - CheckLogoutDetails : Failed to retrieve info from SystemUser table <" & SQL & ">")
                    Exit Sub
                End If
            Else
                MsgBox("Failed to check user details!", MsgBoxStyle.Exclamation)
                LOG.WriteErrLog(0, "frmLogout - CheckLogoutDetails : Failed to execute query on SystemUser table <" & SQL & ">")
                Exit Sub
            End If

            ' Both stored values are trimmed before the exact comparison, so padding in the table
            ' does not cause a mismatch.
            If txtUsrname.Text = Trim(S(0)) Then
                If txtPassword.Text = Trim(S(1)) Then
                    Select Case CmbBoxOption.SelectedIndex
                        Case 0
                            ' The audit row is written before the dialog closes and before
                            ' Logout_ShutDown runs.
                            Call AuditTrail(0)
                            Me.Close()
                            ' Dispose is queued in the same way as in BtnCancel_Click, so it runs
                            ' only after this handler, including Logout_ShutDown, has returned.
                            BeginInvoke(New MethodInvoker(AddressOf Dispose))
                            frmMain.Logout_ShutDown("L"c)

                        Case 1
                            Call AuditTrail(1)
                            Me.Close()
                            BeginInvoke(New MethodInvoker(AddressOf Dispose))
                            frmMain.Logout_ShutDown("X"c)
                    End Select

                Else
                    MsgBox("Invalid password for current user, please enter again!", MsgBoxStyle.Exclamation, "Invalid Password")
                    txtPassword.SelectAll()
                    txtPassword.Focus()
                    Exit Sub
                End If
            End If


        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLogout - CheckLoginDetails : " & ex.Message)
        Finally
            ' Runs on every path, including the Exit Sub after a failed or empty query, so the
            ' connection is always closed.
            DB.Close()

        End Try

    End Sub

    Private Sub txtPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPassword.KeyDown
        Try
            ' Enter with a password goes through the same path as clicking the button, which
            ' includes the empty-option check.
            If e.KeyCode = Keys.Enter Then
                If txtPassword.Text IsNot "" Then
                    BtnLogout.PerformClick()
                ElseIf txtPassword.Text = "" Then
                    MsgBox("Please enter the user password", MsgBoxStyle.Exclamation, "Password")
                    txtPassword.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLogout - txtPassword_KeyDown : " & ex.Message)
        End Try
    End Sub

    Private Sub fLogout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Owner is converted to frmMain here, and its LOG, User and SQL settings are used by every
        ' other method.
        fMain = Owner
        LOG = fMain.LOG
        txtUsrname.Text = fMain.User
        txtPassword.Focus()
    End Sub

    Private Sub AuditTrail(ByVal WhichMode As Integer)

        Try
            Select Case WhichMode
                ' Both modes record Form and Action as "Logout". Only the Data text differs. Any
                ' other value writes nothing.
                Case 0 'logout
                    Call AuditTrail2("Successfully logout", "Logout", "Logout")
                Case 1 'exit
                    Call AuditTrail2("Successfully exit MAIS", "Logout", "Logout")

            End Select
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLogout - AuditTrail : " & ex.Message)
        Finally

        End Try

    End Sub


    Private Sub AuditTrail2(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim CName As String = My.Computer.Name
        Dim CurUser As String = fMain.User

        Dim SQLStr As String

        ' Values go in the table's column order: date, time, user, data, computer name, form and
        ' action. For example, 2:30:05 pm is written as "143005". Every text value has its quotes
        ' doubled.
        SQLStr = "INSERT INTO AuditTrail VALUES ('" & _
                 Date.Now.ToString("yyyyMMdd") & "', '" & _
                 Date.Now.ToString("HHmmss") & "', '" & _
                 Replace(CurUser, "'", "''") & "', '" & _
                 Replace(Data, "'", "''") & "','" & _
                 Replace(CName, "'", "''") & "','" & _
                 Replace(Form, "'", "''") & "','" & _
                 Replace(Action, "'", "''") & "')"


        Dim DB As clsDB.clsDatabase
        DB = New clsDB.clsDatabase
        DB.DBServer = fMain.SQL.DBServer

        Try
            ' A failed insert shows a message but does not stop the logout, which its caller
            ' carries on with.
            If DB.ExecuteSQLCommand(SQLStr) = False Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & SQLStr & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - AuditTrail : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    Private Sub frmLogout_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' Focus is set again here because the call in Load comes before the form is visible, when
        ' focus cannot yet move.
        txtPassword.Focus()

    End Sub

End Class
