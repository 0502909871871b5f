' System setup (034 frmSysSetup) through the form's own code, against VelraVik; ClientConfig.xml in a temp folder.
Public Class SysSetupTests

    ''' <summary>
    ''' Every command string the form hands to SendCmd is recorded here, so tests can check the
    ''' reload commands without a live connection.
    ''' </summary>
    Private ReadOnly Sent As New List(Of String)

    Private Function Open() As frmSystemSetup.frmSysSetup
        ' A fresh GUID-named temp folder per call gives each test its own ClientConfig.xml.
        Dim dir = Path.Combine(Path.GetTempPath(), "t034_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim cc As New LORVARENSecureClientConfig
        cc.CreateConfigFile(dir)
        cc.SaveSQLPath(dir, Kit.Server)
        ' Called only for its side effect: it makes Kit create the database before the form loads
        ' from it.
        Kit.Rows("SELECT COUNT(*) FROM SystemGroup")
        Dim f As New frmSystemSetup.frmSysSetup With {.CrtUser = "admin", .InitialLogin = False, .CurrentAppPath = dir,
            .arrModule = New ArrayList From {"Door", "CarPark", "Visitor"}}
        f.SendCmd = Sub(s) Sent.Add(s)
        f.Show()
        ' Lets the Load handler and other pending messages run before the test touches the
        ' controls.
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub SystemConfigurationUpdateSavesAndSendsReloads()
        ' Both flags start at '0', so reading '1' back proves the update wrote them.
        Kit.Exec("UPDATE SystemInformation SET EnableFireEvac = '0', CardExpDateCheck = '0'")
        Dim f = Open()
        Try
            Kit.Ctl(Of TabControl)(f, "tabSystemSetup").SelectedIndex = 2
            Application.DoEvents()
            Kit.Ctl(Of CheckBox)(f, "chkFireEvacEn").Checked = True
            Kit.Ctl(Of CheckBox)(f, "checkExpiry").Checked = True
            ' The Yes answers the update confirmation. Any further boxes get OK.
            Using New MsgBoxAnswerer(DialogResult.Yes)
                Kit.Ctl(Of Button)(f, "btnUpdate").PerformClick()
            End Using
            ' "1|1" is the two selected columns joined by Kit.Rows.
            Assert.Equal({"1|1"}, Kit.Rows("SELECT EnableFireEvac, CardExpDateCheck FROM SystemInformation"))
            ' Each of the seven commands must have been sent at least once. Their order and counts
            ' are not checked.
            For Each c In {"XCCRCX", "XCCRGP", "XCCRDT", "XCCRCB", "XCCRCI", "XCCRFE", "XCCRCF"}
                Assert.Contains(c, Sent)
            Next
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CompanyCodesSavedAndDuplicateRefused()
        Dim f = Open()
        Try
            Kit.Ctl(Of TabControl)(f, "tabSystemSetup").SelectedIndex = 1
            Application.DoEvents()
            ' Edit must be pressed first, or the fields are not open for change.
            Kit.Ctl(Of Button)(f, "btnEdit_CompConfig").PerformClick()
            Kit.Ctl(Of TextBox)(f, "txtCompName").Text = "Test Co"
            Kit.Ctl(Of TextBox)(f, "Code02").Text = "12"
            Kit.Ctl(Of TextBox)(f, "Code03").Text = "012"
            Using mb As New MsgBoxAnswerer()
                ' Leave is invoked directly because no focus change happens in the test. The
                ' handler turns "12" into "012", which then equals set 3's "012", so the duplicate
                ' message appears.
                Kit.Invoke(f, "CodeN_Leave", Kit.Ctl(Of TextBox)(f, "Code02"), EventArgs.Empty)
                Assert.Contains("Customer code set 2 and set 3 cannot be the same. Please change before continue.", mb.Texts)
            End Using
            ' The padded value stays in the box after the refusal.
            Assert.Equal("012", Kit.Ctl(Of TextBox)(f, "Code02").Text)
            ' Set 3 is made distinct so the save below is not refused.
            Kit.Ctl(Of TextBox)(f, "Code03").Text = "013"
            ' "No" leaves the table as it was and writes no audit.
            Dim audits = Kit.Rows("SELECT COUNT(*) FROM AuditTrail WHERE Description = 'Modified company configuration settings'")(0)
            Using New MsgBoxAnswerer(DialogResult.No)
                Kit.Ctl(Of Button)(f, "btnupdate_CompConfig").PerformClick()
            End Using
            ' The audit count is compared as text and must be unchanged after the No.
            Assert.Equal(audits, Kit.Rows("SELECT COUNT(*) FROM AuditTrail WHERE Description = 'Modified company configuration settings'")(0))
            Using New MsgBoxAnswerer(DialogResult.Yes)
                Kit.Ctl(Of Button)(f, "btnupdate_CompConfig").PerformClick()
            End Using
            Assert.Equal({"Test Co|012|013"}, Kit.Rows("SELECT CompanyName, CustCode02, CustCode03 FROM SystemInformation"))
            ' Both counts are converted to integers so the arithmetic holds: the count must rise
            ' by exactly one.
            Assert.Equal(CInt(audits) + 1, CInt(Kit.Rows("SELECT COUNT(*) FROM AuditTrail WHERE Description = 'Modified company configuration settings'")(0)))
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
