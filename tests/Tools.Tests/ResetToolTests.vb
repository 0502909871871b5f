' 007 reset tool: frmMain's own Reset button against VelraVik on the SQL Server stand-in
' (stubs/start.sh); the database location box points at 127.0.0.1. Each test puts back what it changes.
Public Class ResetToolTests

    ' The reset code as frmMain compares it.
    Private Const ResetCode As String = "RESET_CODE_PLACEHOLDER"

    ''' <summary>
    ''' Each test opens frmMain pointed at the local server on one tab: 0 for the reset code, 1 for
    ''' clearing logins. DoEvents lets the tab change settle before fields are filled.
    ''' </summary>
    Private Shared Function Open(ByVal tab As Integer) As FenreLio.frmMain
        Dim f As New FenreLio.frmMain
        f.Show()
        Ctl(Of ComboBox)(f, "cboDBPath").Text = Server
        Ctl(Of TabControl)(f, "tabResetTool").SelectedIndex = tab
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function AdminPassword() As String
        ' Single throws unless exactly one admin row exists, so an unexpected table fails the test
        ' at once.
        Return Rows("SELECT Password FROM SystemUser WHERE Username = 'admin'").Single()
    End Function

    <Fact>
    Public Sub ResetCodeSetsAdminPasswordBackToAdmin()
        ' The current password is kept and written back in Finally through Q, so the row ends
        ' unchanged even when an assertion fails.
        Dim saved As String = AdminPassword()
        Try
            ' A different password is set first, so the reset has to actually change it back to
            ' "admin".
            Exec("UPDATE SystemUser SET Password = 'q27other' WHERE Username = 'admin'")
            Using f = Open(0), mb As New MsgBoxAnswerer()
                Ctl(Of TextBox)(f, "txtResetCode").Text = ResetCode
                Ctl(Of Button)(f, "btnReset").PerformClick()
                Assert.Equal("admin", AdminPassword())
                Assert.Contains(mb.Texts, Function(t) t.Contains("Password = 'admin'"))
            End Using
        Finally
            Exec("UPDATE SystemUser SET Password = " & Q(saved) & " WHERE Username = 'admin'")
        End Try
    End Sub

    <Fact>
    Public Sub ClearLoginRefusesWrongLoginThenClearsWithAdministrator()
        ' Existing logins are kept as "user|workstation" rows so that Finally can restore them
        ' after the clear empties the table.
        Dim saved As List(Of String) = Rows("SELECT SystemUser, Workstation FROM SystemUserLogin")
        Try
            Exec("INSERT INTO SystemUserLogin (SystemUser, Workstation) VALUES ('q27user', 'Q27PC')")
            Using f = Open(1), mb As New MsgBoxAnswerer()
                Ctl(Of TextBox)(f, "txtUsr").Text = "admin"
                ' The real password plus "x" must be refused with exactly one message and must
                ' leave the inserted login in place.
                Ctl(Of TextBox)(f, "txtPwd").Text = AdminPassword() & "x"
                Ctl(Of Button)(f, "btnReset").PerformClick()
                Assert.Equal({"Incorrect Username and/or Password"}, mb.Texts)
                Assert.Contains("q27user|Q27PC", Rows("SELECT SystemUser, Workstation FROM SystemUserLogin"))

                Ctl(Of TextBox)(f, "txtPwd").Text = AdminPassword()
                Ctl(Of Button)(f, "btnReset").PerformClick()
                ' Last is used because Texts still holds the earlier refusal.
                Assert.Equal("Clear user login successfully", mb.Texts.Last())
                Assert.Empty(Rows("SELECT SystemUser FROM SystemUserLogin"))
            End Using
        Finally
            ' Deleting every row and then reinserting the saved ones restores the table, whatever
            ' the test left behind.
            Exec("DELETE FROM SystemUserLogin")
            For Each r In saved
                Dim c = r.Split("|"c)
                Exec("INSERT INTO SystemUserLogin (SystemUser, Workstation) VALUES (" & Q(c(0)) & ", " & Q(c(1)) & ")")
            Next
        End Try
    End Sub
End Class
