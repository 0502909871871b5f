''' <summary>The four forms the client's menus open that no other part holds (052-055).</summary>
Public Class ClientFormsTests
    Implements IDisposable

    Public Sub New()
        Cleanup()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Cleanup()
    End Sub

    Private Sub Cleanup()
        ' Test rows are matched by the Q12 prefix (lower case for user names) and audit rows by
        ' the shared test user, so this one cleanup covers every test in the class.
        Exec("DELETE FROM TerminalServer WHERE TermSvrTag LIKE 'Q12%'", "DELETE FROM Area WHERE AreaTag LIKE 'Q12%'",
             "DELETE FROM Reader WHERE ReaderTag LIKE 'Q12%'", "DELETE FROM FloorPlan WHERE FlrPlanTag LIKE 'Q12%'", "DELETE FROM SystemGroup WHERE SysGroupTag LIKE 'Q12%'",
             "DELETE FROM SystemUser WHERE Username LIKE 'q12%'", "DELETE FROM AuditTrail WHERE SystemUser = '" & User & "'")
    End Sub

    <Fact>
    Public Sub TerminalServersAreAddedEditedAndDeleted()
        Dim f As New frmTerminalSvr.frmTermSvr With {.DBPath = Server, .CrtUser = User}
        ' mb.Texts collects the message texts the form shows, and the assertion at the end reads
        ' them before the answerer is disposed.
        Using mb As New MsgBoxAnswerer(DialogResult.Yes)
            f.Show()
            ' Add followed straight by Save, with every box empty, is what raises the validation
            ' message asserted below. The final row and audit checks show that no row and no audit
            ' entry come from it.
            Click(f, "btnAdd") : Click(f, "btnSave")
            ' Each entry packs a tag and its address, and the two are split at the bar.
            For Each t In {"Q12A|127.0.0.31", "Q12B|127.0.0.32"}
                Click(f, "btnAdd")
                Ctl(Of TextBox)(f, "txtTag").Text = t.Split("|"c)(0)
                Ctl(Of TextBox)(f, "txtIP").Text = t.Split("|"c)(1)
                Ctl(Of TextBox)(f, "txtDesc").Text = "Lobby"
                Click(f, "btnSave")
            Next
            ' Selecting Q12A loads it into the boxes, so the next Save edits that row instead of
            ' adding one.
            SelectItem(f, "lstTermSvr", "Q12A")
            Ctl(Of TextBox)(f, "txtIP").Text = "127.0.0.33"
            Click(f, "btnSave")
            SelectItem(f, "lstTermSvr", "Q12B")
            Click(f, "btnDelete")
            f.Close()
            Assert.Contains(mb.Texts, Function(m) m.StartsWith("Enter a valid IP address"))
        End Using
        ' Only Q12A is left, with the address from the edit. Q12B is gone after the delete.
        Assert.Equal({"Q12A|127.0.0.33|Lobby"}, Rows("SELECT TermSvrTag, IPAddr, Description FROM TerminalServer WHERE TermSvrTag LIKE 'Q12%'"))
        ' There is one audit entry for each successful add, edit and delete, in the order of the
        ' actions, and none for the refused empty save.
        Assert.Equal({"Terminal server <Q12A> added", "Terminal server <Q12B> added", "Terminal server <Q12A> editted", "Terminal server <Q12B> deleted"},
                     Audit("frmTermSvr"))
    End Sub

    <Fact>
    Public Sub AreasAreAddedEditedDeletedAndSetOnTheirReaders()
        Exec("INSERT INTO Reader (ReaderTag, UnitNo, ControllerType, Description, AreaIn, AreaOut, PINOffset, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, InhibitAccess, " &
             "CardDatabase, CardPIN, DoorSensor, EventType, EventDuration, KeypadType, FloorPlan, DoorOpenTime, CommType, TermSvrTag, SecurityStatus, EnPBTZ, UnPBTZ) " &
             "VALUES ('Q12R', '61', '02', '', '', '', '0', '05', 'FreeAccTZ', '0', 'NoAccTZ', '0', '0', '1', '0', '0', '0', '00', '0', 'Main', '10', '2', 'TS1', '0', '00', '00')")
        ' cboFlrPlan can only offer a floor plan that exists. The map column gets a one-byte value
        ' because only the tag is used here.
        Exec("INSERT INTO FloorPlan (FlrPlanTag, FlrPlanDesc, FlrPlanMap) VALUES ('Q12P', 'Test floor', 0x00)")
        Dim plan As String = "Q12P"
        Dim f As New frmArea.frmArea With {.DBPath = Server, .User = User, .QueryCtrltype_MF = " WHERE (ControllerType < 'A%') ", .UsrAccRght = New ArrayList From {"MAP20"}}
        Using mb As New MsgBoxAnswerer(DialogResult.Yes)
            f.Show()
            Click(f, "btnAdd") : Click(f, "btnSave")
            For Each t In {"Q12X", "Q12Y"}
                Click(f, "btnAdd")
                Ctl(Of TextBox)(f, "txtTag").Text = t
                Ctl(Of TextBox)(f, "txtDesc").Text = "Hall"
                Ctl(Of ComboBox)(f, "cboFlrPlan").SelectedItem = plan
                ' Only Q12X is ticked as the In area of reader Q12R. Saving it therefore writes
                ' Q12X into that reader's AreaIn and leaves AreaOut empty.
                If t = "Q12X" Then Ctl(Of CheckedListBox)(f, "clbIn").SetItemChecked(Ctl(Of CheckedListBox)(f, "clbIn").Items.IndexOf("Q12R"), True)
                Click(f, "btnSave")
            Next
            SelectItem(f, "lstArea", "Q12X")
            Ctl(Of TextBox)(f, "txtDesc").Text = "Main hall"
            Click(f, "btnSave")
            SelectItem(f, "lstArea", "Q12Y")
            Click(f, "btnDelete")
            f.Close()
            Assert.Contains(mb.Texts, Function(m) m.StartsWith("Tag of the area cannot be left empty"))
        End Using
        Assert.Equal({"Q12X|Main hall|" & plan}, Rows("SELECT AreaTag, AreaDesc, FlrPlanTag FROM Area WHERE AreaTag LIKE 'Q12%'"))
        ' COALESCE treats a NULL AreaOut as empty, so the row matches whether the form writes NULL
        ' or an empty string.
        Assert.Equal({"Q12X"}, Rows("SELECT AreaIn FROM Reader WHERE ReaderTag = 'Q12R' AND COALESCE(AreaOut, '') = ''"))
        Assert.Equal({"Area <Q12X> added", "Area <Q12Y> added", "Area <Q12X> editted", "Area <Q12Y> deleted"}, Audit("frmArea"))
    End Sub

    <Fact>
    Public Sub SystemGroupsKeepTheirRightsAndAGroupInUseStays()
        Dim f As New frmSysGroupSettings.frmSysGroupSettings With {.DBPath = Server, .CrtUser = User, .arrModule = New ArrayList From {"Demo"}}
        ' Rights are listed as a code, a space and a label, so an item is found by its code
        ' prefix. A code that is not listed gives index -1, and SetItemChecked then throws.
        Dim Tick = Sub(code As String, state As Boolean)
                       Dim clb = Ctl(Of CheckedListBox)(f, "clbRights")
                       clb.SetItemChecked(clb.Items.Cast(Of String)().ToList().FindIndex(Function(s) s.StartsWith(code & " ")), state)
                   End Sub
        Using mb As New MsgBoxAnswerer(DialogResult.Yes, DialogResult.Yes)
            f.Show()
            Click(f, "btnAdd") : Tick("CRD11", True) : Click(f, "btnSave")
            For Each t In {"Q12G", "Q12H"}
                Click(f, "btnAdd")
                Ctl(Of TextBox)(f, "txtTag").Text = t
                Tick("CRD11", True) : Tick("CRD12", True)
                Click(f, "btnSave")
            Next
            SelectItem(f, "lstGroup", "Q12G")
            ' After this save Q12G holds CRD11 and MAP20: CRD12 is unticked and MAP20 is added.
            Tick("CRD12", False) : Tick("MAP20", True)
            Click(f, "btnSave")
            ' The user is inserted only after the edits. The delete of Q12G is then refused
            ' because a user belongs to it, while Q12H, which no user holds, is deleted.
            Exec("INSERT INTO SystemUser (Username, Name, Password, SysGroupTag) VALUES ('q12op', 'Operator', 'x', 'Q12G')")
            SelectItem(f, "lstGroup", "Q12G") : Click(f, "btnDelete")
            SelectItem(f, "lstGroup", "Q12H") : Click(f, "btnDelete")
            f.Close()
            Assert.Contains(mb.Texts, Function(m) m.StartsWith("Tag of the system group cannot be left empty"))
            Assert.Contains("The system group is being used. Delete will not be proceeded.", mb.Texts)
        End Using
        ' SystemGroup keeps one row per ticked right. The kept group has exactly two rows and the
        ' deleted Q12H has none.
        Assert.Equal({"Q12G|CRD11", "Q12G|MAP20"}, Rows("SELECT SysGroupTag, GroupFunction FROM SystemGroup WHERE SysGroupTag LIKE 'Q12%' ORDER BY GroupFunction"))
        ' The refused delete of Q12G leaves no audit entry.
        Assert.Equal({"System group <Q12G> added", "System group <Q12H> added", "System group <Q12G> editted", "System group <Q12H> deleted"}, Audit("frmSysGroupSettings"))
    End Sub

    <Fact>
    Public Sub AboutShowsTheLicenceAndModules()
        ' No database is involved. The test only checks that the licence text and module names it
        ' passes in reach the label and the list.
        Dim f As New frmAbout With {.arrModule = New ArrayList From {"Door", "Lift"}, .LicenseType = "Single Bus Version 0110000"}
        f.Show()
        Assert.Equal("Single Bus Version 0110000", Ctl(Of Label)(f, "lblLicense").Text)
        Assert.Equal({"Door", "Lift"}, Ctl(Of ListBox)(f, "lstModules").Items.Cast(Of String)())
        f.Close()
    End Sub
End Class
