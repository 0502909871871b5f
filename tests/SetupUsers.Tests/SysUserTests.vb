' System users (035 frmSysUser) through the form's own toolbar code, against VelraVik.
Public Class SysUserTests

    ''' <summary>
    ''' After Show, messages are pumped 20 times with 20 ms sleeps, about 400 ms, so the form's
    ''' loading settles before the grid is read.
    ''' </summary>
    Private Shared Function Open() As frmSysUser.frmSysUser
        Dim f As New frmSysUser.frmSysUser With {.CrtUser = "admin", .DBPath = Kit.Server,
            .Sys = New ArrayList From {"SYS21", "SYS22", "SYS23"}}
        f.Show()
        For i = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
        Return f
    End Function

    ''' <summary>
    ''' Matches the first grid row whose first cell, trimmed, equals the name. It makes that row
    ''' current and calls LoadSystemUserInfo directly so the detail fields fill. It throws if no row
    ''' matches.
    ''' </summary>
    Private Shared Sub SelectUser(f As Form, name As String)
        Dim g = Kit.Ctl(Of DataGridView)(f, "dgvSysUsr")
        For Each r As DataGridViewRow In g.Rows
            If CStr(r.Cells(0).Value).Trim() = name Then g.CurrentCell = r.Cells(0) : Kit.Invoke(f, "LoadSystemUserInfo", name) : Return
        Next
        Throw New Exception("no row " & name)
    End Sub

    <Fact>
    Public Sub AddEditDeleteUserWithAdminAndLoggedInProtected()
        ' Leftover users and their login rows from an earlier run are removed, so the adds start
        ' clean.
        Kit.Exec("DELETE FROM SystemUser WHERE Username IN ('t35a','t35b')", "DELETE FROM SystemUserLogin WHERE SystemUser IN ('t35a','t35b')")
        Dim f = Open()
        Try
            For Each u In {"t35a", "t35b"}
                ' Each pass starts from admin's loaded record, so the second add begins from the
                ' same state as the first.
                SelectUser(f, "admin")
                Kit.Ctl(Of ToolStripButton)(f, "TsNew").PerformClick()
                Kit.Ctl(Of TextBox)(f, "txtSysUsr_UsrName").Text = u
                Kit.Ctl(Of TextBox)(f, "txtSysUsr_Name").Text = "Name " & u
                Kit.Ctl(Of TextBox)(f, "txtSysUsr_Pwd").Text = "pw"
                Kit.Ctl(Of TextBox)(f, "txtSysUsr_ConPwd").Text = "pw"
                Using New MsgBoxAnswerer(DialogResult.Yes)
                    Kit.Ctl(Of ToolStripButton)(f, "TsSave").PerformClick()
                End Using
            Next
            ' Ordering by Username makes the array comparison deterministic. SysGroupTag is never
            ' typed, yet both users are expected to hold Administrator.
            Assert.Equal({"t35a|Name t35a|pw|Administrator", "t35b|Name t35b|pw|Administrator"},
                         Kit.Rows("SELECT Username, Name, Password, SysGroupTag FROM SystemUser WHERE Username IN ('t35a','t35b') ORDER BY Username"))

            ' Edit t35a's name.
            SelectUser(f, "t35a")
            Kit.Ctl(Of ToolStripButton)(f, "TsEdit").PerformClick()
            Kit.Ctl(Of TextBox)(f, "txtSysUsr_Name").Text = "Edited"
            Using New MsgBoxAnswerer(DialogResult.Yes)
                Kit.Ctl(Of ToolStripButton)(f, "TsSave").PerformClick()
            End Using
            Assert.Equal({"Edited"}, Kit.Rows("SELECT Name FROM SystemUser WHERE Username = 't35a'"))

            ' admin cannot be deleted.
            SelectUser(f, "admin")
            ' The first box is answered Yes and any later ones get OK. Either refusal message
            ' passes, as the note below explains.
            Using mb As New MsgBoxAnswerer(DialogResult.Yes)
                Kit.Ctl(Of ToolStripButton)(f, "TsDelete").PerformClick()
                ' (Refused as logged in first when another run left admin in SystemUserLogin.)
                Assert.Contains(mb.Texts, Function(t) t = "Cannot delete default system user." OrElse t = "Username is logged in, unable to delete user")
            End Using
            ' Exactly one admin row must remain.
            Assert.Single(Kit.Rows("SELECT Username FROM SystemUser WHERE Username = 'admin'"))

            ' A logged-in user is refused; after Reset User Login the delete goes through.
            Kit.Exec("INSERT INTO SystemUserLogin VALUES ('t35b', 'WS1')")
            ' The insert above is positional, so it depends on SystemUserLogin having exactly
            ' these two columns in this order.
            SelectUser(f, "t35b")
            Using mb As New MsgBoxAnswerer(DialogResult.Yes)
                Kit.Ctl(Of ToolStripButton)(f, "TsDelete").PerformClick()
                Assert.Contains("Username is logged in, unable to delete user", mb.Texts)
            End Using
            Assert.Single(Kit.Rows("SELECT Username FROM SystemUser WHERE Username = 't35b'"))
            ' After the logged-in refusal, the Reset User Login button must be showing.
            Assert.True(Kit.Ctl(Of ToolStripButton)(f, "TsReset").Visible)
            ' The user is reselected so the form reloads t35b before the reset.
            SelectUser(f, "t35b")
            Using New MsgBoxAnswerer(DialogResult.Yes)
                Kit.Ctl(Of ToolStripButton)(f, "TsReset").PerformClick()
            End Using
            Assert.Empty(Kit.Rows("SELECT SystemUser FROM SystemUserLogin WHERE SystemUser = 't35b'"))
            SelectUser(f, "t35b")
            ' Two Yes answers are queued, one for each box the delete may show. Any further box
            ' gets OK.
            Using New MsgBoxAnswerer(DialogResult.Yes, DialogResult.Yes)
                Kit.Ctl(Of ToolStripButton)(f, "TsDelete").PerformClick()
            End Using
            Assert.Empty(Kit.Rows("SELECT Username FROM SystemUser WHERE Username = 't35b'"))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CancelWithoutChangesAsksNothing()
        Dim f = Open()
        Try
            ' Edit acts on whichever user the form loaded at start, since no row is selected
            ' first.
            Kit.Ctl(Of ToolStripButton)(f, "TsEdit").PerformClick()
            ' Leaving every field unchanged: the change detection compares text, not references.
            For Each n In {"txtSysUsr_Name", "txtSysUsr_UsrName", "txtSysUsr_Pwd", "txtSysUsr_ConPwd", "txtSysUsr_Desc"}
                ' Each field's Leave handler runs with a Nothing sender, so these handlers must
                ' not rely on their sender.
                Kit.Invoke(f, n & "_Leave", Nothing, EventArgs.Empty)
            Next
            Using mb As New MsgBoxAnswerer(DialogResult.No)
                Kit.Ctl(Of ToolStripButton)(f, "TsCancel").PerformClick()
                ' With No queued, a wrongly shown discard prompt would not end editing. The
                ' assertion checks that its text never appeared.
                Assert.DoesNotContain("Changes has been made, cancel without saving?", mb.Texts)
            End Using
        Finally
            f.Dispose()
        End Try
    End Sub
    <Fact>
    Public Sub SystemUserReportHoldsTheUsers()
        Kit.Exec("DELETE FROM SystemUser WHERE Username IN ('t35r1','t35r2')")
        ' Positional five-column inserts, so these depend on SystemUser's column order.
        Kit.Exec("INSERT INTO SystemUser VALUES ('t35r1', 'Report One', 'pw', 'Administrator', 'r')",
                 "INSERT INTO SystemUser VALUES ('t35r2', 'Report Two', 'pw', 'Administrator', 'r')")
        Dim f = Open()
        Dim rows As List(Of String) = Nothing, caption As String = Nothing
        ' The toolbar's Report opens 033's viewer modally; its sort form is viewed with its defaults
        ' (all users), then the viewer's grid is read and the viewer closed.
        Dim tmr As New Timer With {.Interval = 200}
        ' The timer is started before the click because PerformClick does not return until the
        ' modal viewer closes. The ticks run inside that modal loop, handling one form per tick.
        AddHandler tmr.Tick, Sub()
                                 For Each o As Form In Application.OpenForms
                                     If Not o.Visible Then Continue For
                                     If o.GetType().Name = "frmRptSort" Then
                                         CType(o.Controls.Find("btnRptSort_View", True)(0), Button).PerformClick() : Return
                                     End If
                                     If o.GetType().Name = "frmReportViewer" AndAlso o.Text.StartsWith("Report :") Then
                                         caption = o.Text
                                         Dim g = CType(o.Controls.Find("VelraVikDataSet_SystemUser", True)(0), DataGridView)
                                         ' Each grid row except the new-row placeholder becomes
                                         ' its trimmed cell texts joined by "|". Convert.ToString
                                         ' turns Nothing or DBNull into an empty string.
                                         rows = (From r As DataGridViewRow In g.Rows Where Not r.IsNewRow
                                                 Select String.Join("|", From c As DataGridViewCell In r.Cells Select Convert.ToString(c.Value).Trim())).ToList()
                                         o.Close() : Return
                                     End If
                                 Next
                             End Sub
        Try
            tmr.Start()
            Kit.Ctl(Of ToolStripButton)(f, "TsReport").PerformClick()
            tmr.Stop()
            ' A null result means the viewer was never reached before the modal loop ended.
            Assert.NotNull(rows)
            Assert.Contains(rows, Function(r) r.StartsWith("t35r1|Report One|"))
            Assert.Contains(rows, Function(r) r.StartsWith("t35r2|Report Two|"))
            ' admin's presence shows the default sort really listed all users.
            Assert.Contains(rows, Function(r) r.StartsWith("admin|"))
        Finally
            tmr.Dispose()
            f.Dispose()
            ' The inserted rows are removed even when an assertion fails.
            Kit.Exec("DELETE FROM SystemUser WHERE Username IN ('t35r1','t35r2')")
        End Try
    End Sub

    ' Opened fresh as the client's Settings > System Users opens it: Add, fill in, Save, with no row
    ' of the grid clicked first.
    <Fact>
    Public Sub AddUserRightAfterOpening_IsSaved()
        ' Clears a t33u left behind by an earlier failed run.
        Kit.Exec("DELETE FROM SystemUser WHERE Username = 't33u'")
        Dim f = Open()
        Try
            Kit.Ctl(Of ToolStripButton)(f, "TsNew").PerformClick()
            Kit.Ctl(Of TextBox)(f, "txtSysUsr_UsrName").Text = "t33u"
            Kit.Ctl(Of TextBox)(f, "txtSysUsr_Name").Text = "Fresh User"
            Kit.Ctl(Of TextBox)(f, "txtSysUsr_Pwd").Text = "pw"
            Kit.Ctl(Of TextBox)(f, "txtSysUsr_ConPwd").Text = "pw"
            Using New MsgBoxAnswerer(DialogResult.Yes)
                Kit.Ctl(Of ToolStripButton)(f, "TsSave").PerformClick()
            End Using
            ' Password is not selected here. The group tag is expected to default to
            ' Administrator.
            Assert.Equal({"t33u|Fresh User|Administrator"}, Kit.Rows("SELECT Username, Name, SysGroupTag FROM SystemUser WHERE Username = 't33u'"))
        Finally
            f.Dispose()
            Kit.Exec("DELETE FROM SystemUser WHERE Username = 't33u'")
        End Try
    End Sub
End Class
