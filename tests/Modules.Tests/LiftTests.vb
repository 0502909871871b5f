' 043 Lift: floor selections and individual floor release, opened as the client opens them.
<Collection("Modules")>
Public Class LiftTests

    ''' <summary>
    ''' Right codes handed to every form here through its Lift property; the forms are only ever
    ''' given this list, so all tests run with the same rights.
    ''' </summary>
    Private Shared ReadOnly Rights As New ArrayList From {"LFT11", "LFT21", "LFT22", "LFT23", "LFT31", "LFT32", "LFT33"}
    ''' <summary>
    ''' Filter texts handed to frmLift as QueryCtrlType_MF and QueryCtrlType_L; L admits controller
    ''' types 04, 07 and 0A, so each reader AddReader adds with type "04" shows in the lift lists.
    ''' </summary>
    Private Const MF As String = " WHERE (ControllerType < 'A%') "
    Private Const L As String = " (ControllerType = '04' OR ControllerType = '07' OR ControllerType = '0A') "

    ''' <summary>Floor zones with all floors Monday to Friday and none on Saturday, Sunday and holidays.</summary>
    Private Shared Sub AddFlrZone(ByVal ParamArray tags() As String)
        ' Inserts by column position, with no DELETE first, so callers clear the tags beforehand;
        ' a tag already present would make Exec throw "SQL failed".
        For Each tag In tags
            ' Eight day values follow the tag, Monday to Friday then Saturday, Sunday and Holiday,
            ' as FloorZonesSaved reads them back from MonFlrZone to HolFlrZone.
            Exec("INSERT INTO FlrZone VALUES ('" & tag & "', 'AllFloors', 'AllFloors', 'AllFloors', 'AllFloors', 'AllFloors', 'NoFloors', 'NoFloors', 'NoFloors')")
        Next
    End Sub

    ' Floor release: floors 1 and 3 released on the lift reader (unit 7) save FloorRelease and hand
    ' "3,007SUI" + 64 floor flags to SendCmd, the client's QueueCommand.
    <Fact>
    Public Sub FloorReleaseSendsSuiFrame()
        ' The Finally removes the reader and its release row even when an assertion fails, so
        ' later runs start without Q43L1.
        Try
            AddReader("Q43L1", "7", "04")
            ' A stale release row would make the Single() below fail, so only the row this run
            ' writes can remain.
            Exec("DELETE FROM FloorRelease WHERE ReaderTag = 'Q43L1'")
            Dim sent As New List(Of String)
            Using frm As New Lift.frmLift With {.DBPath = Server, .QueryCtrlType_MF = MF, .QueryCtrlType_L = L, .Lift = Rights, .SelTab = 3}
                frm.arrModule = New ArrayList
                ' SendCmd is replaced by a lambda that collects each command, so the frame is read
                ' here instead of being queued.
                frm.SendCmd = Sub(s) sent.Add(s)
                frm.Show()
                Application.DoEvents()
                Dim lifts = Ctl(Of CheckedListBox)(frm, "clbFlrRel_LiftTag")
                ' IndexOf gives -1 if the L filter left the reader out of the list, and
                ' SetItemChecked then throws, failing the test early.
                lifts.SetItemChecked(lifts.Items.IndexOf("Q43L1"), True)
                Dim floors = Ctl(Of CheckedListBox)(frm, "clbFlrRel_Floor")
                ' Item index n stands for floor n, so checking items 1 and 3 sets the first and
                ' third of the 64 flags.
                floors.SetItemChecked(1, True)
                floors.SetItemChecked(3, True)
                ' Index 1 is the second choice of the security box, the released state the header
                ' names.
                Ctl(Of ComboBox)(frm, "cboFlrRel_Security").SelectedIndex = 1
                Ctl(Of Button)(frm, "btnFlrRel_Send").PerformClick()
            End Using
            ' Floors 1 and 3 give "101", and 61 zeros fill the flags to 64, one per floor.
            Dim flags As String = "101" & New String("0"c, 61)
            ' Exactly one command is expected; "007" is the reader's unit number 7 padded to three
            ' digits, followed by the same 64 flags.
            Assert.Equal({"3,007SUI" & flags}, sent.ToArray())
            Dim row = Rows("SELECT Floor01, Floor02 FROM FloorRelease WHERE ReaderTag = 'Q43L1'").Single()
            ' The two columns joined give the whole flag string, so the saved row and the sent
            ' frame must agree.
            Assert.Equal(flags, row(0) & row(1))
        Finally
            Exec("DELETE FROM FloorRelease WHERE ReaderTag = 'Q43L1'", "DELETE FROM Reader WHERE ReaderTag = 'Q43L1'")
        End Try
    End Sub

    ' Floor selections: "1-3,5" is saved as floor flags; a selection a floor zone uses is refused
    ' on delete, an unused one is deleted.
    <Fact>
    Public Sub FloorSelectionSavedAndInUseRefusedOnDelete()
        ' Leftovers from an earlier run are cleared first, so the Single() at the check and the
        ' final count see only this run's rows.
        Exec("DELETE FROM FlrSelection WHERE FlrSelTag LIKE 'Q43%'", "DELETE FROM FlrZone WHERE FlrZoneTag LIKE 'Q43%'")
        ' MsgBoxAnswerer answers Yes to each confirmation and records every message text in
        ' mb.Texts.
        Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm As New Lift.frmFlrSelection With {.DBPath = Server, .Lift = Rights}
            frm.arrModule = New ArrayList
            frm.Show()
            Application.DoEvents()
            For Each t In {"Q43FS1", "Q43FS2"}
                ' Toolbar buttons are found by item name in tsFlrSelection and cast to
                ' ToolStripButton so PerformClick can be called on them.
                CType(Ctl(Of ToolStrip)(frm, "tsFlrSelection").Items("tsbtnFlrSelection_Add"), ToolStripButton).PerformClick()
                Ctl(Of TextBox)(frm, "txtFlrSelection_Tag").Text = t
                Ctl(Of TextBox)(frm, "txtFlrSelection_Floors").Text = "1-3,5"
                CType(Ctl(Of ToolStrip)(frm, "tsFlrSelection").Items("tsbtnFlrSelection_Save"), ToolStripButton).PerformClick()
            Next
            Dim r = Rows("SELECT Flr01, Flr02 FROM FlrSelection WHERE FlrSelTag = 'Q43FS1'").Single()
            ' "1-3,5" becomes flags for floors 1, 2, 3 and 5: "11101", then 27 zeros, 32 flags in
            ' Flr01; Flr02 is read but not checked.
            Assert.Equal("11101" & New String("0"c, 27), r(0))
            ' The zone uses Q43FS1 on Monday only; one day is enough to make that selection in
            ' use, while Q43FS2 stays unused.
            Exec("INSERT INTO FlrZone (FlrZoneTag, MonFlrZone, TueFlrZone, WedFlrZone, ThuFlrZone, FriFlrZone, SatFlrZone, SunFlrZone, HolFlrZone) VALUES ('Q43FZ1', 'Q43FS1', 'NoFloors', 'NoFloors', 'NoFloors', 'NoFloors', 'NoFloors', 'NoFloors', 'NoFloors')")
            ' Clearing the texts leaves only the messages the two deletes raise for the Contains
            ' check.
            mb.Texts.Clear()
            For Each t In {"Q43FS1", "Q43FS2"}
                Ctl(Of TextBox)(frm, "txtFlrSelection_Tag").Text = t
                CType(Ctl(Of ToolStrip)(frm, "tsFlrSelection").Items("tsbtnFlrSelection_Delete"), ToolStripButton).PerformClick()
            Next
            ' The refusal for Q43FS1 must have been shown; Q43FS2 raises no such text.
            Assert.Contains("Current floor selection is being used, delete will not be proceeded", mb.Texts)
        End Using
        ' After the form is disposed only Q43FS1 remains: Q43FS2 was deleted and Q43FS1 was
        ' refused.
        Assert.Equal({"Q43FS1"}, Rows("SELECT FlrSelTag FROM FlrSelection WHERE FlrSelTag LIKE 'Q43%'").Select(Function(x) x(0)).ToArray())
        Exec("DELETE FROM FlrSelection WHERE FlrSelTag LIKE 'Q43%'", "DELETE FROM FlrZone WHERE FlrZoneTag LIKE 'Q43%'")
    End Sub

    ' Floor zones: two zones saved through the zone editor (the day tags the floor-selection picker
    ' hands back through UpdateFloorZone) are written to FlrZone.
    <Fact>
    Public Sub FloorZonesSaved()
        Exec("DELETE FROM FlrZone WHERE FlrZoneTag LIKE 'Q43%'")
        Try
            For Each z In {"Q43Z1", "Q43Z2"}
                ' Each zone gets its own editor in mode 1 with no FlrZoneTag set; the tag is typed
                ' into the text box instead.
                Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm As New Lift.frmFloorZone_Info With {.DBPath = Server, .WhichMode = 1}
                    frm.Show()
                    Ctl(Of TextBox)(frm, "txtFloorZone_Tag").Text = z
                    ' Days 1 to 8 run Monday to Holiday: d = 5 (Friday) gets AllFloors, and d = 6,
                    ' 7, 8 (Saturday, Sunday, Holiday) get NoFloors.
                    For d As Integer = 1 To 8
                        frm.UpdateFloorZone(d, If(d <= 5, "AllFloors", "NoFloors"))
                    Next
                    Ctl(Of Button)(frm, "btnFloorZone_OK").PerformClick()
                End Using
            Next
            ' Monday and Friday check one side of the d <= 5 split, Saturday and Holiday the
            ' other.
            Assert.Equal({"Q43Z1,AllFloors,AllFloors,NoFloors,NoFloors", "Q43Z2,AllFloors,AllFloors,NoFloors,NoFloors"},
                         Rows("SELECT FlrZoneTag, MonFlrZone, FriFlrZone, SatFlrZone, HolFlrZone FROM FlrZone WHERE FlrZoneTag LIKE 'Q43%' ORDER BY FlrZoneTag").Select(Function(r) String.Join(",", r)).ToArray())
        Finally
            Exec("DELETE FROM FlrZone WHERE FlrZoneTag LIKE 'Q43%'")
        End Try
    End Sub

    ' Floor zones: saving a zone that a lift uses keeps each of the lift's floor selections in its
    ' set number, also for the lift's zone in set 30.
    <Fact>
    Public Sub FloorZoneSaveKeepsLiftSelectionSets()
        ' Rows are removed links first, then zones, selections and the reader; the same lambda
        ' runs before the test and in the Finally.
        Dim clean = Sub() Exec("DELETE FROM LiftFlrSelection WHERE LiftTag = 'Q43L4'", "DELETE FROM LiftFlrZone WHERE LiftTag = 'Q43L4'",
                               "DELETE FROM FlrZone WHERE FlrZoneTag LIKE 'Q43%'", "DELETE FROM FlrSelection WHERE FlrSelTag LIKE 'Q43%'",
                               "DELETE FROM Reader WHERE ReaderTag = 'Q43L4'")
        clean()
        Try
            AddReader("Q43L4", "9", "04")
            For Each n In {"1", "2"}
                ' For n = 1 and 2, selection Q43Sn flags floor 1 only, and zone Q43Zn uses Q43Sn
                ' on all eight days through Repeat(…, 8).
                Exec("INSERT INTO FlrSelection VALUES ('Q43S" & n & "', '1" & New String("0"c, 31) & "', '" & New String("0"c, 32) & "', '', '')",
                     "INSERT INTO FlrZone VALUES ('Q43Z" & n & "'" & String.Concat(Enumerable.Repeat(", 'Q43S" & n & "'", 8)) & ")")
            Next
            ' Q43Z1 sits in set 30 and Q43Z2 in set 03, while the selections hold sets 03 and 04;
            ' these numbers must survive the save.
            Exec("INSERT INTO LiftFlrZone VALUES ('Q43L4', '30', 'Q43Z1')", "INSERT INTO LiftFlrZone VALUES ('Q43L4', '03', 'Q43Z2')",
                 "INSERT INTO LiftFlrSelection VALUES ('Q43L4', 'Q43S1', '03')", "INSERT INTO LiftFlrSelection VALUES ('Q43L4', 'Q43S2', '04')")
            ' Mode 2 with FlrZoneTag opens the existing zone Q43Z2, and OK saves it unchanged.
            Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm As New Lift.frmFloorZone_Info With {.DBPath = Server, .WhichMode = 2, .FlrZoneTag = "Q43Z2"}
                frm.Show()
                Ctl(Of Button)(frm, "btnFloorZone_OK").PerformClick()
            End Using
            ' Each selection keeps its set number: Q43S1 stays 03 and Q43S2 stays 04.
            Assert.Equal({"Q43S1,03", "Q43S2,04"}, Rows("SELECT FlrSelTag, LiftSelSetNo FROM LiftFlrSelection WHERE LiftTag = 'Q43L4' AND FlrSelTag LIKE 'Q43%' ORDER BY FlrSelTag").Select(Function(r) String.Join(",", r)).ToArray())
        Finally
            clean()
        End Try
    End Sub

    ' Floor zones: Edit opens the zone of the current row, also when that row was reached without a
    ' click (with the keyboard).
    <Fact>
    Public Sub FloorZoneEditOpensCurrentRowsZone()
        Exec("DELETE FROM FlrZone WHERE FlrZoneTag LIKE 'Q43%'")
        Try
            AddFlrZone("Q43Z1")
            Dim opened As String = Nothing
            ' OnDialog records the FlrZoneTag of the first visible frmFloorZone_Info and closes
            ' it, so the modal Edit returns instead of hanging.
            Using mb As New MsgBoxAnswerer(), dlg As New OnDialog(Of Lift.frmFloorZone_Info)(Sub(d) opened = d.FlrZoneTag),
                  frm As New Lift.frmFloorZone With {.DBPath = Server, .Lift = Rights, .User = "admin"}
                frm.arrModule = New ArrayList
                frm.Show()
                Application.DoEvents()
                Dim grid = Ctl(Of DataGridView)(frm, "dgvFloorzone")
                ' Setting CurrentCell in code moves the row with no click, as the keyboard would;
                ' Single() throws unless exactly one row holds Q43Z1.
                grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells(0).Value.ToString() = "Q43Z1").Cells(0)
                CType(Ctl(Of ToolStrip)(frm, "tsFZ").Items("tsbtnFlrZone_Edit"), ToolStripButton).PerformClick()
            End Using
            ' opened stays Nothing if the editor never appeared, which fails here.
            Assert.Equal("Q43Z1", opened)
        Finally
            Exec("DELETE FROM FlrZone WHERE FlrZoneTag LIKE 'Q43%'")
        End Try
    End Sub

    ' Lift zones and lift access: two floor zones ticked for the lift reader get set numbers 03 and
    ' 04 in LiftFlrZone; a lift access per zone on that reader is saved with the zone's set number.
    <Fact>
    Public Sub LiftZonesAndLiftAccessSaved()
        ' Besides links, zones and the reader, the audit rows whose description names Q43LA are
        ' removed, so saved accesses leave no trace between runs.
        Dim clean = Sub() Exec("DELETE FROM LiftAccessibility WHERE LiftAccTag LIKE 'Q43%'", "DELETE FROM LiftFlrZone WHERE LiftTag = 'Q43L2'",
                               "DELETE FROM LiftFlrSelection WHERE LiftTag = 'Q43L2'", "DELETE FROM FlrZone WHERE FlrZoneTag LIKE 'Q43%'",
                               "DELETE FROM Reader WHERE ReaderTag = 'Q43L2'", "DELETE FROM AuditTrail WHERE Description LIKE '%Q43LA%'")
        clean()
        Try
            AddReader("Q43L2", "8", "04")
            AddFlrZone("Q43Z1", "Q43Z2")
            Using mb As New MsgBoxAnswerer(DialogResult.Yes), sel As New Lift.frmLiftzoneSelect With {.DBPath = Server, .CurrentLiftTag = "Q43L2"}
                sel.Show()
                Dim clb = Ctl(Of CheckedListBox)(sel, "clbLiftzoneSelect")
                For Each z In {"Q43Z1", "Q43Z2"}
                    ' Each zone is selected and then ticked, as a user clicking it would do.
                    clb.SelectedIndex = clb.Items.IndexOf(z)
                    clb.SetItemChecked(clb.SelectedIndex, True)
                Next
                Ctl(Of Button)(sel, "btnLiftzoneSelect_OK").PerformClick()
            End Using
            ' The two ticked zones get set numbers 03 and 04: 03 for Q43Z1 and 04 for Q43Z2.
            Assert.Equal({"03,Q43Z1", "04,Q43Z2"}, Rows("SELECT LiftZoneSetNo, FlrZoneTag FROM LiftFlrZone WHERE LiftTag = 'Q43L2' AND FlrZoneTag LIKE 'Q43%' ORDER BY LiftZoneSetNo").Select(Function(r) String.Join(",", r)).ToArray())

            Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm As New Lift.frmLift With {.DBPath = Server, .QueryCtrlType_MF = MF, .QueryCtrlType_L = L, .Lift = Rights, .SelTab = 2, .User = "admin"}
                frm.arrModule = New ArrayList
                frm.Show()
                Application.DoEvents()
                For Each pair In {({"Q43LA1", "Q43Z1"}), ({"Q43LA2", "Q43Z2"})}
                    ' Press is used because PerformClick under Mono drops clicks on buttons in
                    ' SplitContainer panels.
                    Press(Ctl(Of Button)(frm, "btnLiftAcc_New"))
                    Ctl(Of TextBox)(frm, "txtLiftAcc_Tag").Text = pair(0)
                    Dim lifts = Ctl(Of ListBox)(frm, "lstLiftAcc_Lift")
                    lifts.SelectedItem = "Q43L2"
                    ' The lift must be selected before the zone, because the zone list belongs to
                    ' the chosen lift.
                    Ctl(Of ListBox)(frm, "lstLiftAcc_LZone").SelectedItem = pair(1)
                    Press(Ctl(Of Button)(frm, "btnLiftAcc_Add"))
                    Press(Ctl(Of Button)(frm, "btnLiftAcc_Save"))
                Next
            End Using
            ' Each access carries its zone's set number: Q43LA1 with Q43Z1 gets 03, and Q43LA2
            ' with Q43Z2 gets 04.
            Assert.Equal({"Q43LA1,03", "Q43LA2,04"}, Rows("SELECT LiftAccTag, LiftZoneSetNo FROM LiftAccessibility WHERE LiftAccTag LIKE 'Q43%' AND LiftTag = 'Q43L2' ORDER BY LiftAccTag").Select(Function(r) String.Join(",", r)).ToArray())
        Finally
            clean()
        End Try
    End Sub

    ' Lift zones: Edit opens the zone picker for the lift of the current row, also when that row was
    ' reached without a click (with the keyboard).
    <Fact>
    Public Sub LiftZoneEditOpensCurrentRowsLift()
        Dim clean = Sub() Exec("DELETE FROM Reader WHERE ReaderTag IN ('Q43L5', 'Q43L6')")
        clean()
        Try
            AddReader("Q43L5", "11", "04")
            ' A second reader gives the grid more than one row, so the last row chosen below can
            ' differ from the one selected first.
            AddReader("Q43L6", "12", "04")
            Dim opened As String = Nothing
            Using mb As New MsgBoxAnswerer(), dlg As New OnDialog(Of Lift.frmLiftzoneSelect)(Sub(d) opened = d.CurrentLiftTag),
                  frm As New Lift.frmLift With {.DBPath = Server, .QueryCtrlType_MF = MF, .QueryCtrlType_L = L, .Lift = Rights, .SelTab = 1}
                frm.arrModule = New ArrayList
                frm.Show()
                Application.DoEvents()
                Dim grid = Ctl(Of DataGridView)(frm, "dgvLiftzone")
                ' The last row is made current without a click, so Edit must follow CurrentCell
                ' rather than a clicked row.
                grid.CurrentCell = grid.Rows(grid.RowCount - 1).Cells(0)
                Dim lift As String = grid.CurrentCell.Value.ToString()
                Press(Ctl(Of Button)(frm, "btnFloorzone_Edit"))
                ' The check runs inside the Using, while the OnDialog that set opened still
                ' exists.
                Assert.Equal(lift, opened)
            End Using
        Finally
            clean()
        End Try
    End Sub

    ' Lift zones: a zone of the lift that the list hides as a visitor zone leaves the lift's other
    ' zones listed and ticked.
    <Fact>
    Public Sub LiftZoneListGoesOnAfterHiddenVisitorZone()
        Dim clean = Sub() Exec("DELETE FROM FlrZone WHERE FlrZoneTag IN ('FZ_VisitorLV01', 'FZ_VisitorLV02', 'Q43Z1')")
        clean()
        Try
            ' The FZ_Visitor zones stand for the visitor zones the picker hides from its list.
            AddFlrZone("FZ_VisitorLV01", "FZ_VisitorLV02", "Q43Z1")
            Using mb As New MsgBoxAnswerer(), sel As New Lift.frmLiftzoneSelect With {.DBPath = Server, .CurrentLiftTag = "Q43L2"}
                ' Liftzone is filled before Show, so loading the list meets the hidden
                ' FZ_VisitorLV02 before Q43Z1.
                sel.Liftzone.AddRange({"FZ_VisitorLV02", "Q43Z1"})
                sel.Show()
                ' Q43Z1 must still be ticked after the hidden visitor zone.
                Assert.Contains("Q43Z1", Ctl(Of CheckedListBox)(sel, "clbLiftzoneSelect").CheckedItems.Cast(Of Object)().Select(Function(x) x.ToString()))
            End Using
        Finally
            clean()
        End Try
    End Sub

    ' Lift access: the floor-selection tree lists Monday to Sunday, then Holiday, each day under
    ' its own floors from the lift zone (FS_LevelNN is floor NN).
    <Fact>
    Public Sub FloorTreeShowsEachDaysFloors()
        Dim clean = Sub() Exec("DELETE FROM LiftFlrZone WHERE LiftTag = 'Q43L3'", "DELETE FROM FlrZone WHERE FlrZoneTag = 'Q43ZD'",
                               "DELETE FROM Reader WHERE ReaderTag = 'Q43L3'")
        clean()
        Try
            AddReader("Q43L3", "10", "04")
            ' Zone Q43ZD gives each day a different selection, FS_Level01 for Monday up to
            ' FS_Level08 for Holiday, and is linked to Q43L3 in set 03.
            Exec("INSERT INTO FlrZone VALUES ('Q43ZD', 'FS_Level01', 'FS_Level02', 'FS_Level03', 'FS_Level04', 'FS_Level05', 'FS_Level06', 'FS_Level07', 'FS_Level08')",
                 "INSERT INTO LiftFlrZone (LiftTag, LiftZoneSetNo, FlrZoneTag) VALUES ('Q43L3', '03', 'Q43ZD')")
            Using mb As New MsgBoxAnswerer(DialogResult.OK), frm As New Lift.frmLift With {.DBPath = Server, .QueryCtrlType_MF = MF, .QueryCtrlType_L = L, .Lift = Rights, .SelTab = 2}
                frm.arrModule = New ArrayList
                frm.Show()
                Application.DoEvents()
                Press(Ctl(Of Button)(frm, "btnLiftAcc_New"))
                Ctl(Of ListBox)(frm, "lstLiftAcc_Lift").SelectedItem = "Q43L3"
                Ctl(Of ListBox)(frm, "lstLiftAcc_LZone").SelectedItem = "Q43ZD"
                ' Each top node is a day; its first grandchild is that day's first floor, so
                ' Monday with FS_Level01 reads "Monday=1".
                Dim days = Ctl(Of TreeView)(frm, "tvLiftAcc_FlrSel").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text & "=" & n.Nodes(0).Nodes(0).Text).ToArray()
                Assert.Equal({"Monday=1", "Tuesday=2", "Wednesday=3", "Thursday=4", "Friday=5", "Saturday=6", "Sunday=7", "Holiday=8"}, days)
            End Using
        Finally
            clean()
        End Try
    End Sub
End Class
