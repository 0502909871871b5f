Imports System.Reflection

' Jobs of 029 frmDevReader, 028 frmDeviceSettings and 027 frmEventSetup/frmFireEvac through their
' own code, against VelraVik on the SQL Server stand-in (stubs/start.sh). Commands go to the
' caller's SendCmd, as 044's QueueCommand receives them. Test rows use the tags Q16* and unit
' numbers 61-62 and are removed again.
<Collection("VelraVik")>
Public Class DeviceFormsTests
    Private Const Server As String = "127.0.0.1"
    ''' <summary>
    ''' MF is a whole WHERE clause on the bare column, MFR is the same filter qualified with the
    ''' Reader table, and CP and L are bare conditions. As a string comparison, &lt; 'A%' keeps
    ''' types such as '02' and drops 'A1'.
    ''' </summary>
    Private Const MF As String = " WHERE (ControllerType < 'A%') "
    Private Const MFR As String = " WHERE Reader.ControllerType < 'A%' "
    Private Const CP As String = " (Reader.ControllerType IN ('03','06','09')) "
    Private Const L As String = " (Reader.ControllerType IN ('04','07','0A')) "

    Private Shared Sub Exec(ParamArray sql As String())
        For Each s In sql
            Dim db As New clsDB.clsDatabase With {.DBServer = Server}
            ' Each statement gets its own clsDatabase and must succeed, or the test stops with
            ' that statement as its message.
            Assert.True(db.ExecuteSQLCommand(s), s)
        Next
    End Sub

    Private Shared Function Rows(sql As String) As List(Of String)
        Dim db As New clsDB.clsDatabase With {.DBServer = Server}, r As New ArrayList
        Assert.True(db.ExecuteSQLQuery(sql, r), sql)
        ' The rows keep clsDatabase's trailing bar and only their outer spaces are trimmed.
        ' Callers remove the padding inside columns with Replace or TrimEnd.
        Return r.Cast(Of String).Select(Function(x) x.Trim).ToList()
    End Function

    Private Shared Function Ctl(Of T As Control)(f As Form, name As String) As T
        ' With searchAllChildren True, Find also looks inside tabs and panels. A name that is not
        ' found gives an empty array, and indexing it throws.
        Return DirectCast(f.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Sub Cleanup()
        ' Most test rows are removed by their Q16 tags. Rows that carry no such tag are matched
        ' otherwise: the two PIN codes used, the terminal server at the address the tests type in,
        ' and the audit rows of q16user.
        Exec("DELETE FROM Reader WHERE ReaderTag LIKE 'Q16%'", "DELETE FROM FloorDeviceMap WHERE DeviceTag LIKE 'Q16%'",
             "DELETE FROM ReaderTimezone WHERE ReaderTag LIKE 'Q16%'", "DELETE FROM ReaderTimer WHERE ReaderTag LIKE 'Q16%'",
             "DELETE FROM Accessibility WHERE DoorTag LIKE 'Q16%'", "DELETE FROM FireEvacDeviceGroup WHERE DevGrpTag LIKE 'Q16%'",
             "DELETE FROM PIN_Codes WHERE PINCode IN ('0050', '4916')", "DELETE FROM Holiday WHERE HolidayTag LIKE 'Q16%'",
             "DELETE FROM Accessibility WHERE AccTag LIKE 'Q16%'", "DELETE FROM FireEvacGroup WHERE FireEvacGroupTag LIKE 'Q16%'",
             "DELETE FROM FireEvacGroupConfig_Input WHERE FireEvacGroupTag LIKE 'Q16%'", "DELETE FROM FireEvacGroupConfig_Output WHERE FireEvacGroupTag LIKE 'Q16%'", "DELETE FROM TerminalServer WHERE IPAddr = '127.0.0.16'", "DELETE FROM AuditTrail WHERE SystemUser = 'q16user'")
    End Sub

    ' A controller as 029 would have saved it.
    Private Shared Sub MakeReader(tag As String, unit As String, ctl As String)
        ' Every column except tag, unit and controller type is fixed. The unit is a string, so
        ' callers choose its padding, such as '062'.
        Exec("INSERT INTO Reader (ReaderTag, UnitNo, ControllerType, Description, AreaIn, AreaOut, PINOffset, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, InhibitAccess, " &
             "CardDatabase, CardPIN, DoorSensor, EventType, EventDuration, KeypadType, FloorPlan, DoorOpenTime, CommType, TermSvrTag, SecurityStatus, EnPBTZ, UnPBTZ) " &
             "VALUES ('" & tag & "', '" & unit & "', '" & ctl & "', '', '', '', '0', '05', 'FreeAccTZ', '0', 'NoAccTZ', '0', '0', '1', '0', '0', '0', '00', '0', 'Main', '10', '2', 'TS1', '0', '00', '00')")
    End Sub

    ' A door controller (DAC 200, unit 62) with its default timezone sets.
    Private Shared Sub MakeDoor(Optional unit As String = "62")
        ' MakeDoor cleans up first, so the tests that start with it need no Cleanup of their own.
        Cleanup()
        MakeReader("Q16D", unit, "02")
        ' The two timezone sets are numbered 01 and 02. The accessibility test later expects
        ' FreeAccTZ to be saved as set 01.
        Exec("INSERT INTO ReaderTimezone VALUES ('Q16D', '01', 'FreeAccTZ')", "INSERT INTO ReaderTimezone VALUES ('Q16D', '02', 'NoAccTZ')")
    End Sub

    Private Shared Function NewDevSettings(sent As List(Of String), tab As Integer) As frmDeviceSettings.frmDeviceSettings
        Dim f As New frmDeviceSettings.frmDeviceSettings
        ' The tab number passed in is the one each test works on: 0 for door parameters, 1 for
        ' batch sending, 2 for PIN codes, 3 for door accessibility and 5 for holidays.
        f.DBPath = Server : f.User = "q16user" : f.SelTab = tab : f.sReaderTag = "Q16D"
        ' Medium priority is 3, which is why the expected commands below start with '3,'.
        f.QueuePrioLow = 1 : f.QueuePrioMed = 3 : f.QueuePrioHigh = 5
        ' The MF filter is narrowed to Q16 readers, so readers from other tests in the shared
        ' database do not enter the form's lists.
        f.QueryCtrlType_MF = MF & " AND ReaderTag LIKE 'Q16%' " : f.QueryCtrlType_MFR = MFR : f.QueryCtrlType_CP = CP : f.QueryCtrlType_D = " (Reader.ControllerType IN ('01','02','05','08')) " : f.QueryCtrlType_L = L
        f.arrModule = New ArrayList From {"Door"}
        ' Range(10, 84) yields 10 through 93, so Device holds the 84 names DEV10 to DEV93.
        f.Device = New ArrayList(Enumerable.Range(10, 84).Select(Function(n) "DEV" & n).ToArray())
        f.SendCmd = Sub(s As String) sent.Add(s)
        Return f
    End Function

    ' 029 opened as "New" or "Edit", placed at (x, 50) on the Main floor plan.
    Private Shared Function NewDevReader(sent As List(Of String), formType As String, x As Integer, ParamArray modules As String()) As frmDevReader.frmDevReader
        Dim f As New frmDevReader.frmDevReader
        f.ReaderTypeForm = formType : f.DBPath = Server : f.User = "q16user" : f.FlrPlanTag = "Main"
        ' This form takes its priorities as strings, while the device settings form takes numbers.
        f.QueuePrioLow = "1" : f.QueuePrioMed = "3" : f.QueuePrioHigh = "5" : f.MaxReader = 99
        f.QueryCtrlType_L = L : f.arrModule = New ArrayList(modules) : f.CurrentLoc = New Drawing.Point(x, 50)
        f.SendCmd = Sub(s As String) sent.Add(s)
        Return f
    End Function

    <Fact>
    Public Sub NewLanTcpReaderIsSavedWithItsAddressAndTheServerToldToReload()
        Cleanup()
        Try
            Dim sent As New List(Of String)
            Dim f = NewDevReader(sent, "New", 40, "Door")
            Using mb As New MsgBoxAnswerer()
                ' Tests have no message loop of their own. DoEvents runs whatever Show queued
                ' before the boxes are filled.
                f.Show() : Application.DoEvents()
                Ctl(Of TextBox)(f, "txtDevRdr_RdrTag").Text = "Q16R"
                Ctl(Of NumericUpDown)(f, "nudDevRdr_UnitNo").Value = 61
                ' As the assertion below shows, index 2 is saved as CommType 3. Index 1, used in
                ' the terminal-server test, is saved as 2.
                Ctl(Of ComboBox)(f, "cboDevRdr_CommType").SelectedIndex = 2
                Ctl(Of TextBox)(f, "txtIPAddr1st").Text = "127" : Ctl(Of TextBox)(f, "txtIPAddr2nd").Text = "0"
                Ctl(Of TextBox)(f, "txtIPAddr3rd").Text = "0" : Ctl(Of TextBox)(f, "txtIPAddr4th").Text = "16"
                Dim model = Ctl(Of ComboBox)(f, "cboDevRdr_RdrType")
                ' Picking this model is what saves the controller type as '08', as the first
                ' assertion shows.
                model.SelectedItem = "IPD-1200"
                Ctl(Of Button)(f, "btnDevRdr_Save").PerformClick()
                Application.DoEvents()
                ' Dispose runs inside the answerer's Using block, so messages raised while the
                ' form closes are still handled.
                f.Dispose()
            End Using
            ' Replace strips the padding of fixed-width columns before the comparison.
            Assert.Equal("Q16R|61|08|3|", Rows("SELECT ReaderTag, UnitNo, ControllerType, CommType FROM Reader WHERE ReaderTag = 'Q16R'").Single().Replace(" ", ""))
            ' The address is stored in TerminalServer and joined through the reader's TermSvrTag.
            ' Saving the reader therefore also created or reused that server row.
            Assert.Equal("127.0.0.16", Rows("SELECT TerminalServer.IPAddr FROM Reader INNER JOIN TerminalServer ON Reader.TermSvrTag = TerminalServer.TermSvrTag WHERE ReaderTag = 'Q16R'").Single().TrimEnd("|"c).Trim)
            ' The exact string XCCRRL must be among the sent commands, along with one command to
            ' unit 061 at priority 3 with the code TDT.
            Assert.Contains("XCCRRL", sent)
            Assert.Contains(sent, Function(s) s.StartsWith("3,061TDT"))
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub DoorParametersSendTheirCommandsThroughSendCmd()
        ' The door is bound by its place among the listed (MF) readers: an A1 unit left out of
        ' the list sorts before it, another door after it.
        MakeDoor("062")
        Try
            Dim sent As New List(Of String)
            MakeReader("Q16M", "0", "A1") : MakeReader("Q16E", "063", "02")
            ' Set 01 of the door gets a timer row, unlike set 02, which the TTN assertion below
            ' depends on.
            Exec("INSERT INTO ReaderTimer VALUES ('01', 'Q16D', 'FreeAccTimer')")
            Dim f = NewDevSettings(sent, 0)
            Using mb As New MsgBoxAnswerer()
                f.Show() : Application.DoEvents()
                Assert.Equal("Q16D", Ctl(Of TextBox)(f, "txtDevSet_Param_Tag").Text.Trim)
                ' A ToolStripButton is a ToolStripItem, not a Control, so Controls.Find cannot
                ' reach it. The form's private field is read instead.
                DirectCast(f.GetType().GetField("_tsbtn_RdrSend", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), ToolStripButton).PerformClick()
                Application.DoEvents()
                f.Dispose()
            End Using
            Assert.NotEmpty(sent)
            ' Every command must carry priority 1, 3 or 5, unit 062 and a three-letter code. This
            ' shows that nothing went to Q16E or to any other unit.
            Assert.All(sent, Sub(s) Assert.Matches("^[135],062[A-Z]{3}", s))
            ' Substring(5, 3) skips the priority, the comma and the three-digit unit. In
            ' '3,062TDT…' it gives 'TDT'.
            Assert.Contains(sent, Function(s) s.Substring(5, 3) = "TDT")
            ' NoAccTZ's timer is not on this door, so its TTN would lack its eight day fields.
            Assert.Equal({"3,062TTN010101010101010101"}, sent.Where(Function(s) s.Substring(5, 3) = "TTN").ToArray())
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub EventGroupIsSavedAndCloseAsksTheServerToReloadFireEvac()
        MakeDoor()
        Try
            Dim sent As New List(Of String)
            Dim f As New frmDevEventConfig.frmEventSetup
            f.DBPath = Server : f.User = "q16user" : f.PrioLow = "1" : f.PrioMed = "3" : f.PrioHgh = "5"
            f.QueryCtrlType_MF = MF : f.QueryCtrlType_MFR = MFR : f.QueryCtrlType_CP = CP : f.QueryCtrlType_L = L
            f.SendCmd = Sub(s As String) sent.Add(s)
            Using mb As New MsgBoxAnswerer(DialogResult.Yes)
                f.Show() : Application.DoEvents()
                ' The toolbar buttons are items of tsEventBar, so they are looked up by name in
                ' its Items collection.
                Ctl(Of ToolStrip)(f, "tsEventBar").Items("tsbtnNew").PerformClick()
                Ctl(Of TextBox)(f, "txtGrpTag").Text = "Q16G"
                Ctl(Of ComboBox)(f, "cboDevice").SelectedItem = "Q16D"
                Ctl(Of Button)(f, "btnAddDev").PerformClick()
                Ctl(Of ToolStrip)(f, "tsEventBar").Items("tsbtnSave").PerformClick()
                ' Save and Close are each followed by DoEvents, so any work they post runs before
                ' Dispose.
                Application.DoEvents()
                Ctl(Of ToolStrip)(f, "tsEventBar").Items("tsbtnClose").PerformClick()
                Application.DoEvents()
                f.Dispose()
            End Using
            ' The group row stores the door's unit, 62, which is MakeDoor's default.
            Assert.Equal({"Q16G|62|"}, Rows("SELECT DevGrpTag, UnitNo FROM FireEvacDeviceGroup WHERE DevGrpTag = 'Q16G'").Select(Function(r) r.Replace(" ", "")).ToArray())
            Assert.Contains("XCCRFE", sent)
        Finally
            Cleanup()
        End Try
    End Sub

    ' A second controller on the terminal server of the first (a serial model behind it).
    <Fact>
    Public Sub NewReaderOnATerminalServerIsSavedAndTheServerToldToReload()
        Cleanup()
        Try
            ' The values go in column order: tag, address and description. The tag contains a
            ' space, which the Replace in the assertion removes, giving LAN/TCP63.
            Exec("INSERT INTO TerminalServer VALUES ('LAN/TCP 63', '127.0.0.16', '')")
            Dim sent As New List(Of String)
            Dim f = NewDevReader(sent, "New", 60, "Door")
            Using mb As New MsgBoxAnswerer()
                f.Show() : Application.DoEvents()
                Ctl(Of TextBox)(f, "txtDevRdr_RdrTag").Text = "Q16S"
                Ctl(Of NumericUpDown)(f, "nudDevRdr_UnitNo").Value = 63
                Ctl(Of ComboBox)(f, "cboDevRdr_CommType").SelectedIndex = 1
                Ctl(Of ComboBox)(f, "cboDevRdr_TS").SelectedItem = "LAN/TCP 63"
                Ctl(Of ComboBox)(f, "cboDevRdr_RdrType").SelectedItem = "DAC200"
                Ctl(Of Button)(f, "btnDevRdr_Save").PerformClick()
                Application.DoEvents()
                f.Dispose()
                ' The check runs inside the Using block, while mb.Texts still holds every message
                ' shown during the save.
                Assert.DoesNotContain(mb.Texts, Function(t) t.Contains("does not match"))
            End Using
            ' Index 1 saves CommType 2 together with the chosen server's tag, and DAC200 is saved
            ' as '02'.
            Assert.Equal("Q16S|63|02|2|LAN/TCP63|", Rows("SELECT ReaderTag, UnitNo, ControllerType, CommType, TermSvrTag FROM Reader WHERE ReaderTag = 'Q16S'").Single().Replace(" ", ""))
            Assert.Contains("XCCRRL", sent)
            Assert.Contains(sent, Function(s) s.StartsWith("3,063TDT"))
        Finally
            Cleanup()
        End Try
    End Sub

    ' A door edited into a lift gets its own default floor zones and selections, though another
    ' lift already holds rows of the same names.
    <Fact>
    Public Sub DoorEditedIntoALiftGetsItsOwnDefaultFloorRows()
        MakeDoor()
        Try
            MakeReader("Q16L", "64", "04")
            Exec("UPDATE Reader SET CommType = '1', TermSvrTag = '' WHERE ReaderTag = 'Q16D'",
                 "INSERT INTO LiftFlrZone VALUES ('Q16L', '01', 'AllFloorZone')", "INSERT INTO LiftFlrZone VALUES ('Q16L', '02', 'NoFloorZone')",
                 "INSERT INTO LiftFlrSelection VALUES ('Q16L', 'AllFloors', '01')", "INSERT INTO LiftFlrSelection VALUES ('Q16L', 'NoFloors', '02')")
            Dim sent As New List(Of String)
            Dim f = NewDevReader(sent, "Edit", 40, "Door", "Lift")
            ' ReaderTag is set before Show, so the form opens on Q16D in Edit mode.
            f.ReaderTag = "Q16D"
            Using mb As New MsgBoxAnswerer()
                f.Show() : Application.DoEvents()
                Ctl(Of ComboBox)(f, "cboDevRdr_CtrlType").SelectedItem = "Lift"
                Ctl(Of ComboBox)(f, "cboDevRdr_RdrType").SelectedItem = "LAC500"
                Ctl(Of Button)(f, "btnDevRdr_Save").PerformClick()
                Application.DoEvents()
                f.Dispose()
                Assert.Contains("Reader has successfully updated.", mb.Texts)
            End Using
            ' Two zone rows and two selection rows now belong to Q16D itself, with set numbers 01
            ' and 02, next to the Q16L rows inserted above.
            Assert.Equal({"Q16D|01|AllFloorZone|", "Q16D|02|NoFloorZone|"}, Rows("SELECT LiftTag, LiftZoneSetNo, FlrZoneTag FROM LiftFlrZone WHERE LiftTag = 'Q16D' ORDER BY LiftZoneSetNo").Select(Function(r) r.Replace(" ", "")).ToArray())
            Assert.Equal({"Q16D|AllFloors|01|", "Q16D|NoFloors|02|"}, Rows("SELECT LiftTag, FlrSelTag, LiftSelSetNo FROM LiftFlrSelection WHERE LiftTag = 'Q16D' ORDER BY LiftSelSetNo").Select(Function(r) r.Replace(" ", "")).ToArray())
        Finally
            ' Cleanup does not cover the lift tables, so this test clears them by Q16 tags before
            ' the common cleanup runs.
            Exec("DELETE FROM LiftFlrZone WHERE LiftTag LIKE 'Q16%'", "DELETE FROM LiftFlrSelection WHERE LiftTag LIKE 'Q16%'",
                 "DELETE FROM LiftAccessibility WHERE LiftTag LIKE 'Q16%'", "DELETE FROM FloorRelease WHERE ReaderTag LIKE 'Q16%'")
            Cleanup()
        End Try
    End Sub

    Private Shared Function Tab(f As Form) As TabControl
        Return Ctl(Of TabControl)(f, "tabDevSet")
    End Function

    Private Shared Sub Tick(f As Form, list As String, item As String)
        Dim clb = Ctl(Of CheckedListBox)(f, list)
        ' IndexOf returns -1 for an item that is not listed, and SetItemChecked then throws, so a
        ' missing reader fails the test at once.
        clb.SetItemChecked(clb.Items.IndexOf(item), True)
    End Sub

    ' The Device Settings tab with the door Q16D and the given parameter boxes ticked, sent; the
    ' commands that reached SendCmd.
    Private Shared Function SendFromDevicesTab(ParamArray boxes As String()) As List(Of String)
        Dim sent As New List(Of String)
        Dim f = NewDevSettings(sent, 1)
        Using mb As New MsgBoxAnswerer()
            f.Show() : Application.DoEvents()
            Tick(f, "clbDevSet_Dev_Rdr", "Q16D")
            For Each box In boxes
                ' The boxes are found by name across all tabs of the form.
                Ctl(Of CheckBox)(f, box).Checked = True
            Next
            Ctl(Of Button)(f, "btnDevSet_Dev_Send").PerformClick()
            Application.DoEvents()
            f.Dispose()
        End Using
        Return sent
    End Function

    <Fact>
    Public Sub BatchDeviceSettingsSendTheTickedParametersToTheTickedReader()
        MakeDoor()
        Try
            Dim sent = SendFromDevicesTab("chkDevSet_Dev_Date", "chkDevSet_Dev_Custcode")
            ' Like needs one digit for each #, so TDT must be followed by exactly that many digits
            ' and nothing else.
            Assert.Contains(sent, Function(s) s Like "3,062TDT#############")
            ' The ticked custom-code box is what produces the command starting with SCC1.
            Assert.Contains(sent, Function(s) s.StartsWith("3,062SCC1"))
            ' Q16D, on unit 062, is the only reader ticked, so no command may go to any other
            ' unit.
            Assert.All(sent, Sub(s) Assert.StartsWith("3,062", s))
        Finally
            Cleanup()
        End Try
    End Sub

    Private Shared Function NewPIN(f As Form, pin As String, mb As MsgBoxAnswerer) As Integer
        Ctl(Of Button)(f, "btnDevSet_PIN_Add").PerformClick()
        Ctl(Of TextBox)(f, "txtDevSet_PIN_Code").Text = pin
        Ctl(Of TextBox)(f, "txtDevSet_PIN_StaffName").Text = "Q16 staff"
        ' The count taken before Save is returned, so the caller can read the first message Save
        ' raised by its index.
        Dim before = mb.Texts.Count
        Ctl(Of Button)(f, "btnDevSet_PIN_Save").PerformClick()
        Application.DoEvents()
        Return before
    End Function

    <Fact>
    Public Sub PinCodeIsSavedAndUploadedToTheTickedDoor()
        MakeDoor()
        Try
            Dim sent As New List(Of String)
            Dim f = NewDevSettings(sent, 2)
            Using mb As New MsgBoxAnswerer()
                f.Show() : Application.DoEvents()
                NewPIN(f, "4916", mb)
                ' The set number is the one stored with the saved code. It is read back to build
                ' the expected command.
                Dim setNo = Rows("SELECT PIN_SetNo FROM PIN_Codes WHERE PINCode = '4916'").Single().TrimEnd("|"c).Trim
                Dim codes = Ctl(Of CheckedListBox)(f, "clbPinCode")
                ' Items in the PIN list begin with the code, so the 4916 entry is found by its
                ' prefix.
                codes.SetItemChecked(Enumerable.Range(0, codes.Items.Count).First(Function(i) codes.Items(i).ToString.StartsWith("4916")), True)
                Tick(f, "clbDevSet_PIN_Rdr", "Q16D")
                Ctl(Of Button)(f, "btnDevSet_PIN_Send").PerformClick()
                Application.DoEvents()
                f.Dispose()
                ' Exactly one command is expected: priority 3, unit 062, CPA, the set number read
                ' above and then the code.
                Assert.Equal({"3,062CPA" & setNo & "4916"}, sent.ToArray())
            End Using
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub PinBelow100IsRefused()
        MakeDoor()
        Try
            Dim sent As New List(Of String)
            Dim f = NewDevSettings(sent, 2)
            Using mb As New MsgBoxAnswerer()
                f.Show() : Application.DoEvents()
                Dim before = NewPIN(f, "0050", mb)
                f.Dispose()
                ' mb.Texts(before) is the first message Save raised, and it must be the refusal.
                Assert.Contains("Hardware could not support this PIN Code", mb.Texts(before))
            End Using
            ' A refused code leaves no PIN_Codes row behind.
            Assert.Empty(Rows("SELECT PIN_SetNo FROM PIN_Codes WHERE PINCode = '0050'"))
        Finally
            Cleanup()
        End Try
    End Sub

    ' Door accessibility is kept in the database only (the form asks to send it down with the cards).
    <Fact>
    Public Sub DoorAccessibilityIsSavedWithTheDoorsTimezoneSet()
        MakeDoor()
        Try
            Dim sent As New List(Of String)
            Dim f = NewDevSettings(sent, 3)
            Using mb As New MsgBoxAnswerer()
                f.Show() : Application.DoEvents()
                Ctl(Of Button)(f, "btnDevSet_DoorAcc_Add").PerformClick()
                Ctl(Of TextBox)(f, "txtDevSet_DoorAcc_Tag").Text = "Q16A"
                Ctl(Of ListBox)(f, "lstDevSet_DoorAcc_DoorUnit").SelectedItem = "Q16D"
                ' DoEvents between the two selections lets the door selection be handled before
                ' the timezone is picked.
                Application.DoEvents()
                Ctl(Of ListBox)(f, "lstDevSet_DoorAcc_TZ").SelectedItem = "FreeAccTZ"
                Ctl(Of Button)(f, "btnDevSet_DoorAcc_Insert").PerformClick()
                Ctl(Of Button)(f, "btnDevSet_DoorAcc_Save").PerformClick()
                Application.DoEvents()
                f.Dispose()
            End Using
            ' FreeAccTZ is set 01 on Q16D, as MakeDoor inserted, and that set number is what gets
            ' stored with the accessibility row.
            Assert.Equal("Q16A|Q16D|01|", Rows("SELECT AccTag, DoorTag, SetNo FROM Accessibility WHERE AccTag = 'Q16A' AND DoorTag = 'Q16D'").Single().Replace(" ", ""))
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub HolidayIsSavedAndSentWithTheDeviceSettings()
        MakeDoor()
        Try
            Dim sent As New List(Of String)
            Dim f = NewDevSettings(sent, 5)
            Using mb As New MsgBoxAnswerer()
                f.Show() : Application.DoEvents()
                Ctl(Of Button)(f, "btnDevSet_Hol_Add").PerformClick()
                Ctl(Of TextBox)(f, "txtDevSet_Hol_Tag").Text = "Q16H"
                Ctl(Of DateTimePicker)(f, "dtpDevSet_Hol_Date").Value = New Date(2024, 7, 16)
                Ctl(Of Button)(f, "btnDevSet_Hol_Save").PerformClick()
                Application.DoEvents()
                ' The holiday is only saved on its own tab. Sending happens from tab 1 of the same
                ' form, after Q16D and the holiday box are ticked.
                Tab(f).SelectedIndex = 1 : Application.DoEvents()
                Tick(f, "clbDevSet_Dev_Rdr", "Q16D")
                Ctl(Of CheckBox)(f, "chkDevSet_Dev_Holiday").Checked = True
                Ctl(Of Button)(f, "btnDevSet_Dev_Send").PerformClick()
                Application.DoEvents()
                f.Dispose()
            End Using
            ' SDate holds month then day. The THO command below carries day then month after two
            ' digits of its own.
            Assert.Equal("Q16H|0716|", Rows("SELECT HolidayTag, SDate FROM Holiday WHERE HolidayTag = 'Q16H'").Single().Replace(" ", ""))
            ' THX is expected as a whole command with nothing after the code, sent alongside the
            ' THO command.
            Assert.Contains("3,062THX", sent)
            Assert.Contains(sent, Function(s) s Like "3,062THO##1607")
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub FireEvacuationGroupIsSavedAndCloseAsksTheServerToReload()
        MakeDoor()
        Try
            ' A second door, Q16E on unit 64, becomes the output device, while Q16D on unit 62 is
            ' the trigger.
            MakeReader("Q16E", "64", "02")
            Dim sent As New List(Of String)
            Dim f As New frmDevEventConfig.frmFireEvac
            ' This form is given only a low and a medium priority.
            f.DBPath = Server : f.User = "q16user" : f.PrioLow = "1" : f.PrioMed = "5"
            f.QueryCtrlType_MF = MF : f.QueryCtrlType_MFR = MFR : f.QueryCtrlType_CP = CP : f.QueryCtrlType_L = L
            f.SendCmd = Sub(s As String) sent.Add(s)
            Using mb As New MsgBoxAnswerer()
                f.Show() : Application.DoEvents()
                Ctl(Of Button)(f, "btnCreateGroup").PerformClick()
                Ctl(Of TextBox)(f, "txtFireEvacGroupTag").Text = "Q16F"
                Dim avail = Ctl(Of ListBox)(f, "lstFireEvac_AvailDev")
                ' ClearSelected before each pick makes each Add button act on the one device just
                ' selected.
                avail.ClearSelected() : avail.SelectedItem = "Q16D"
                Ctl(Of Button)(f, "btnAddToTriggeredDev").PerformClick()
                avail.ClearSelected() : avail.SelectedItem = "Q16E"
                Ctl(Of Button)(f, "btnAddToOutput").PerformClick()
                Ctl(Of Button)(f, "btnSaveGroup").PerformClick()
                Application.DoEvents()
                Ctl(Of Button)(f, "btnClose").PerformClick()
                Application.DoEvents()
                f.Dispose()
                Assert.Contains("New fire evacuation group created successfully", mb.Texts)
            End Using
            ' The input row holds the trigger door's unit, 62, and the output row below holds unit
            ' 64 for Q16E.
            Assert.Equal("Q16F|62|", Rows("SELECT FireEvacGroupTag, DevInput_UnitNo FROM FireEvacGroupConfig_Input WHERE FireEvacGroupTag = 'Q16F'").Single().Replace(" ", ""))
            Assert.Equal("Q16F|64|", Rows("SELECT FireEvacGroupTag, DevOutput_UnitNo FROM FireEvacGroupConfig_Output WHERE FireEvacGroupTag = 'Q16F'").Single().Replace(" ", ""))
            Assert.Contains("XCCRFE", sent)
        Finally
            Cleanup()
        End Try
    End Sub

End Class
