''' <summary>Live monitor and door menu of 044 frmMain: a decoded swipe in the grids with its colour, its row
''' opening frmTranSummary, enable/disable of a door, a server record that the socket gets in two pieces, and the map
''' scrolling while the monitor threads run.</summary>
Public Class MonitorTests
    Implements IDisposable

    ''' <summary>
    ''' Each test starts from rows it inserts itself: a department, a person in it, one card for
    ''' that person and one enabled reader on floor plan Q11MP. Cleanup runs first, so rows left
    ''' behind by a run that stopped early do not collide with these inserts.
    ''' </summary>
    Public Sub New()
        Cleanup()
        Exec("INSERT INTO Department (DeptTag, DeptDesc) VALUES ('Q11MD', 'q11 dept')",
             "INSERT INTO Personnel (StaffNo, Name, DeptTag, PostTag, WorkSchd_Set, PhotoTag) VALUES ('Q11MS', 'Q11 Monitor', 'Q11MD', '', '1', '')",
             "INSERT INTO Cards (CardNo, StaffNo, PIN, Start_Date, Expiry_Date, AccTag, LiftAccTag, CardType, TmpCardNo, SkipAPB, SendBit, ExpiryCheckBit, IMX_Mgmt, Blocked) " &
             "VALUES ('611077', 'Q11MS', '0000', '20240101', '20991231', '', '', 'USR', '000000', '0', '0', '0', '0', '0')",
             "INSERT INTO FloorDeviceMap (FlrPlanTag, DeviceTag, DeviceType, FlrCoX, FlrCoY, DevEnable) VALUES ('Q11MP', 'Q11MR', 'R', '1', '1', '1')")
    End Sub

    ''' <summary>
    ''' Removes the same rows as the constructor. This includes card 611078 and person Q11MN, which
    ''' only one test adds, and the audit rows the main form wrote for this user.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Cleanup()
    End Sub

    Private Sub Cleanup()
        Exec("DELETE FROM Cards WHERE CardNo IN ('611077', '611078')", "DELETE FROM Personnel WHERE StaffNo IN ('Q11MS', 'Q11MN')", "DELETE FROM Department WHERE DeptTag = 'Q11MD'",
             "DELETE FROM FloorDeviceMap WHERE DeviceTag = 'Q11MR'", "DELETE FROM AuditTrail WHERE SystemUser = '" & User & "' AND FormName = 'Main Form'")
    End Sub

    ''' <summary>
    ''' Builds a main form that knows one reader, Q11MR as unit 3 with controller type 01, by
    ''' appending to its ReaderTag, UnitNo and ControllerType lists. These lists are parallel: the
    ''' same index across them describes one reader. The colour list and the card and personnel
    ''' lists are then loaded, because the swipe display looks up the name and the colour from them.
    ''' </summary>
    Private Function MainWithReader() As BridaTo.frmMain
        Dim main = NewMain()
        ' Each entry is "field|value": the part before the bar names the list and the part after
        ' it is the value added.
        For Each p In {"ReaderTag|Q11MR", "UnitNo|3", "ControllerType|01"}
            CType(GetField(main, p.Split("|"c)(0)), ArrayList).Add(p.Split("|"c)(1))
        Next
        Call0(main, "LoadColorList")
        Call0(main, "LoadCardsPersonnel")
        Return main
    End Function

    <Fact>
    Public Sub SwipeGoesToAllAndDoorGridsInItsColourAndOpensItsSummary()
        Dim main = MainWithReader()
        ' A door-category swipe of card 611077 at reader Q11MR with the event text "Valid In".
        Call0(main, "DisplayTransaction", "14/12/2026", "10:00:00", "611077", "Valid In", "Q11MR", CInt(BridaTo.TxnCategory.Door), "")
        Dim colours = CType(GetField(main, "ColorList"), ArrayList)
        For Each g In {"dgvMain_Trans_All", "dgvMain_Trans_Door"}
            Dim row = Ctl(Of DataGridView)(main, g).Rows(0)
            ' Columns 2, 4, 7, 8 and 9 hold the card, the name looked up from the loaded cards,
            ' the event text, the reader and the result.
            Assert.Equal({"611077", "Q11 Monitor", "Valid In", "Q11MR", "Valid"}, {row.Cells(2).Value, row.Cells(4).Value, row.Cells(7).Value, row.Cells(8).Value, row.Cells(9).Value})
            ' This swipe's row is painted with the colour named by the fourth entry of the loaded
            ' colour list (index 3).
            Assert.Equal(Drawing.Color.FromName(CStr(colours(3))), row.DefaultCellStyle.BackColor)
        Next
        ' A door event must not reach the system grid. The new-row placeholder is excluded because
        ' it exists whenever the grid allows adding rows.
        Assert.Empty(Ctl(Of DataGridView)(main, "dgvMain_Trans_System").Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow))

        Dim grid = Ctl(Of DataGridView)(main, "dgvMain_Trans_All")
        ' The form is shown so that the double click can open the summary form and it appears in
        ' Application.OpenForms.
        main.Show()
        Try
            ' Row 0 is made current before the double click, so the handler has a selected row to
            ' work from.
            grid.CurrentCell = grid.Rows(0).Cells(0)
            ' The double click is raised on column 0, row 0, with a left-button, two-click mouse
            ' event, as a real double click would raise it.
            Call0(main, "dgvMain_Trans_CellMouseDoubleClick", grid, New DataGridViewCellMouseEventArgs(0, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0)))
            ' Single fails the test when no summary form is open, or when more than one is.
            Dim summary = Application.OpenForms.Cast(Of Form).Single(Function(f) f.GetType().Name = "frmTranSummary")
            Assert.Equal("611077", GetField(summary, "CardNo"))
            Assert.Equal("Q11 Monitor", GetField(summary, "StaffName"))
            summary.Close()
        Finally
            ' Disposing in Finally keeps a failed assertion from leaving the shown form open for
            ' later tests.
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CardWithNoPhotoOrLiftAccessLoadsInStepWithTheOtherCards()
        ' The second person has no PhotoTag and the second card has no LiftAccTag, so those
        ' columns are left to the table's defaults.
        Exec("INSERT INTO Personnel (StaffNo, Name, DeptTag, PostTag, WorkSchd_Set) VALUES ('Q11MN', 'Q11 No Photo', 'Q11MD', '', '1')",
             "INSERT INTO Cards (CardNo, StaffNo, PIN, Start_Date, Expiry_Date, AccTag, CardType, TmpCardNo, SkipAPB, SendBit, ExpiryCheckBit, IMX_Mgmt, Blocked) " &
             "VALUES ('611078', 'Q11MN', '0000', '20240101', '20991231', '', 'USR', '000000', '0', '0', '0', '0', '0')")
        Dim main = MainWithReader()
        ' CardNo and DeptDesc are parallel lists. The department at each card's index must be that
        ' card's own, which fails if the loader skips or shifts the row with missing values.
        Dim cards = CType(GetField(main, "CardNo"), ArrayList), depts = CType(GetField(main, "DeptDesc"), ArrayList)
        For Each c In {"611077", "611078"}
            Assert.Equal("q11 dept", depts(cards.IndexOf(c)))
        Next
        main.Dispose()
    End Sub

    <Fact>
    Public Sub DisableThenEnableUpdatesTheMapAndQueuesTheServerCommand()
        Dim main = MainWithReader()
        SetField(main, "MaxReader", "4")
        SetField(main, "CurrentDevTag", "Q11MR")
        ' With DeviceEn True the door counts as on, so this call turns it off and writes DevEnable
        ' 0.
        SetField(main, "DeviceEn", True)
        Call0(main, "DoEnableDisable")
        Assert.Equal({"0"}, Rows("SELECT DevEnable FROM FloorDeviceMap WHERE DeviceTag = 'Q11MR'"))
        ' The door is now off, so the second call turns it back on.
        SetField(main, "DeviceEn", False)
        Call0(main, "DoEnableDisable")
        Assert.Equal({"1"}, Rows("SELECT DevEnable FROM FloorDeviceMap WHERE DeviceTag = 'Q11MR'"))
        ' Each call queues one server command, kept in call order, and writes one audit row.
        Assert.Equal({"XCCRXS00300", "XCCRXS00301"}, CType(GetField(main, "CmdToServer"), Queue).Cast(Of String)())
        Assert.Equal(2, Audit("Main Form").Count)
    End Sub

    <Fact>
    Public Sub ARecordTheSocketGetsInTwoPiecesIsQueuedWhole()
        ' Port 0 lets the system choose a free port.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim main = NewMain()
        Try
            ' peer is the accepted end of the form's connection; the test writes to it as the
            ' server would.
            Using peer = ConnectToListener(main, listener)
                ' The server's "XCCKEY1234" + CR, cut by TCP after "XCCKEY12": each piece arrives on its own.
                For Each piece In {"XCCKEY12", "34" & vbCr}
                    peer.GetStream().Write(Text.Encoding.ASCII.GetBytes(piece), 0, piece.Length)
                    ' Pump is given a condition that never holds, so the form's message loop runs
                    ' through the whole wait and each piece is read on its own before the next is
                    ' written.
                    Pump(Function() False, 1)
                Next
                ' The form queues a record only once a CR ends it, and queues the two pieces as
                ' one message without the CR.
                Assert.Equal({"XCCKEY1234"}, CType(GetField(main, "MsgFromServer"), Queue).Cast(Of String)())
            End Using
        Finally
            main.Dispose()
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub MapScrollsWhileTheMonitorThreadsRun()
        ' A scroll of the map waits for its own X event (NoExpose). The monitor threads of frmMain.9 run beside the
        ' window's thread, as StartUp starts them; one that reads the X connection can take that event, and the
        ' window's thread then waits for good.
        Dim main As BridaTo.frmMain = Nothing, scrolled As Integer
        ' The form is created, shown and scrolled on its own thread, so the test thread can give
        ' up after a timeout instead of hanging with it.
        Dim ui As New Threading.Thread(Sub()
                                           main = NewMain()
                                           main.Show()
                                           ' The three monitor loops keep running while SysRunning
                                           ' is True; setting it to False later lets them end.
                                           SetField(main, "SysRunning", True)
                                           For Each loopName In {"ProcessMessage", "ProcessMessageQueue", "MonitorLastInputActivity"}
                                               ' The loop variable is copied so that each thread's
                                               ' lambda calls its own loop.
                                               Dim n = loopName
                                               Call New Threading.Thread(Sub() Call0(main, n)) With {.IsBackground = True}.Start()
                                           Next
                                           Dim pnl = Ctl(Of Panel)(main, "pnlMain_PicBox")
                                           ' scrolled is shared with the test thread, so after a
                                           ' timeout it reports how far the scrolling got.
                                           For scrolled = 1 To 1000
                                               ' The position alternates between 0 and 100, so
                                               ' every assignment moves the panel.
                                               pnl.AutoScrollPosition = New Drawing.Point(0, (scrolled Mod 2) * 100)
                                           Next
                                           SetField(main, "SysRunning", False)
                                           main.Dispose()
                                       End Sub) With {.IsBackground = True}
        ' Windows Forms needs a single-threaded apartment on the thread that creates and shows the
        ' form.
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        Dim ended = ui.Join(TimeSpan.FromSeconds(60))
        ' On a timeout the monitor loops are told to stop, although the window's thread itself may
        ' stay blocked.
        If Not ended AndAlso main IsNot Nothing Then SetField(main, "SysRunning", False)
        Assert.True(ended, "the window's thread stopped at scroll " & scrolled & " of 1000")
    End Sub
End Class
