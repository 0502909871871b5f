''' <summary>Doors on two floor plans of the client (044 frmMain with 029): Edit Reader's Save, a door's right-click after
''' New Door, Back / History, a door node's Edit Reader and Map Design's plan description, with Q52 rows.</summary>
Public Class FloorPlanDoorsTests
    Implements IDisposable

    Private ReadOnly main As BridaTo.frmMain
    Private ReadOnly Tree As TreeView

    ''' <summary>Plans Q52P1 ("First", a 2x2 image, doors Q52D1 and Q52D2) and Q52P2 ("Second", 3x3, door Q52D3), then the client's tree.</summary>
    Public Sub New()
        ' Cleanup first removes Q52 rows an aborted run may have left.
        Cleanup()
        Exec("INSERT INTO TerminalServer (TermSvrTag, IPAddr, Description) VALUES ('LAN/TCP 52', '127.0.0.52', '')")
        ' Each entry is "door|unit|plan"; the icon's X is the unit followed by 0 (10, 20, 30) and
        ' Y is 10, which the Edit Reader test later expects unchanged.
        For Each d In {"Q52D1|1|Q52P1", "Q52D2|2|Q52P1", "Q52D3|3|Q52P2"}
            Dim p = d.Split("|"c)
            ReportsEventSetupTermSvrTests.AddDoor(p(0), p(1), "01", "LAN/TCP 52")
            Exec("INSERT INTO FloorDeviceMap (FlrPlanTag, DeviceTag, DeviceType, FlrCoX, FlrCoY, DevEnable) VALUES ('" & p(2) & "', '" & p(0) & "', 'R', '" & p(1) & "0', '10', '1')")
        Next
        main = NewMain()
        Tree = Ctl(Of TreeView)(main, "tvMain_Map")
        ' MaxReader is set as text to "99".
        SetField(main, "MaxReader", "99")
        For Each p In {"Q52P1|2|First", "Q52P2|3|Second"}
            ' The second field gives the width (Q52P1 2, Q52P2 3) and the height is 2; OnPlan uses
            ' the width to tell which plan's image is shown.
            Using bmp As New Drawing.Bitmap(CInt(p.Split("|"c)(1)), 2), outp As New MemoryStream
                bmp.Save(outp, Drawing.Imaging.ImageFormat.Bmp)
                Call0(main, "SaveFloorPlan", p.Split("|"c)(0), p.Split("|"c)(2), outp.ToArray())
            End Using
        Next
        main.Show()
        ' LoadFloorPlan runs after the plans are saved and the window shown, so the tree holds
        ' both plans.
        Call0(main, "LoadFloorPlan")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The window is disposed before its rows are deleted.
        main.Dispose()
        Cleanup()
    End Sub

    Private Sub Cleanup()
        Exec("DELETE FROM Reader WHERE ReaderTag LIKE 'Q52%'", "DELETE FROM FloorDeviceMap WHERE DeviceTag LIKE 'Q52%'",
             "DELETE FROM FloorPlan WHERE FlrPlanTag LIKE 'Q52%'", "DELETE FROM TerminalServer WHERE IPAddr = '127.0.0.52'",
             "DELETE FROM AuditTrail WHERE SystemUser = '" & User & "'")
    End Sub

    ''' <summary>Fills the reader dialog with that title and presses Save, from a timer; a dialog loop still running 15 s after Save
    ''' is ended by an exception from the timer.</summary>
    Private Shared Function SaveReader(ByVal Title As String, ByVal Fill As Action(Of Form)) As Timer
        ' A Date variable starts at Nothing (its minimum value), which marks "Save not pressed
        ' yet".
        Dim saved As Date
        ' A Windows Forms timer ticks on the UI thread, also inside ShowDialog's modal loop, which
        ' lets it drive the modal reader dialog.
        Dim drv As New Timer With {.Interval = 200}
        AddHandler drv.Tick, Sub()
                                 ' The title tells the Edit Reader dialog from the New Reader one,
                                 ' since both are frmDevReader.
                                 Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType().Name = "frmDevReader" AndAlso x.Visible AndAlso x.Text = Title)
                                 ' Fill and Save run once only; later ticks merely watch the 15 s
                                 ' limit.
                                 If saved = Nothing AndAlso f IsNot Nothing Then
                                     saved = Now
                                     Fill(f)
                                     Click(f, "btnDevRdr_Save")
                                     ' A transaction shown meanwhile pumps the window's messages, as DisplayTransaction does.
                                     Application.DoEvents()
                                 ElseIf saved <> Nothing AndAlso (Now - saved).TotalSeconds > 15 Then
                                     ' Stopping before the throw leaves Enabled False, which a
                                     ' test can check even when a Catch in the code under test
                                     ' swallows the exception.
                                     drv.Stop()
                                     Throw New TimeoutException("ShowDialog did not return after Save")
                                 End If
                             End Sub
        drv.Start()
        ' The timer is returned running; the caller's Using disposes it, which stops it.
        Return drv
    End Function

    <Fact>
    Public Sub EditReadersSaveReturnsToTheClientWhichReloadsItsReaders()
        ' Nodes(0) is the root, and Nodes("Q52P1") finds its child by key.
        Tree.SelectedNode = Tree.Nodes(0).Nodes("Q52P1")
        SetField(main, "CurrentDevTag", "Q52D1")
        Using mb As New MsgBoxAnswerer(), drv = SaveReader("Edit Reader", Sub(f) Ctl(Of TextBox)(f, "txtDevRdr_LRTime").Text = "07")
            ' The handler shows the dialog modally, so this call returns only after the timer has
            ' pressed Save and the dialog has closed.
            Call0(main, "tsmiMain_EditRdr_Click", Nothing, EventArgs.Empty)
            Assert.Equal({"Reader has successfully updated."}, mb.Texts)
        End Using
        Assert.Equal({"07"}, Rows("SELECT LockReleaseTime FROM Reader WHERE ReaderTag = 'Q52D1'"))
        Assert.Contains("Q52D1", CType(GetField(main, "ReaderTag"), ArrayList).Cast(Of String))
    End Sub

    <Fact>
    Public Sub AfterNewDoorARightClickedIconIsTheDoorDeleteReaderRemoves()
        ' Map Design is switched on, then a right-click on the plan's first child node readies the
        ' New Door command.
        Call0(main, "tsmMain_MapDesign_Click", Nothing, EventArgs.Empty)
        Tree.SelectedNode = Tree.Nodes(0).Nodes("Q52P1")
        Call0(main, "tvMain_Map_TreeNodeMouseClick", Tree, New TreeNodeMouseClickEventArgs(Tree.SelectedNode.Nodes(0), MouseButtons.Right, 1, 0, 0))
        ' New Door Q52D4 on the same terminal server, saved: the door list is rebuilt.
        Using mb As New MsgBoxAnswerer(), drv = SaveReader("New Reader", Sub(f)
                                                                             Ctl(Of TextBox)(f, "txtDevRdr_RdrTag").Text = "Q52D4"
                                                                             Ctl(Of ComboBox)(f, "cboDevRdr_CommType").SelectedItem = "Terminal Server"
                                                                             Ctl(Of ComboBox)(f, "cboDevRdr_TS").SelectedItem = "LAN/TCP 52"
                                                                             Ctl(Of ComboBox)(f, "cboDevRdr_RdrType").SelectedItem = "DAC100"
                                                                         End Sub)
            Call0(main, "btnMain_Map_NewDoor_Click", Nothing, EventArgs.Empty)
            Assert.Equal({"Reader has successfully saved."}, mb.Texts)
            ' Enabled stays True unless the 15 s branch stopped the timer.
            Assert.True(drv.Enabled, "ShowDialog did not return after Save")   ' CreateReader's Catch takes the timer's exception
        End Using
        Assert.Equal("Q52P1", Tree.SelectedNode?.Text)
        ' Door icons are PictureBoxes on the map whose Tag is the door tag; Single throws unless
        ' exactly one is Q52D2.
        Dim icon = Ctl(Of PictureBox)(main, "picboxMain").Controls.OfType(Of PictureBox)().Single(Function(c) CStr(c.Tag) = "Q52D2")
        Dim right As New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)
        ' Down then Up with the right button, as a real click sends them, makes Q52D2 the current
        ' device.
        Call0(main, "DevIconMouseDown", icon, right)
        Call0(main, "DevIconMouseUp", icon, right)
        Assert.Equal("Q52D2", GetField(main, "CurrentDevTag"))
        Using mb As New MsgBoxAnswerer(DialogResult.Yes)
            Call0(main, "tsmiMain_DelRdr_Click", Nothing, EventArgs.Empty)
        End Using
        ' Only Q52D2 is gone; the new door Q52D4 remains.
        Assert.Equal({"Q52D1", "Q52D3", "Q52D4"}, Rows("SELECT ReaderTag FROM Reader WHERE ReaderTag LIKE 'Q52%' ORDER BY ReaderTag"))
    End Sub

    <Fact>
    Public Sub BackAndAHistoryPickMoveTheTreeTheMapAndItsIconsToOnePlan()
        ' Visiting P1, P2, P1 leaves three entries in the history.
        For Each p In {"Q52P1", "Q52P2", "Q52P1"}
            Tree.SelectedNode = Tree.Nodes(0).Nodes(p)
        Next
        ' Back goes to Q52P2: the tree, CurrentFlrPlan, a 3-wide image and only door Q52D3 must
        ' all agree.
        Call0(main, "PicMain_Map_Back_Click", Nothing, EventArgs.Empty)
        Assert.Equal({"Q52P2", "Q52P2", "3", "Q52D3"}, OnPlan())
        Dim history = Ctl(Of ToolStripDropDownButton)(main, "tsddbtn_History")
        ' Item 2 is the third entry, Q52P1; it is selected before the click event is raised, as a
        ' real pick does.
        history.DropDownItems(2).Select()
        Call0(main, "tsddbtn_History_DropDownItemClicked", history, New ToolStripItemClickedEventArgs(history.DropDownItems(2)))
        Assert.Equal({"Q52P1", "Q52P1", "2", "Q52D1", "Q52D2"}, OnPlan())
        ' Neither is recorded in the history again.
        Assert.Equal({"Q52P1", "Q52P2", "Q52P1"}, From i As ToolStripItem In history.DropDownItems Select i.Text)
    End Sub

    <Fact>
    Public Sub ShowDoorLocationDisposesTheIconsItReplacesAndShowsTheMarkerEachTime()
        Dim map = Ctl(Of PictureBox)(main, "picboxMain"), here = Ctl(Of PictureBox)(main, "picboxMain_Here")
        Tree.SelectedNode = Tree.Nodes(0).Nodes("Q52P1")
        ' The icons drawn for Q52P1 are kept so the test can check they are disposed once
        ' replaced.
        Dim first = map.Controls.Cast(Of Control)().ToList()
        For Each door In {"Q52D1", "Q52D3"}
            ' Q52D1 lies on the plan shown, Q52D3 on the other one, so both paths are covered.
            Call0(main, "ShowLocation", door)
            Assert.True(here.Visible AndAlso here.Parent Is map AndAlso Not here.IsDisposed, door)
        Next
        Assert.True(first.Count > 0 AndAlso first.All(Function(c) c.IsDisposed))
    End Sub

    <Fact>
    Public Sub EditReaderFromADoorNodeAfterAnotherDoorsIconKeepsTheDoorWhereItStands()
        ' In Map Design, Q52D1's icon is right-clicked first, then Q52D3's node on Q52P2, so the
        ' edit must follow the node and not the earlier icon.
        Call0(main, "tsmMain_MapDesign_Click", Nothing, EventArgs.Empty)
        Tree.SelectedNode = Tree.Nodes(0).Nodes("Q52P1")
        Dim icon = Ctl(Of PictureBox)(main, "picboxMain").Controls.OfType(Of PictureBox)().Single(Function(c) CStr(c.Tag) = "Q52D1")
        Call0(main, "DevIconMouseUp", icon, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Call0(main, "tvMain_Map_TreeNodeMouseClick", Tree, New TreeNodeMouseClickEventArgs(Tree.Nodes(0).Nodes("Q52P2").Nodes(0), MouseButtons.Right, 1, 0, 0))
        Using mb As New MsgBoxAnswerer(), drv = SaveReader("Edit Reader", Sub(f) Ctl(Of TextBox)(f, "txtDevRdr_LRTime").Text = "07")
            Call0(main, "tsmiMain_EditRdr_Click", Nothing, EventArgs.Empty)
        End Using
        ' The lock release time changes while Q52D3 keeps its plan and its (30,10) from the
        ' constructor.
        Assert.Equal({"07|Q52P2|30|10"}, Rows("SELECT r.LockReleaseTime, m.FlrPlanTag, m.FlrCoX, m.FlrCoY FROM Reader r JOIN FloorDeviceMap m ON m.DeviceTag = r.ReaderTag WHERE r.ReaderTag = 'Q52D3'"))
    End Sub

    <Fact>
    Public Sub MapDesignShowsThePlanOnScreenWhoseDescriptionEditSaveKeeps()
        ' The plan chosen in design mode is left (Exit) and another plan selected, so the design
        ' fields must follow the plan on screen.
        Call0(main, "tsmMain_MapDesign_Click", Nothing, EventArgs.Empty)
        Tree.SelectedNode = Tree.Nodes(0).Nodes("Q52P2")
        Call0(main, "btnMain_TV_Exit_Click", Nothing, EventArgs.Empty)
        Tree.SelectedNode = Tree.Nodes(0).Nodes("Q52P1")
        Call0(main, "btnMain_Map_DesignMap_Click", Nothing, EventArgs.Empty)
        Assert.Equal({"Q52P1", "First"}, {Ctl(Of TextBox)(main, "txtMain_TV_MapID").Text, Ctl(Of TextBox)(main, "txtMain_TV_MapDesc").Text})
        Call0(main, "btnMain_TV_Edit_Click", Nothing, EventArgs.Empty)
        ' Edit then Save with no changes must keep both descriptions.
        Call0(main, "btnMain_TV_Save_Click", Nothing, EventArgs.Empty)
        Assert.Equal({"Q52P1|First", "Q52P2|Second"}, Rows("SELECT FlrPlanTag, FlrPlanDesc FROM FloorPlan WHERE FlrPlanTag LIKE 'Q52%' ORDER BY FlrPlanTag"))
        ' The image is stored as one BMP file, whose header (bytes 2-5) holds its length, and nothing after it.
        Dim stored As New MemoryStream
        Assert.True(New clsDB.clsDatabase With {.DBServer = Server}.ExecuteSQLImage("SELECT FlrPlanMap FROM FloorPlan WHERE FlrPlanTag = 'Q52P1'", stored))
        ' A BMP header holds the file length as a little-endian Int32 at offset 2; equal to the
        ' stream's length means no bytes follow the image.
        Assert.Equal(BitConverter.ToInt32(stored.ToArray(), 2), CInt(stored.Length))
    End Sub

    <Fact>
    Public Sub TheRootNodeLaysFourOrMorePlanIconsInRowsThatStayOnTheMap()
        ' Two more plans make four in all.
        For Each p In {"Q52P3", "Q52P4"}
            Using bmp As New Drawing.Bitmap(2, 2), outp As New MemoryStream
                bmp.Save(outp, Drawing.Imaging.ImageFormat.Bmp)
                Call0(main, "SaveFloorPlan", p, p, outp.ToArray())
            End Using
        Next
        ' A plan is selected before the root so the root's view is drawn again.
        Tree.SelectedNode = Tree.Nodes(0).Nodes("Q52P1")
        Tree.SelectedNode = Tree.Nodes(0)
        ' Plan icons are the map's PictureBoxes named with the Flr_ prefix.
        Dim icons = Ctl(Of PictureBox)(main, "picboxMain").Controls.OfType(Of PictureBox)().Where(Function(c) c.Name.StartsWith("Flr_")).ToList()
        Assert.True(icons.Count >= 4, icons.Count.ToString())
        Assert.All(icons, Sub(c) Assert.InRange(c.Left, 150, 350))
    End Sub

    ''' <summary>The tree's selected plan, CurrentFlrPlan, the image's width and the icons drawn.</summary>
    Private Function OnPlan() As String()
        Dim map = Ctl(Of PictureBox)(main, "picboxMain")
        ' The tags are sorted so the comparison doesn't depend on drawing order.
        Return {Tree.SelectedNode.Text, CStr(GetField(main, "CurrentFlrPlan")), CStr(map.Image.Width)}.Concat(
            From c In map.Controls.OfType(Of PictureBox)() Let t = CStr(c.Tag) Order By t Select t).ToArray()
    End Function
End Class
