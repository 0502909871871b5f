' 043 Lift: floor selections and individual floor release, opened as the client opens them.
<Collection("Modules")>
Public Class LiftTests

    Private Shared ReadOnly Rights As New ArrayList From {"LFT11", "LFT21", "LFT22", "LFT23", "LFT31", "LFT32", "LFT33"}
    Private Const MF As String = " WHERE (ControllerType < 'A%') "
    Private Const L As String = " (ControllerType = '04' OR ControllerType = '07' OR ControllerType = '0A') "

    ' Floor release: floors 1 and 3 released on the lift reader (unit 7) save FloorRelease and hand
    ' "3,007SUI" + 64 floor flags to SendCmd, the client's QueueCommand.
    <Fact>
    Public Sub FloorReleaseSendsSuiFrame()
        AddReader("Q43L1", "7", "04")
        Exec("DELETE FROM FloorRelease WHERE ReaderTag = 'Q43L1'")
        Dim sent As New List(Of String)
        Using frm As New Lift.frmLift With {.DBPath = Server, .QueryCtrlType_MF = MF, .QueryCtrlType_L = L, .Lift = Rights, .SelTab = 3}
            frm.arrModule = New ArrayList
            frm.SendCmd = Sub(s) sent.Add(s)
            frm.Show()
            Application.DoEvents()
            Dim lifts = Ctl(Of CheckedListBox)(frm, "clbFlrRel_LiftTag")
            lifts.SetItemChecked(lifts.Items.IndexOf("Q43L1"), True)
            Dim floors = Ctl(Of CheckedListBox)(frm, "clbFlrRel_Floor")
            floors.SetItemChecked(1, True)
            floors.SetItemChecked(3, True)
            Ctl(Of ComboBox)(frm, "cboFlrRel_Security").SelectedIndex = 1
            Ctl(Of Button)(frm, "btnFlrRel_Send").PerformClick()
        End Using
        Dim flags As String = "101" & New String("0"c, 61)
        Assert.Equal({"3,007SUI" & flags}, sent.ToArray())
        Dim row = Rows("SELECT Floor01, Floor02 FROM FloorRelease WHERE ReaderTag = 'Q43L1'").Single()
        Assert.Equal(flags, row(0) & row(1))
    End Sub

    ' Floor selections: "1-3,5" is saved as floor flags; a selection a floor zone uses is refused
    ' on delete, an unused one is deleted.
    <Fact>
    Public Sub FloorSelectionSavedAndInUseRefusedOnDelete()
        Exec("DELETE FROM FlrSelection WHERE FlrSelTag LIKE 'Q43%'", "DELETE FROM FlrZone WHERE FlrZoneTag LIKE 'Q43%'")
        Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm As New Lift.frmFlrSelection With {.DBPath = Server, .Lift = Rights}
            frm.arrModule = New ArrayList
            frm.Show()
            Application.DoEvents()
            For Each t In {"Q43FS1", "Q43FS2"}
                CType(Ctl(Of ToolStrip)(frm, "tsFlrSelection").Items("tsbtnFlrSelection_Add"), ToolStripButton).PerformClick()
                Ctl(Of TextBox)(frm, "txtFlrSelection_Tag").Text = t
                Ctl(Of TextBox)(frm, "txtFlrSelection_Floors").Text = "1-3,5"
                CType(Ctl(Of ToolStrip)(frm, "tsFlrSelection").Items("tsbtnFlrSelection_Save"), ToolStripButton).PerformClick()
            Next
            Dim r = Rows("SELECT Flr01, Flr02 FROM FlrSelection WHERE FlrSelTag = 'Q43FS1'").Single()
            Assert.Equal("11101" & New String("0"c, 27), r(0))
            Exec("INSERT INTO FlrZone (FlrZoneTag, MonFlrZone, TueFlrZone, WedFlrZone, ThuFlrZone, FriFlrZone, SatFlrZone, SunFlrZone, HolFlrZone) VALUES ('Q43FZ1', 'Q43FS1', 'NoFloors', 'NoFloors', 'NoFloors', 'NoFloors', 'NoFloors', 'NoFloors', 'NoFloors')")
            mb.Texts.Clear()
            For Each t In {"Q43FS1", "Q43FS2"}
                Ctl(Of TextBox)(frm, "txtFlrSelection_Tag").Text = t
                CType(Ctl(Of ToolStrip)(frm, "tsFlrSelection").Items("tsbtnFlrSelection_Delete"), ToolStripButton).PerformClick()
            Next
            Assert.Contains("Current floor selection is being used, delete will not be proceeded", mb.Texts)
        End Using
        Assert.Equal({"Q43FS1"}, Rows("SELECT FlrSelTag FROM FlrSelection WHERE FlrSelTag LIKE 'Q43%'").Select(Function(x) x(0)).ToArray())
        Exec("DELETE FROM FlrSelection WHERE FlrSelTag LIKE 'Q43%'", "DELETE FROM FlrZone WHERE FlrZoneTag LIKE 'Q43%'")
    End Sub
End Class
