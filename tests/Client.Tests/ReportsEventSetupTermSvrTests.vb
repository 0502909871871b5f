Imports System.Reflection

''' <summary>The client's Reports menu to a report's rows, Device > Door > Event Setup's Security OFF through the server
''' (046) and the controller stand-in back to the live monitor (for a group also after a reader save's reload), and a terminal server from its own dialog to a new
''' reader (044 frmMain with 033, 027, 054 and 029), with Q32 rows.</summary>
Public Class ReportsEventSetupTermSvrTests
    Implements IDisposable

    Public Sub New()
        Cleanup()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Cleanup()
    End Sub

    Private Sub Cleanup()
        Exec("DELETE FROM Cards WHERE CardNo LIKE 'Q32%'", "DELETE FROM Personnel WHERE StaffNo LIKE 'Q32%'",
             "DELETE FROM Department WHERE DeptTag LIKE 'Q32%'", "DELETE FROM Position WHERE PostTag LIKE 'Q32%'",
             "DELETE FROM Reader WHERE ReaderTag LIKE 'Q32%'", "DELETE FROM FloorDeviceMap WHERE DeviceTag LIKE 'Q32%'",
             "DELETE FROM ReaderTimezone WHERE ReaderTag LIKE 'Q32%'", "DELETE FROM ReaderTimer WHERE ReaderTag LIKE 'Q32%'",
             "DELETE FROM FireEvacDeviceGroup WHERE DevGrpTag LIKE 'Q32%'", "DELETE FROM TransRecord WHERE DevTag LIKE 'Q32%'", "DELETE FROM TerminalServer WHERE IPAddr = '127.0.0.32'",
             "DELETE FROM AuditTrail WHERE SystemUser = '" & User & "'")
    End Sub

    <Fact>
    Public Sub ReportsMenuShowsTheRowsTheChosenReportsSortFormSelects()
        ' One person holds two cards, so the report shows a single card only if the sort form's
        ' range narrows it.
        Exec("INSERT INTO Department VALUES ('Q32D', 'Q32 Dept')", "INSERT INTO Position VALUES ('Q32P', 'Q32 Post')",
             "INSERT INTO Personnel (StaffNo, Name, DeptTag, PostTag, WorkSchd_Set, PhotoTag) VALUES ('Q32S', 'Q32 Reported', 'Q32D', 'Q32P', '1', '')",
             "INSERT INTO Cards (CardNo, StaffNo, PIN, Start_Date, Expiry_Date, AccTag, LiftAccTag, CardType, TmpCardNo, SkipAPB, SendBit, ExpiryCheckBit, IMX_Mgmt, Blocked) " &
             "VALUES ('Q32C1', 'Q32S', '0000', '20240101', '20991231', '', '', 'USR', '000000', '0', '0', '0', '0', '0'), " &
             "('Q32C2', 'Q32S', '0000', '20240101', '20991231', '', '', 'USR', '000000', '0', '0', '0', '0', '0')")
        Dim main = NewMain()
        ' stage records how far the driver has got: 0 waits for the report list, 1 for the sort
        ' form, 2 for the viewer, 3 for the list once the viewer has gone, and 4 means done. t0
        ' starts the 60-second limit.
        Dim rows As New List(Of String), stage = 0, t0 = Now, shownForms As New List(Of Form)
        ' One driver for the nested dialogs: the report list, the sort form, the viewer.
        Dim drv As New Timer With {.Interval = 200}
        AddHandler drv.Tick, Sub()
                                 ' The dialogs are modal and block the test thread, so each timer
                                 ' tick inspects the visible forms other than main.
                                 Dim shown = Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x IsNot main).ToList()
                                 Dim list = shown.FirstOrDefault(Function(x) x.GetType().Name = "frmRptViewer")
                                 ' The sort form is recognised by its View button, not by its
                                 ' type.
                                 Dim sort = shown.FirstOrDefault(Function(x) x.Controls.Find("btnRptSort_View", True).Length > 0)
                                 ' A viewer counts only once its title starts with "Report :".
                                 Dim viewer = shown.FirstOrDefault(Function(x) x.GetType().Name = "frmReportViewer" AndAlso x.Text.StartsWith("Report :"))
                                 ' Each form is recorded the first time it is seen, so the test
                                 ' can check afterwards that every one was disposed.
                                 shownForms.AddRange(shown.Except(shownForms))
                                 If (Now - t0).TotalSeconds > 60 Then
                                     ' Application.OpenForms lists forms in opening order, so
                                     ' reversing it closes the innermost dialog first. This
                                     ' unwinds the nested dialogs and lets the test fail on its
                                     ' assertions instead of hanging.
                                     shown.Reverse()
                                     shown.ForEach(Sub(x) x.Close())
                                 ElseIf stage = 0 AndAlso list IsNot Nothing Then
                                     ' The stage moves on before acting, so a later tick cannot
                                     ' repeat this step.
                                     stage = 1
                                     Dim lbox = Ctl(Of ListBox)(list, "lboxRpt_All")
                                     lbox.SelectedItem = "Card Report"
                                     ' The click opens the report as a dialog: posted, so that this timer goes on ticking in its loop.
                                     list.BeginInvoke(Sub() Call0(list, "lboxRpt_All_MouseClick", lbox, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                                 ElseIf stage = 1 AndAlso sort IsNot Nothing Then
                                     stage = 2
                                     ' The card filter is switched on with Q32C1 as both the start
                                     ' and the end of the range.
                                     CType(sort.Controls.Find("chkRptSort_CardsCard", True)(0), CheckBox).Checked = True
                                     sort.Controls.Find("cboRptSort_CardsCardStart", True)(0).Text = "Q32C1"
                                     sort.Controls.Find("cboRptSort_CardsCardEnd", True)(0).Text = "Q32C1"
                                     CType(sort.Controls.Find("btnRptSort_View", True)(0), Button).PerformClick()
                                 ElseIf stage = 2 AndAlso viewer IsNot Nothing Then
                                     stage = 3
                                     ' AllControls also reaches grids nested inside other
                                     ' controls. Each row becomes its trimmed cell values joined
                                     ' with "|".
                                     For Each grid In AllControls(viewer).OfType(Of DataGridView)()
                                         rows.AddRange(From r As DataGridViewRow In grid.Rows Where Not r.IsNewRow
                                                       Select String.Join("|", From c As DataGridViewCell In r.Cells Select Convert.ToString(c.Value).Trim()))
                                     Next
                                     viewer.Close()
                                 ElseIf stage = 3 AndAlso list IsNot Nothing AndAlso viewer Is Nothing Then
                                     stage = 4
                                     list.Close()
                                 End If
                             End Sub
        Try
            Using mb As New MsgBoxAnswerer()
                drv.Start()
                ' The menu handler returns only when the report list closes, so the timer does all
                ' the work while it runs.
                Call0(main, "tsmMain_ReportGen_Click", Nothing, EventArgs.Empty)
                drv.Stop()
                ' Any text caught here means a message box appeared during the flow.
                Assert.Empty(mb.Texts)
            End Using
            ' A stage of 4 shows that every step ran, rather than the 60-second escape.
            Assert.Equal(4, stage)
            ' The list, the viewer and the sort form are disposed once closed, not left to Mono's finalizer (which
            ' ends the client when it finalizes a form).
            Assert.Equal(3, shownForms.Count)
            Assert.All(shownForms, Sub(f) Assert.True(f.IsDisposed, f.GetType().Name))
            ' The card grid holds the one card in the chosen range (the viewer's other sources are not cards).
            Dim cards = rows.Where(Function(r) r.StartsWith("Q32")).ToList()
            Assert.Single(cards)
            Assert.StartsWith("Q32C1|Q32S|Q32 Reported|Q32 Dept|Q32 Post|", cards(0))
        Finally
            drv.Dispose()
            main.Dispose()
        End Try
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        ' Recursive and depth-first: each child is followed by all of its descendants, before its
        ' next sibling.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    <Fact>
    Public Sub EventSetupFromTheDoorMenuSavesTheGroupAndTheReplyToItsSecurityOffReachesTheMonitor()
        ' Door Q32D is unit 32 with model 02 on terminal server TS1.
        AddDoor("Q32D", "32", "02", "TS1")
        Dim main = NewMain()
        ' main is given its own event setup form, which the menu handler opens.
        SetField(main, "fEventSetup", New frmDevEventConfig.frmEventSetup)
        For Each p In {"ReaderTag|Q32D", "UnitNo|32", "ControllerType|02"}
            CType(GetField(main, p.Split("|"c)(0)), ArrayList).Add(p.Split("|"c)(1))
        Next
        ' The server (046) holds unit 32 as unit 16 of bus 2, a DAC200 of the controller stand-in.
        LorviLia.MSvr2.DBSetPath(Server)
        ' Slot 32 of the server's device table holds the active door Q32D, so the server can frame
        ' and answer for unit 32.
        LorviLia.MSvr2.DeviceController(32) = New LorviLia.MSvr2.Door With {.DoorUnitNo = 32, .DoorTag = "Q32D", .DoorModel = "02", .DoorActive = True}
        LorviLia.MSvr2.BusUnitNo(2) = New ArrayList From {16}
        ' This terminal server is reached directly through Handle, not over a socket, so it is
        ' never started.
        Dim ts As New ControllerSim.TerminalServer("127.0.0.32", New Object, Sub(x) Return)
        ts.Units(16) = New ControllerSim.Unit(16, "02")
        Try
            GroupSecurity(main, {"Q32D"}, Sub()
                                              ' The server frames the queued command for the unit and reads its answer; the client reads the reply.
                                              Dim frame = GetType(LorviLia.fMSvr2).Assembly.GetType("LorviLia.MProcesses").GetMethod("GetDeviceCommand", BindingFlags.NonPublic Or BindingFlags.Static).
                                                  Invoke(Nothing, {2, CStr(CType(GetField(main, "CmdToServer"), Queue).Peek()).Split(","c)(1)})
                                              ' The frame's trailing CR is trimmed before the unit
                                              ' handles it. The unit's answer, prefixed with bus
                                              ' "2,", goes through the server's device-data
                                              ' processing, which leaves a reply for clients in
                                              ' ClientDataBuffer.
                                              LorviLia.MProcesses.ProcessDeviceData("2," & ts.Handle(CStr(frame).TrimEnd(ChrW(13))), 2, ts.Address)
                                              ToMonitor(main, CStr(LorviLia.MSvr2.ClientDataBuffer.Dequeue()))
                                          End Sub)
            ' The save wrote group Q32G with its one door's unit.
            Assert.Equal({"Q32G|32"}, Rows("SELECT DevGrpTag, UnitNo FROM FireEvacDeviceGroup WHERE DevGrpTag LIKE 'Q32%'"))
            ' All its doors are on, so the button sends Security OFF (SSC01) at medium priority, unit 32 as hex 20.
            Assert.Equal({"3,20SSC01" & User.PadLeft(25), "XCCRFE"}, CType(GetField(main, "CmdToServer"), Queue).Cast(Of String)())
            ' The unit's answer, with the user the server keeps for it, reaches the live monitor.
            Assert.Equal({"Security Send Successful|Q32D"},
                         From r As DataGridViewRow In Ctl(Of DataGridView)(main, "dgvMain_Trans_All").Rows Where Not r.IsNewRow Select r.Cells(7).Value & "|" & r.Cells(8).Value)
        Finally
            ' The server's device table is shared static state, so slot 32 is emptied for the
            ' other tests.
            LorviLia.MSvr2.DeviceController(32) = Nothing
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub GroupSecurityOffAfterAReaderSaveReloadReachesEveryDoorOfTheGroup()
        Exec("INSERT INTO TerminalServer (TermSvrTag, IPAddr, Description) VALUES ('Q32TS', '127.0.0.32', '')")
        AddDoor("Q32D01", "01", "01", "Q32TS")
        AddDoor("Q32D03", "03", "01", "Q32TS")
        ' The server window starts as the program starts it, with its config beside the test host.
        Dim cfg = Path.Combine(Application.StartupPath, "MServerConfig.xml"), saved = If(File.Exists(cfg), File.ReadAllText(cfg), Nothing)
        Dim sc As New ServerConfig
        ' A config file is created only if none existed; it is then marked as initial and pointed
        ' at the test database.
        If saved Is Nothing Then sc.CreateConfigFile(Application.StartupPath)
        sc.SaveInitial(Application.StartupPath, False)
        sc.SaveDatabasePath(Application.StartupPath, Server)
        ' The terminal server takes the link but has no units yet, so the server's first poll stays in flight.
        Dim gate As New Object, ts As New ControllerSim.TerminalServer("127.0.0.32", gate, Sub(x) Return)
        ts.Start()
        Dim srv As New LorviLia.fMSvr2, main = NewMain(), got As New Text.StringBuilder
        For Each p In {"ReaderTag|Q32D01|Q32D03", "UnitNo|01|03", "ControllerType|01|01"}
            ' Here each entry carries one value per door, so both doors share the same indexes in
            ' the three parallel lists.
            CType(GetField(main, p.Split("|"c)(0)), ArrayList).AddRange(p.Split("|"c).Skip(1).ToArray())
        Next
        SetField(main, "fEventSetup", New frmDevEventConfig.frmEventSetup)
        Try
            Using mb As New MsgBoxAnswerer(), cl As New Net.Sockets.TcpClient
                srv.Show()
                ' This waits until the server's processing is active and bus 1's command buffer
                ' holds a command, which is the poll left in flight.
                Pump(Function() LorviLia.MSvr2.mProcActive AndAlso LorviLia.MSvr2.DeviceCommandQBuffer(1).Count > 0, 30)
                ' The test connects to the server's client port as the client would.
                cl.Connect(Server, 18444)
                ' Each command is sent with a closing CR, hence the length plus one.
                Dim send = Sub(c As String) cl.GetStream().Write(Text.Encoding.ASCII.GetBytes(c & vbCr), 0, c.Length + 1)
                ' What a reader's save sends; the server pauses, reloads its devices and starts again.
                send("XCCRRL")
                ' The wait ends once the server reports Pause and its processing is active again,
                ' after the reload.
                Pump(Function() CStr(GetField(srv, "ServerState")) = "Pause" AndAlso LorviLia.MSvr2.mProcActive, 30)
                SyncLock gate
                    ' The units appear only after the reload, so the group's commands are answered
                    ' through the devices the server has just reloaded.
                    ts.Units(1) = New ControllerSim.Unit(1, "01")
                    ts.Units(3) = New ControllerSim.Unit(3, "01")
                End SyncLock
                GroupSecurity(main, {"Q32D01", "Q32D03"}, Sub()
                                                              ' The client's queue goes to the server as its socket sends it; the server's answers come back to the monitor.
                                                              For Each c In CType(GetField(main, "CmdToServer"), Queue)
                                                                  send(CStr(c))
                                                              Next
                                                              Pump(Function()
                                                                       ' Whatever bytes have arrived are read one at a time
                                                                       ' and appended as characters.
                                                                       While cl.Available > 0
                                                                           got.Append(ChrW(cl.GetStream().ReadByte()))
                                                                       End While
                                                                       ' The wait ends when two records containing SSC have
                                                                       ' arrived, one for each door.
                                                                       Return got.ToString().Split(ChrW(13)).Count(Function(m) m.Contains("SSC")) = 2
                                                                   End Function, 60)
                                                              ' Each answer gets its CR back before it goes to the
                                                              ' monitor.
                                                              For Each m In got.ToString().Split(ChrW(13)).Where(Function(x) x.Contains("SSC"))
                                                                  ToMonitor(main, m & vbCr)
                                                              Next
                                                          End Sub)
                Assert.Empty(mb.Texts)
            End Using
            ' AddDoor wrote SecurityStatus 0; after the group's Security button, both doors hold
            ' 1.
            Assert.Equal({"Q32D01|1", "Q32D03|1"}, Rows("SELECT ReaderTag, SecurityStatus FROM Reader WHERE ReaderTag LIKE 'Q32%' ORDER BY ReaderTag"))
            ' There is one transaction record per door, each with code A5 and this user.
            Assert.Equal({"Q32D01|A5|" & User, "Q32D03|A5|" & User}, Rows("SELECT DevTag, TransCode, TransUser FROM TransRecord WHERE DevTag LIKE 'Q32%' ORDER BY DevTag"))
            Assert.Equal({"Security Send Successful|Q32D01", "Security Send Successful|Q32D03"},
                         From r As DataGridViewRow In Ctl(Of DataGridView)(main, "dgvMain_Trans_All").Rows Where Not r.IsNewRow Select x = r.Cells(7).Value & "|" & r.Cells(8).Value Order By x)
        Finally
            ' Teardown order: stop the server, then the terminal server, then dispose both forms,
            ' then put back the config file.
            Call0(srv, "StopServer")
            ts.Stop()
            srv.Dispose()
            main.Dispose()
            If saved Is Nothing Then File.Delete(cfg) Else File.WriteAllText(cfg, saved)
        End Try
    End Sub

    ''' <summary>A door on a terminal server, with its security on.</summary>
    Friend Shared Sub AddDoor(ByVal Tag As String, ByVal Unit As String, ByVal Model As String, ByVal TermSvr As String)
        ' Tag, Unit, Model and TermSvr are placed inside single quotes in the SQL exactly as
        ' given, so none of them may contain a single quote.
        Exec("INSERT INTO Reader (ReaderTag, UnitNo, ControllerType, Description, AreaIn, AreaOut, PINOffset, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, InhibitAccess, " &
             "CardDatabase, CardPIN, DoorSensor, EventType, EventDuration, KeypadType, FloorPlan, DoorOpenTime, CommType, TermSvrTag, SecurityStatus, EnPBTZ, UnPBTZ) " &
             "VALUES ('" & Tag & "', '" & Unit & "', '" & Model & "', '', '', '', '0', '05', 'FreeAccTZ', '0', 'NoAccTZ', '0', '0', '1', '0', '0', '0', '00', '0', 'Main', '10', '2', '" & TermSvr & "', '0', '00', '00')")
    End Sub

    ''' <summary>Device > Door > Event Setup: a new group Q32G of the doors, saved, then its Security button; ThenDo runs
    ''' before the dialog's Close.</summary>
    Private Shared Sub GroupSecurity(ByVal main As BridaTo.frmMain, ByVal Doors() As String, ByVal ThenDo As Action)
        ' WhenShown runs the action once frmEventSetup appears. The menu handler returns only
        ' after the form has closed.
        Using mb As New MsgBoxAnswerer(),
              drv As New WhenShown("frmEventSetup", Sub(f)
                                                        Dim bar = Ctl(Of ToolStrip)(f, "tsEventBar")
                                                        bar.Items("tsbtnNew").PerformClick()
                                                        Ctl(Of TextBox)(f, "txtGrpTag").Text = "Q32G"
                                                        For Each d In Doors
                                                            ' Each door is chosen in the device list and then
                                                            ' added to the new group.
                                                            Ctl(Of ComboBox)(f, "cboDevice").SelectedItem = d
                                                            Click(f, "btnAddDev")
                                                        Next
                                                        bar.Items("tsbtnSave").PerformClick()
                                                        Click(f, "btnSecurity")
                                                        ' ThenDo runs while the form is still open, after
                                                        ' the save and the Security click, so the command
                                                        ' queue still holds what those steps queued.
                                                        ThenDo()
                                                        bar.Items("tsbtnClose").PerformClick()
                                                    End Sub)
            Call0(main, "tsmMain_EventSetup_Click", Nothing, EventArgs.Empty)
            ' The form must have appeared, the action must have run without an exception, and no
            ' message box may have been shown.
            Assert.True(drv.Seen)
            Assert.Null(drv.Failure)
            Assert.Empty(mb.Texts)
        End Using
    End Sub

    ''' <summary>A server message as the client's socket hands it on, to the live monitor.</summary>
    Private Shared Sub ToMonitor(ByVal main As BridaTo.frmMain, ByVal Msg As String)
        ' The message goes into the same queue the client's socket fills. The record that results
        ' is dequeued and shown; Dequeue throws if no record was queued.
        main.InsertIntoMsgQueue(Msg)
        main.UpdateTransactionList(CStr(CType(GetField(main, "MsgFromServer"), Queue).Dequeue()))
    End Sub

    <Fact>
    Public Sub TerminalServerAddedInItsDialogIsOfferedToANewReader()
        Dim main = NewMain()
        SetField(main, "MaxReader", "99")
        ' The new reader is placed on floor plan Main.
        SetField(main, "CurrentFlrPlan", "Main")
        Dim tag As String = Nothing, offered As New List(Of String)
        Try
            Using mb As New MsgBoxAnswerer(),
                  drv As New WhenShown("frmTermSvr", Sub(f)
                                                         ' btnAdd fills txtTag with a generated tag, which is
                                                         ' read before the save.
                                                         Click(f, "btnAdd")
                                                         tag = Ctl(Of TextBox)(f, "txtTag").Text
                                                         Ctl(Of TextBox)(f, "txtIP").Text = "127.0.0.32"
                                                         Click(f, "btnSave")
                                                     End Sub)
                Call0(main, "TerminalServerToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                Assert.True(drv.Seen)
            End Using
            ' The generated tag is "LAN/TCP " followed by two digits.
            Assert.Matches("^LAN/TCP \d\d$", tag)
            Using mb As New MsgBoxAnswerer(),
                  drv As New WhenShown("frmDevReader", Sub(f)
                                                           Ctl(Of TextBox)(f, "txtDevRdr_RdrTag").Text = "Q32T"
                                                           Ctl(Of NumericUpDown)(f, "nudDevRdr_UnitNo").Value = 32
                                                           ' The comm type is chosen before the terminal server
                                                           ' list is read, so offered holds what that choice
                                                           ' lists.
                                                           Ctl(Of ComboBox)(f, "cboDevRdr_CommType").SelectedItem = "Terminal Server"
                                                           offered.AddRange(Ctl(Of ComboBox)(f, "cboDevRdr_TS").Items.Cast(Of String)())
                                                           Ctl(Of ComboBox)(f, "cboDevRdr_TS").SelectedItem = tag
                                                           Ctl(Of ComboBox)(f, "cboDevRdr_RdrType").SelectedItem = "DAC200"
                                                           Click(f, "btnDevRdr_Save")
                                                       End Sub)
                Call0(main, "tsmiMain_AddDoor_Click", Nothing, EventArgs.Empty)
                Assert.True(drv.Seen)
            End Using
            Assert.Contains(tag, offered)
            ' DAC200 is stored as controller type 02 and Terminal Server as comm type 2, with the
            ' new tag as its terminal server.
            Assert.Equal({"Q32T|32|02|2|" & tag}, Rows("SELECT ReaderTag, UnitNo, ControllerType, CommType, TermSvrTag FROM Reader WHERE ReaderTag = 'Q32T'"))
        Finally
            main.Dispose()
        End Try
    End Sub
End Class
