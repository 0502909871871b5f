' 035 frmSysUser opened fresh as the client's Settings > System Users opens it: Add, fill in, Save,
' with no row of the grid clicked first.
Public Class SysUserFreshTests

    <Fact>
    Public Sub AddUserRightAfterOpening_IsSaved()
        Kit.Exec("DELETE FROM SystemUser WHERE Username = 't33u'")
        Dim f As New frmSysUser.frmSysUser With {.CrtUser = "admin", .DBPath = Kit.Server,
            .Sys = New ArrayList From {"SYS21", "SYS22", "SYS23"}}
        Try
            f.Show()
            For i = 1 To 20
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Next
            Kit.Ctl(Of ToolStripButton)(f, "TsNew").PerformClick()
            Kit.Ctl(Of TextBox)(f, "txtSysUsr_UsrName").Text = "t33u"
            Kit.Ctl(Of TextBox)(f, "txtSysUsr_Name").Text = "Fresh User"
            Kit.Ctl(Of TextBox)(f, "txtSysUsr_Pwd").Text = "pw"
            Kit.Ctl(Of TextBox)(f, "txtSysUsr_ConPwd").Text = "pw"
            Using New MsgBoxAnswerer(DialogResult.Yes)
                Kit.Ctl(Of ToolStripButton)(f, "TsSave").PerformClick()
            End Using
            Assert.Equal({"t33u|Fresh User|Administrator"}, Kit.Rows("SELECT Username, Name, SysGroupTag FROM SystemUser WHERE Username = 't33u'"))
        Finally
            f.Dispose()
            Kit.Exec("DELETE FROM SystemUser WHERE Username = 't33u'")
        End Try
    End Sub
End Class
