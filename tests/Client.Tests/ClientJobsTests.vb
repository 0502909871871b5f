Imports System.Reflection
Imports System.Runtime.Serialization

''' <summary>The client's main window (044 frmMain) without its start (splash, login, socket): the form and
''' its controls are built, its lists made empty, and its database set to the stand-in.</summary>
Friend Module MainKit
    ''' <summary>
    ''' Instance members of any visibility, so the helpers reach the form's private fields, controls
    ''' and handlers; shared members are not found with these flags.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Friend Function NewMain() As BridaTo.frmMain
        ' The object is created without running any frmMain constructor, so none of its own start
        ' code runs and every field starts as Nothing or zero.
        Dim f = CType(FormatterServices.GetUninitializedObject(GetType(BridaTo.frmMain)), BridaTo.frmMain)
        ' Form's parameterless constructor is run on the bare object so the Windows Forms base
        ' state exists before InitializeComponent adds controls; frmMain's own constructor is
        ' still skipped.
        GetType(Form).GetConstructor(Type.EmptyTypes).Invoke(f, Nothing)
        For Each fi In GetType(BridaTo.frmMain).GetFields(Flags)
            ' Fields already set, for example by Form's constructor, are left as they are.
            If fi.GetValue(f) IsNot Nothing Then Continue For
            ' Only ArrayList, Queue and clsLogs fields get a fresh instance from their
            ' parameterless constructor; these are the empty lists the handlers add to, such as
            ' ReaderTag, UnitNo and CmdToServer.
            If fi.FieldType Is GetType(ArrayList) OrElse fi.FieldType Is GetType(Queue) OrElse fi.FieldType.Name = "clsLogs" Then
                fi.SetValue(f, Activator.CreateInstance(fi.FieldType))
            End If
        Next
        ' SetField walks the base types, so SQL is found even if a base class declares it; every
        ' query the form makes then goes to the tests' Server.
        SetField(f, "SQL", New clsDB.clsDatabase With {.DBServer = Server})
        f.User = User
        ' InitializeComponent runs last, after the lists, database and User exist; Call0 finds it
        ' by its name and zero arguments.
        Call0(f, "InitializeComponent")
        Return f
    End Function

    ''' <summary>Shows the window and connects its server socket to the test's own listener; returns the listener's end.</summary>
    Friend Function ConnectToListener(ByVal f As BridaTo.frmMain, ByVal listener As Net.Sockets.TcpListener) As Net.Sockets.TcpClient
        ' The window is shown first so its hosted controls, the Winsock one included, are created
        ' before the socket is used.
        f.Show()
        Dim sock = Ctl(Of AxMSWinsockLib.AxWinsock)(f, "wsckClient")
        sock.RemoteHost = "127.0.0.1"
        ' The listener may be started on port 0, so its real port is read from LocalEndpoint after
        ' Start.
        sock.RemotePort = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        sock.Connect()
        ' Blocks until the Winsock connection arrives; the returned client is the test's end of
        ' that connection.
        Return listener.AcceptTcpClient()
    End Function

    Friend Sub SetField(ByVal o As Object, ByVal name As String, ByVal value As Object)
        Dim t = o.GetType()
        ' Walks up the base types until one declares the field; if none does, t becomes Nothing
        ' and the next GetField throws.
        Do Until t.GetField(name, Flags) IsNot Nothing
            t = t.BaseType
        Loop
        t.GetField(name, Flags).SetValue(o, value)
    End Sub

    Friend Function GetField(ByVal o As Object, ByVal name As String) As Object
        ' Unlike SetField, only the object's own runtime type is searched, so a private field
        ' declared on a base class is not found.
        Return o.GetType().GetField(name, Flags).GetValue(o)
    End Function

    Friend Function Call0(ByVal o As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        ' Takes the first method whose name and parameter count match; among overloads with the
        ' same count, GetMethods' order decides, none throws InvalidOperationException, and an
        ' exception inside the method comes back wrapped in TargetInvocationException.
        Return o.GetType().GetMethods(Flags).First(Function(m) m.Name = name AndAlso m.GetParameters().Length = args.Length).Invoke(o, args)
    End Function

    ''' <summary>Runs the message loop until the condition holds or the seconds are over.</summary>
    Friend Sub Pump(ByVal Until As Func(Of Boolean), ByVal Seconds As Integer)
        ' The deadline is fixed once; a condition already true returns without pumping, and a
        ' timeout returns silently, so callers assert the condition themselves.
        Dim T = Now.AddSeconds(Seconds)
        Do Until Until() OrElse Now > T
            Application.DoEvents()
        Loop
    End Sub
End Module

''' <summary>Login (044 frmLogin): password check, the one-session lock and the administrator's forced login.</summary>
Public Class LoginTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every Fact; Cleanup first
    ''' removes rows left by an aborted run, then one operator (group Q11G) and one administrator
    ''' are added, both with password pw11.
    ''' </summary>
    Public Sub New()
        Cleanup()
        Exec("INSERT INTO SystemUser (Username, Name, Password, SysGroupTag) VALUES ('q11op', 'q11', 'pw11', 'Q11G')",
             "INSERT INTO SystemUser (Username, Name, Password, SysGroupTag) VALUES ('q11adm', 'q11', 'pw11', 'Administrator')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Cleanup()
    End Sub

    Private Sub Cleanup()
        ' Login rows are removed before the users they name, then the audit rows the logins wrote.
        Exec("DELETE FROM SystemUserLogin WHERE SystemUser IN ('q11op', 'q11adm')", "DELETE FROM SystemUser WHERE Username IN ('q11op', 'q11adm')",
             "DELETE FROM AuditTrail WHERE SystemUser IN ('q11op', 'q11adm')")
    End Sub

    Private Function TryLogin(ByVal main As BridaTo.frmMain, ByVal name As String, ByVal pwd As String, ByVal answer As DialogResult, ByRef texts As List(Of String)) As Boolean
        ' Every message box shown during the check gets the given answer, and its text is
        ' collected in mb.Texts.
        Using f As New BridaTo.frmLogin, mb As New MsgBoxAnswerer(answer)
            ' fMain gives the login form the main window, which a successful login updates (the
            ' test reads main.User afterwards).
            SetField(f, "fMain", main)
            Dim cb = Ctl(Of ComboBox)(f, "CmbBoxUsrname")
            ' Items.Add returns the new item's index, so selecting it makes the name the combo's
            ' current item.
            cb.SelectedIndex = cb.Items.Add(name)
            Ctl(Of TextBox)(f, "txtPwd").Text = pwd
            ' The check is called directly instead of through the login button; its Boolean result
            ' is the test's verdict.
            Dim ok = CBool(Call0(f, "CheckLoginDetails"))
            ' The texts are copied while the answerer is still alive, before the Using disposes
            ' it.
            texts = mb.Texts.ToList()
            Return ok
        End Using
    End Function

    <Fact>
    Public Sub WrongPasswordIsRefusedThenLoginHoldsTheSessionAgainstASecondLogin()
        Dim main = NewMain(), texts As List(Of String) = Nothing
        Assert.False(TryLogin(main, "q11op", "bad", DialogResult.OK, texts))
        Assert.Contains(texts, Function(t) t.Contains("Invalid password"))
        ' A refused login must leave no session row behind.
        Assert.Empty(Rows("SELECT Workstation FROM SystemUserLogin WHERE SystemUser = 'q11op'"))

        Assert.True(TryLogin(main, "q11op", "pw11", DialogResult.OK, texts))
        Assert.Equal("q11op", main.User)
        ' A successful login writes exactly one session row, naming this machine.
        Assert.Equal({Environment.MachineName}, Rows("SELECT Workstation FROM SystemUserLogin WHERE SystemUser = 'q11op'"))

        ' The same operator again (another PC): not an administrator, so refused.
        Assert.False(TryLogin(main, "q11op", "pw11", DialogResult.OK, texts))
        Assert.Contains(texts, Function(t) t.Contains("is not administrator user"))
    End Sub

    <Fact>
    Public Sub AdministratorMayForceTheLoginOverHisOtherSession()
        ' A session for the administrator already exists on another workstation before the login.
        Exec("INSERT INTO SystemUserLogin (SystemUser, Workstation) VALUES ('q11adm', 'Q11OTHERPC')")
        Dim main = NewMain(), texts As List(Of String) = Nothing
        ' Yes answers the question about the other session; afterwards only this machine's row
        ' remains and the message named the other workstation.
        Assert.True(TryLogin(main, "q11adm", "pw11", DialogResult.Yes, texts))
        Assert.Contains(texts, Function(t) t.Contains("Q11OTHERPC"))
        Assert.Equal({Environment.MachineName}, Rows("SELECT Workstation FROM SystemUserLogin WHERE SystemUser = 'q11adm'"))
    End Sub
End Class

''' <summary>Floor plan (044 frmMain): save with an image, the design-mode drop saved to FloorDeviceMap, delete.</summary>
Public Class FloorPlanTests
    Implements IDisposable

    Public Sub New()
        Cleanup()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Cleanup()
    End Sub

    Private Sub Cleanup()
        Exec("DELETE FROM FloorPlan WHERE FlrPlanTag = 'Q11Plan'", "DELETE FROM FloorDeviceMap WHERE DeviceTag = 'Q11FD'",
             "DELETE FROM AuditTrail WHERE SystemUser = '" & User & "' AND FormName = 'Main Form'")
    End Sub

    <Fact>
    Public Sub SavedPlanKeepsItsImageAndADraggedIconItsPlace()
        Dim main = NewMain()
        ' A 2x2 bitmap encoded as BMP gives the image bytes SaveFloorPlan stores.
        Using bmp As New Drawing.Bitmap(2, 2), outp As New MemoryStream
            bmp.Save(outp, Drawing.Imaging.ImageFormat.Bmp)
            Call0(main, "SaveFloorPlan", "Q11Plan", "plan q11", outp.ToArray())
        End Using
        Assert.Equal({"Q11Plan|plan q11"}, Rows("SELECT FlrPlanTag, FlrPlanDesc FROM FloorPlan WHERE FlrPlanTag = 'Q11Plan'"))
        ' Loading the plan back and finding a 2x2 image shows the stored bytes decode to the same
        ' picture.
        Call0(main, "RetrieveFloorPlanMap", "Q11Plan")
        Assert.Equal(New Drawing.Size(2, 2), Ctl(Of PictureBox)(main, "picboxMain").Image.Size)

        ' The icon starts on plan Main at (1,1); after SaveDeviceIcon the single row must show the
        ' new plan and point, so it is updated rather than duplicated.
        Exec("INSERT INTO FloorDeviceMap (FlrPlanTag, DeviceTag, DeviceType, FlrCoX, FlrCoY, DevEnable) VALUES ('Main', 'Q11FD', 'R', '1', '1', '1')")
        main.SaveDeviceIcon("Q11Plan", "Q11FD", New Drawing.Point(120, 45))
        Assert.Equal({"Q11Plan|120|45"}, Rows("SELECT FlrPlanTag, FlrCoX, FlrCoY FROM FloorDeviceMap WHERE DeviceTag = 'Q11FD'"))

        Call0(main, "DeleteFloorPlan", "Q11Plan")
        Assert.Empty(Rows("SELECT FlrPlanTag FROM FloorPlan WHERE FlrPlanTag = 'Q11Plan'"))
    End Sub
End Class

''' <summary>Door icon menu (044 frmMain): pulse lock release, send date/time, delete reader.</summary>
Public Class DoorMenuTests
    Implements IDisposable

    Public Sub New()
        Cleanup()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Cleanup()
    End Sub

    Private Sub Cleanup()
        Exec("DELETE FROM FloorDeviceMap WHERE DeviceTag = 'Q11DM'", "DELETE FROM Reader WHERE ReaderTag = 'Q11DM'",
             "DELETE FROM Accessibility WHERE DoorTag = 'Q11DM'", "DELETE FROM ReaderTimezone WHERE ReaderTag = 'Q11DM'",
             "DELETE FROM TerminalServer WHERE TermSvrTag = 'Q11TS'", "DELETE FROM AuditTrail WHERE SystemUser = '" & User & "' AND FormName = 'Main Form'")
    End Sub

    <Fact>
    Public Sub PulseLockReleaseIsQueuedForTheIconsUnit()
        Dim main = NewMain()
        ' ReaderTag and UnitNo are read as parallel lists: index 0 ties door Q11DM to unit 12.
        CType(GetField(main, "ReaderTag"), ArrayList).Add("Q11DM")
        CType(GetField(main, "UnitNo"), ArrayList).Add("12")
        SetField(main, "CurrentDevTag", "Q11DM")
        Call0(main, "SendPLR", 1)
        Dim q = CType(GetField(main, "CmdToServer"), Queue)
        ' No socket is connected, so the command is queued; unit 12 appears as hex 0C, and User is
        ' right-aligned in 25 characters, e.g. a 5-letter user follows 20 spaces.
        Assert.Equal({"5,0CCPR" & New String(" "c, 25 - User.Length) & User}, q.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub DeleteReaderRemovesItsRows()
        Exec("INSERT INTO TerminalServer (TermSvrTag, IPAddr, Description) VALUES ('Q11TS', '127.0.0.111', '')",
             "INSERT INTO Reader (ReaderTag, UnitNo, ControllerType, Description, AreaIn, AreaOut, PINOffset, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, InhibitAccess, " &
             "CardDatabase, CardPIN, DoorSensor, EventType, EventDuration, KeypadType, FloorPlan, DoorOpenTime, CommType, TermSvrTag, SecurityStatus, EnPBTZ, UnPBTZ) " &
             "VALUES ('Q11DM', '3', '01', '', '', '', '0', '05', 'FreeAccTZ', '0', 'NoAccTZ', '0', '0', '1', '0', '0', '0', '00', '0', 'Main', '10', '3', 'Q11TS', '0', '00', '00')",
             "INSERT INTO FloorDeviceMap (FlrPlanTag, DeviceTag, DeviceType, FlrCoX, FlrCoY, DevEnable) VALUES ('Main', 'Q11DM', 'R', '1', '1', '1')",
             "INSERT INTO Accessibility (AccTag, DoorTag, SetNo, Description) VALUES ('Q11ACC', 'Q11DM', '01', '')",
             "INSERT INTO ReaderTimezone (ReaderTag, SetNo, TZTag) VALUES ('Q11DM', '01', 'FreeAccTZ')")
        Dim main = NewMain()
        Using mb As New MsgBoxAnswerer(DialogResult.OK)
            ' The device type 'R'c selects a reader; no message box may appear during the delete.
            Call0(main, "DeleteDeviceFromDatabase", "R"c, "Q11DM")
            Assert.Empty(mb.Texts)
        End Using
        ' The reader's rows in all five tables go, its terminal server included.
        For Each q In {"SELECT DeviceTag FROM FloorDeviceMap WHERE DeviceTag = 'Q11DM'", "SELECT ReaderTag FROM Reader WHERE ReaderTag = 'Q11DM'",
                         "SELECT DoorTag FROM Accessibility WHERE DoorTag = 'Q11DM'", "SELECT ReaderTag FROM ReaderTimezone WHERE ReaderTag = 'Q11DM'",
                         "SELECT TermSvrTag FROM TerminalServer WHERE TermSvrTag = 'Q11TS'"}
            Assert.Empty(Rows(q))
        Next
    End Sub
End Class
