Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

''' <summary>Runs an action on a form the code under test shows (modal or not) once it is visible, then closes it.</summary>
Friend NotInheritable Class WhenShown
    Implements IDisposable

    ''' <summary>
    ''' Holds an exception from the action; Dispose throws it on the test's own thread.
    ''' </summary>
    Public Failure As Exception
    Public Seen As Boolean
    Private ReadOnly typeName As String
    Private ReadOnly act As Action(Of Form)
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread, also inside a modal loop, so it reaches
    ''' dialogs shown with ShowDialog.
    ''' </summary>
    Private WithEvents tmr As New Timer With {.Interval = 100}

    Public Sub New(ByVal typeName As String, ByVal act As Action(Of Form))
        Me.typeName = typeName
        Me.act = act
        ' Ticking starts here, so the Using must enclose the call that shows the form.
        tmr.Start()
    End Sub

    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        ' Forms are matched by type name and visibility, so the form's type need not be
        ' referenced.
        Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType().Name = typeName AndAlso x.Visible)
        If f Is Nothing Then Return
        ' Stopped before the action so it runs once, even if the action pumps messages by clicking
        ' buttons.
        tmr.Stop()
        Seen = True
        Try
            act(f)
        Catch ex As Exception
            Failure = ex
        Finally
            ' Closing a form the action left open lets a ShowDialog in the code under test return.
            If Not f.IsDisposed AndAlso f.Visible Then f.Close()
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        tmr.Dispose()
        ' Rethrown at the end of the Using, so a failed assertion inside the dialog fails the
        ' test.
        If Failure IsNot Nothing Then Throw New Exception(typeName & ": " & Failure.Message, Failure)
    End Sub
End Class

''' <summary>The client's door icon menu, its menus to 008/010/052/053/054 and its shut down (044 frmMain), with Q46 rows.</summary>
Public Class MenuJobsTests
    Implements IDisposable

    Private Const Q46User As String = "q46user"
    Private ReadOnly OldColours As List(Of String)
    Private ReadOnly OldIndividual As List(Of String)

    Public Sub New()
        Cleanup()
        ' The colour rows, read as "type|colour", and the EnTransCardColor setting are saved so
        ' Dispose can restore what the tests change.
        OldColours = Rows("SELECT TransType, TransColor FROM TransColor")
        OldIndividual = Rows("SELECT EnTransCardColor FROM SystemInformation")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each r In OldColours
            Exec("UPDATE TransColor SET TransColor = '" & r.Split("|"c)(1) & "' WHERE TransType = '" & r.Split("|"c)(0) & "'")
        Next
        ' Only the first SystemInformation value is saved and written back.
        If OldIndividual.Count > 0 Then Exec("UPDATE SystemInformation SET EnTransCardColor = '" & OldIndividual(0) & "'")
        Cleanup()
    End Sub

    Private Sub Cleanup()
        ' Rows that refer to a card, staff number or user are deleted before the rows they refer
        ' to.
        Exec("DELETE FROM CardLocation WHERE CardNo = '460042'", "DELETE FROM Cards WHERE CardNo = '460042'", "DELETE FROM Personnel WHERE StaffNo = 'Q46S'",
             "DELETE FROM Area WHERE AreaTag = 'Q46AR'", "DELETE FROM SystemUserLogin WHERE SystemUser = '" & Q46User & "'",
             "DELETE FROM SystemUser WHERE Username = '" & Q46User & "'",
             "DELETE FROM AuditTrail WHERE SystemUser IN ('" & Q46User & "', '" & User & "')")
    End Sub

    Private Function MainWithReader() As BridaTo.frmMain
        Dim main = NewMain()
        ' Each "field|value" adds index 0 of a parallel list, tying Q46RD to unit 42, controller
        ' type 01, communication type 3 and 127.0.0.46.
        For Each p In {"ReaderTag|Q46RD", "UnitNo|42", "ControllerType|01", "CommunicationType|3", "TerminalServer|", "IPAddress|127.0.0.46"}
            CType(GetField(main, p.Split("|"c)(0)), ArrayList).Add(p.Split("|"c)(1))
        Next
        SetField(main, "CurrentDevTag", "Q46RD")
        Return main
    End Function

    <Fact>
    Public Sub SendDateTimeGoesStraightThroughTheSocketToTheIconsUnit()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim main = MainWithReader()
        Try
            Using peer = ConnectToListener(main, listener)
                Dim sock = Ctl(Of AxMSWinsockLib.AxWinsock)(main, "wsckClient")
                ' Winsock's Connect returns before the connection is made, so messages are pumped
                ' for up to 5 s until it is.
                Pump(Function() sock.CtlState = MSWinsockLib.StateConstants.sckConnected, 5)
                Call0(main, "tsmiMain_LiftSendDT_Click", Nothing, EventArgs.Empty)
                ' With a receive timeout, a command that never comes fails the Read instead of
                ' blocking the test.
                peer.ReceiveTimeout = 5000
                Dim got As New Text.StringBuilder, b(0) As Byte
                ' Bytes are read one at a time up to the carriage return (13), which is not kept.
                Do While peer.GetStream().Read(b, 0, 1) = 1 AndAlso b(0) <> 13
                    got.Append(ChrW(b(0)))
                Loop
                ' Unit 42 is 2A in hex; Monday is weekday 1; then yyMMddHHmmss.
                Assert.Matches("^3,2ATDT[1-7]\d{12}$", got.ToString())
                ' Substring(7, 7) skips "3,2ATDT" and takes the weekday digit (Monday 1, so a
                ' Wednesday gives 3) and yyMMdd.
                Assert.Equal(CStr(Weekday(Now, FirstDayOfWeek.Monday)) & Now.ToString("yyMMdd"), got.ToString().Substring(7, 7))
            End Using
            ' The command went straight to the socket, so nothing is queued.
            Assert.Empty(CType(GetField(main, "CmdToServer"), Queue))
        Finally
            main.Dispose()
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub DevicePropertiesShowTheIconsReader()
        Dim main = MainWithReader()
        Try
            Call0(main, "tsmiMain_Properties_Click", Nothing, EventArgs.Empty)
            ' The properties form is found after the call returns, so it was shown without a modal
            ' loop.
            Dim f = Application.OpenForms.Cast(Of Form).Single(Function(x) x.GetType().Name = "frmDeviceProperties")
            ' Controller type 01 is shown as DAC100, communication type 3 as LAN/TCP, and the
            ' terminal server box shows the IP address.
            Assert.Equal({"Q46RD", "42", "DAC100", "LAN/TCP", "127.0.0.46"},
                         {"txtDoorTag", "txtUnitNo", "txtControllerType", "txtCommType", "txtTermSvr"}.Select(Function(n) Ctl(Of TextBox)(f, n).Text))
            f.Close()
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TransactionColourChangedFromTheClientColoursTheNextRow()
        Dim main = MainWithReader()
        Call0(main, "LoadColorList")
        ' A colour different from the first one in the list is picked so the change can be
        ' observed.
        Dim colour = If(CStr(CType(GetField(main, "ColorList"), ArrayList)(0)).Trim = "Khaki", "Plum", "Khaki")
        Try
            Using mb As New MsgBoxAnswerer(DialogResult.Yes),
                  drv As New WhenShown("frmTransColor", Sub(f)
                                                            Ctl(Of CheckBox)(f, "CboxIndividual").Checked = False
                                                            Ctl(Of ComboBox)(f, "ComboCard").SelectedItem = colour
                                                            Click(f, "btnUpdate")
                                                        End Sub)
                Call0(main, "tsmiMain_TransColor_Click", Nothing, EventArgs.Empty)
                Assert.True(drv.Seen)
                Assert.Contains(mb.Texts, Function(t) t.Contains("have been updated"))
            End Using
            Assert.Equal({colour}, Rows("SELECT TransColor FROM TransColor WHERE TransType = 'Card'"))
            ' The next transaction shown, a door event for Q46RD, becomes row 0 of the grid and
            ' must carry the chosen colour.
            Call0(main, "DisplayTransaction", "14/12/2026", "10:00:00", "460042", "Valid In", "Q46RD", CInt(BridaTo.TxnCategory.Door), "")
            Assert.Equal(Drawing.Color.FromName(colour), Ctl(Of DataGridView)(main, "dgvMain_Trans_All").Rows(0).DefaultCellStyle.BackColor)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LocateCardShowsTheAreaOfTheLastSwipeAndItsPlanOnTheMap()
        Exec("INSERT INTO Personnel (StaffNo, Name, DeptTag, PostTag, WorkSchd_Set, PhotoTag) VALUES ('Q46S', 'Q46 Located', '', '', '1', '')",
             "INSERT INTO Cards (CardNo, StaffNo, PIN, Start_Date, Expiry_Date, AccTag, LiftAccTag, CardType, TmpCardNo, SkipAPB, SendBit, ExpiryCheckBit, IMX_Mgmt, Blocked) " &
             "VALUES ('460042', 'Q46S', '0000', '20240101', '20991231', '', '', 'USR', '000000', '0', '0', '0', '0', '0')",
             "INSERT INTO Area (AreaTag, AreaDesc, FlrPlanTag) VALUES ('Q46AR', 'q46 area', 'Q46PLAN')",
             "INSERT INTO CardLocation (CardNo, SDate, STime, AreaTag) VALUES ('460042', '20261214', '100000', 'Q46AR')")
        Dim main = MainWithReader()
        Dim tv = Ctl(Of TreeView)(main, "tvMain_Map")
        ' The tree is rebuilt with a root and two plan nodes so no saved plans are needed.
        tv.Nodes.Clear()
        tv.Nodes.Add("Floor Plans").Nodes.AddRange({New TreeNode("Main"), New TreeNode("Q46PLAN")})
        Dim area As String = Nothing
        Try
            Using mb As New MsgBoxAnswerer(DialogResult.OK),
                  drv As New WhenShown("frmCardLocation", Sub(f)
                                                              Ctl(Of ComboBox)(f, "cboCardLocTrace_CardNo").Text = "460042"
                                                              Click(f, "btnCardLocTrace_Search")
                                                              ' The area is read after the search, while the
                                                              ' dialog is still open.
                                                              area = Ctl(Of TextBox)(f, "txtCardLocTrace_Area").Text
                                                              Click(f, "btnCardLocTrace_ShowMap")
                                                          End Sub)
                Call0(main, "tsmMain_LocateCard_Click", Nothing, EventArgs.Empty)
                Assert.True(drv.Seen)
            End Using
            Assert.Equal("Q46AR", area)
            ' Show Map selects the node of the area's plan, Q46PLAN.
            Assert.Equal("Q46PLAN", tv.SelectedNode.Text)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SystemGroupAreaAndTerminalServerMenusOpenTheirFormsWithTheClientsValues()
        Dim main = MainWithReader()
        CType(GetField(main, "arrModule"), ArrayList).Add("Demo")
        Dim got As New List(Of String)
        Try
            ' Each entry is "handler|form type|fields"; the listed fields are read from the dialog
            ' by reflection and joined with commas.
            For Each m In {"tsmMain_SysGroup_Click|frmSysGroupSettings|DBPath,CrtUser", "tsmMain_Area_Click|frmArea|DBPath,User,QueryCtrltype_MF",
                           "TerminalServerToolStripMenuItem_Click|frmTermSvr|DBPath,CrtUser"}
                Dim p = m.Split("|"c)
                Using drv As New WhenShown(p(1), Sub(f) got.Add(p(1) & ":" & String.Join(",", p(2).Split(","c).Select(Function(n) CStr(GetField(f, n))))))
                    Call0(main, p(0), Nothing, EventArgs.Empty)
                End Using
            Next
            Assert.Equal({"frmSysGroupSettings:127.0.0.1," & User, "frmArea:127.0.0.1," & User & ", WHERE (ControllerType < 'A%') ",
                          "frmTermSvr:127.0.0.1," & User}, got)
            ' None of the three forms is given the client's command queue: the server reloads terminal servers on the
            ' XCCRRL the reader form's changes send, and reads Reader.AreaIn/AreaOut at each swipe.
            Assert.Empty(CType(GetField(main, "CmdToServer"), Queue))
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DialogsOpenedAndClosedFromTheMenusAreDisposedAndTheClientOutlivesFinalization()
        Dim main = MainWithReader()
        CType(GetField(main, "arrModule"), ArrayList).Add("Demo")
        ' WeakReferences let the test record dialogs without keeping them alive for the collector.
        Dim shown As New List(Of WeakReference), undisposed As New List(Of String), picked = 0
        ' One driver: on the card form the Staff and Door Acc pickers are opened first, as a user adding a card does;
        ' every other dialog is closed as soon as it shows.
        Dim drv As New Timer With {.Interval = 150}
        AddHandler drv.Tick, Sub()
                                 ' The last visible open form other than the window and message
                                 ' boxes is the dialog on top.
                                 Dim top = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Visible AndAlso x IsNot main AndAlso x.GetType().Name <> "MessageBoxForm")
                                 If top Is Nothing Then Return
                                 ' Each distinct dialog is recorded once.
                                 If Not shown.Any(Function(w) w.Target Is top) Then shown.Add(New WeakReference(top))
                                 If top.GetType().Name = "frmCards" AndAlso picked < 2 Then
                                     picked += 1
                                     Dim handler = If(picked = 1, "btnCards_StfNoSel_Click", "btnCards_AccSel_Click")
                                     ' BeginInvoke opens the picker after the tick returns, not
                                     ' within it; the picker's own modal loop keeps the timer
                                     ' ticking, and the Else branch closes it.
                                     top.BeginInvoke(Sub() Call0(top, handler, Nothing, EventArgs.Empty))
                                 Else
                                     top.Close()
                                 End If
                             End Sub
        Try
            main.Show()
            Using mb As New MsgBoxAnswerer()
                drv.Start()
                ' Each menu's Call0 returns once its dialog has been closed.
                For Each m In MenusWithDialogs
                    Call0(main, m, Nothing, EventArgs.Empty)
                    ' Any dialog still reachable and not disposed is recorded as "menu:form".
                    undisposed.AddRange(From w In shown Let f = CType(w.Target, Form) Where f IsNot Nothing AndAlso Not f.IsDisposed Select m & ":" & f.GetType().Name)
                    shown.Clear()
                    ' A dialog left undisposed would be finalized here, on Mono's finalizer thread, while the client runs.
                    GC.Collect()
                    ' Waiting for the finalizers makes any such finalization happen before the
                    ' next menu runs.
                    GC.WaitForPendingFinalizers()
                    Application.DoEvents()
                Next
                drv.Stop()
            End Using
            ' Both pickers were opened from the card form.
            Assert.Equal(2, picked)
            Assert.Empty(undisposed)
            ' The client still runs and answers: its menu opens and closes a dialog again.
            Assert.True(main.Visible)
            ' shown was cleared after the last menu, so Single checks that exactly the About
            ' dialog showed.
            drv.Start()
            Call0(main, "tsmMain_About_Click", Nothing, EventArgs.Empty)
            Assert.Single(shown)
        Finally
            drv.Dispose()
            main.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Each name is a handler with (sender, EventArgs), called by Call0 with Nothing and
    ''' EventArgs.Empty.
    ''' </summary>
    Private Shared ReadOnly MenusWithDialogs As String() =
        {"tsmMain_Card_Click", "tsmMain_SysUser_Click", "tsmMain_SysConfig_Click", "tsmMain_SysGroup_Click", "tsmMain_TransColor_Click",
         "tsmMain_UploadRemove_Click", "tsmMain_CardType_Click", "tsmMain_LocateCard_Click", "tsmMain_Personnel_Click", "tsmMain_TempCard_Click",
         "tsmMain_Department_Click", "tsmMain_Position_Click", "tsmBlock_Ext_Click", "tsmMain_PINCode_Click", "tsmMain_DoorAcc_Click",
         "tsmMain_DoorTZ_Click", "tsmMain_Holiday_Click", "tsmMain_Timer_Click", "tsmMain_Timezone_Click", "tsmMain_GAPB_Click",
         "tsmMain_Area_Click", "tsmMain_AlmAck_Click", "AlarmArchiveToolStripMenuItem_Click", "TerminalServerToolStripMenuItem_Click",
         "ImportExportToolStripMenuItem_Click", "tsmMain_About_Click"}

    <Fact>
    Public Sub ShutDownFromTheMenuRemovesTheLoginRowAndClosesTheClient()
        ' An administrator with password pw46 and a session row for this machine, which the shut
        ' down must remove.
        Exec("INSERT INTO SystemUser (Username, Name, Password, SysGroupTag) VALUES ('" & Q46User & "', 'q46', 'pw46', 'Administrator')",
             "INSERT INTO SystemUserLogin (SystemUser, Workstation) VALUES ('" & Q46User & "', '" & Environment.MachineName & "')")
        Dim main = NewMain()
        main.User = Q46User
        ' frmLogout calls the default instance (the startup form in the program): point it at this one.
        Dim forms = GetType(BridaTo.frmMain).Assembly.GetType("BridaTo.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        Dim slot = forms.GetType().GetField("m_frmMain")
        slot.SetValue(forms, main)
        Try
            main.Show()
            Using mb As New MsgBoxAnswerer(DialogResult.OK),
                  drv As New WhenShown("frmLogout", Sub(f)
                                                        Ctl(Of TextBox)(f, "txtPassword").Text = "pw46"
                                                        Click(f, "BtnLogout")
                                                    End Sub)
                ' The shut down shows frmLogout; the driver enters the password and presses
                ' BtnLogout.
                Call0(main, "tsmMain_ShutDown_Click", Nothing, EventArgs.Empty)
                Assert.True(drv.Seen)
                ' No message box may appear during the logout.
                Assert.Empty(mb.Texts)
            End Using
            Assert.Empty(Rows("SELECT Workstation FROM SystemUserLogin WHERE SystemUser = '" & Q46User & "'"))
            Assert.Contains("Successfully exit MAIS", Rows("SELECT Description FROM AuditTrail WHERE SystemUser = '" & Q46User & "'"))
            ' The main form closes from the program's own loop, once the dialog's loop has returned.
            Dim until = Now.AddSeconds(5)
            ' Messages are pumped for up to 5 s so the window's close can run.
            While main.Visible AndAlso Now < until
                Application.DoEvents()
            End While
            Assert.False(main.Visible)
        Finally
            ' The default instance is reset so later tests don't reach a disposed window through
            ' it.
            slot.SetValue(forms, Nothing)
            main.Dispose()
        End Try
    End Sub
End Class
