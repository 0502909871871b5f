Imports System.Text.RegularExpressions

' Jobs of 026 frmCards and 030 frmDownloadCard through their own code, against VelraVik on the
' SQL Server stand-in (stubs/start.sh; VelraVik made by 045's setup, see tests/DatabaseSetup.Tests).
' Test rows use the tags T14*/card numbers 914xxx and are removed again.
<Collection("VelraVik")>
Public Class CardsTests
    Private Const Server As String = "127.0.0.1"

    ''' <summary>
    ''' Each call uses a fresh clsDatabase; the Boolean result is asserted with the SQL as the
    ''' message, so a failing statement fails the test and shows what was run.
    ''' </summary>
    Friend Shared Sub Exec(sql As String)
        Dim db As New clsDB.clsDatabase
        db.DBServer = Server
        Assert.True(db.ExecuteSQLCommand(sql), sql)
    End Sub

    Friend Shared Function Rows(sql As String) As ArrayList
        Dim db As New clsDB.clsDatabase, r As New ArrayList
        db.DBServer = Server
        Assert.True(db.ExecuteSQLQuery(sql, r), sql)
        Return r
    End Function

    ''' <summary>
    ''' NonPublic is included so private handlers and jobs such as SendNewCards can be called;
    ''' GetMethod matches by name only, so it returns Nothing for a missing name and throws if the
    ''' name is overloaded.
    ''' </summary>
    Friend Shared Function Invoke(o As Object, name As String, ParamArray args As Object()) As Object
        Return o.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(o, args)
    End Function

    ''' <summary>
    ''' Finds the first control with that name at any nesting depth; it throws if none exists or if
    ''' the control is not of type T.
    ''' </summary>
    Friend Shared Function Ctl(Of T As Control)(f As Form, name As String) As T
        Return DirectCast(f.Controls.Find(name, True)(0), T)
    End Function

    ' A reader row with the given tag, unit number and controller type; every other column
    ' holds the same fixed value for each reader.
    Friend Shared Sub AddReader(tag As String, unit As String, ctrlType As String)
        Exec("INSERT INTO Reader (ReaderTag, UnitNo, ControllerType, PINOffset, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, InhibitAccess, " &
             "CardDatabase, CardPIN, DoorSensor, EventType, EventDuration, KeypadType, FloorPlan, DoorOpenTime, CommType, TermSvrTag, SecurityStatus, EnPBTZ, UnPBTZ) " &
             "VALUES ('" & tag & "', '" & unit & "', '" & ctrlType & "', '0', '05', '00', '0', '00', '0', '0', '1', '0', '0', '0', '00', '0', 'Main', '10', '3', 'LAN/TCP 14', '0', '00', '00')")
    End Sub

    ' One door reader (unit 141) in access group T14ACC, set 03.
    Friend Shared Sub MakeDoor()
        Cleanup()
        ' Unit 141 is the number that follows the queue priority in every command the door tests
        ' expect.
        AddReader("T14D", "141", "02")
        Exec("INSERT INTO Accessibility (AccTag, DoorTag, SetNo) VALUES ('T14ACC', 'T14D', '03')")
        ' Ties door T14D to set 03, the set number that ends the expected CCA and CAE commands.
        Exec("INSERT INTO ReaderTimezone (ReaderTag, SetNo, TZTag) VALUES ('T14D', '03', 'T14TZ')")
    End Sub

    Friend Shared Sub Cleanup()
        Exec("DELETE FROM Reader WHERE ReaderTag = 'T14D'")
        Exec("DELETE FROM Accessibility WHERE AccTag = 'T14ACC'")
        Exec("DELETE FROM ReaderTimezone WHERE ReaderTag = 'T14D'")
        ' The prefix 914 also covers the report tests' 9141xx cards.
        Exec("DELETE FROM Cards WHERE CardNo LIKE '914%'")
        Exec("DELETE FROM CardLocation WHERE CardNo LIKE '914%'")
    End Sub

    Friend Shared Sub AddCardRow(cardNo As String)
        ' The card belongs to staff T14S1 with PIN 1234 and access group T14ACC, which MakeDoor
        ' links to door T14D.
        Exec("INSERT INTO Cards (CardNo, StaffNo, PIN, Start_Date, Expiry_Date, AccTag, LiftAccTag, CardType, TmpCardNo, SkipAPB, SendBit, ExpiryCheckBit, IMX_Mgmt, Blocked) " &
             "VALUES ('" & cardNo & "', 'T14S1', '1234', '20240101', '20991231', 'T14ACC', '', 'USR', '', '1', '0', '0', '0', '0')")
    End Sub

    Private Shared Function NewCardsForm(sent As List(Of String)) As frmCards.frmCards
        Dim f As New frmCards.frmCards
        f.DBPath = Server
        f.QueuePrioMed = 3
        f.QueryCtrlType_MFR = " WHERE (Reader.ControllerType < 'A%') "
        f.QueryCtrlType_MF = " WHERE (ControllerType < 'A%') "
        f.QueryCtrlType_L = " (ControllerType = '04' OR ControllerType = '07' OR ControllerType = '0A') "
        ' Each command the form sends is recorded in sent, in order, for the tests to compare.
        f.SendCmd = Sub(s As String) sent.Add(s)
        Return f
    End Function

    <Fact>
    Public Sub NewCardWithDoorAccessSendsCCAandCAEAndSetsSendBit()
        MakeDoor()
        Try
            AddCardRow("914001")
            Dim sent As New List(Of String)
            Using mb As New MsgBoxAnswerer(), f = NewCardsForm(sent)
                Invoke(f, "SendNewCards", "914001", "T14ACC")
                Assert.Empty(mb.Texts)
            End Using
            ' Traced from the rows above: queue priority 3, unit 141, command CCA, card 914001,
            ' PIN 1234, set 03; CAE carries only the card and the set.
            Assert.Equal({"3,141CCA914001123403", "3,141CAE91400103"}, sent.ToArray())
            Assert.Equal("1", Rows("SELECT SendBit FROM Cards WHERE CardNo = '914001'")(0).ToString.Split("|"c)(0).Trim)
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub GetMyKadDataFillsPersonnelFromTheCardFile()
        ' The test writes this file into the test's base directory, the place LoadMyKadInfo must
        ' read it from for the assertions below to pass.
        Dim file As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MyKadCard.txt")
        IO.File.WriteAllLines(file, {"Name=Aminah binti Yusof", "IC=850312-14-5566", "DOB=1985-03-12", "Address=12 Jalan Mawar, Kuala Lumpur"})
        Try
            Using mb As New MsgBoxAnswerer(), f As New frmCards.frmCards
                Invoke(f, "LoadMyKadInfo")
                Assert.Equal("Aminah binti Yusof", Ctl(Of TextBox)(f, "txtPersonnel_StfName").Text)
                Assert.Equal("850312-14-5566", Ctl(Of TextBox)(f, "txtPersonnel_StfICNo").Text)
                ' The DOB line is given as yyyy-MM-dd, and the picker must hold the same calendar
                ' date.
                Assert.Equal(New Date(1985, 3, 12), Ctl(Of DateTimePicker)(f, "dtpPersonnel_DOB").Value.Date)
                Assert.Equal("12 Jalan Mawar, Kuala Lumpur", Ctl(Of TextBox)(f, "txtPersonnel_StfAdd").Text)
                Assert.Empty(mb.Texts)
            End Using
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub GetMyKadDataWithoutACardSaysSo()
        ' File.Delete does not fail when the file is already absent, so this just ensures the
        ' missing-card path is taken.
        IO.File.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MyKadCard.txt"))
        Using mb As New MsgBoxAnswerer(), f As New frmCards.frmCards
            Invoke(f, "LoadMyKadInfo")
            ' The exact message text, spelling included, must match.
            Assert.Equal({"Unabled to get the data from MyKad! Please check the MyKad device."}, mb.Texts.ToArray())
            Assert.Equal("", Ctl(Of TextBox)(f, "txtPersonnel_StfName").Text)
        End Using
    End Sub

    ' 10-digit mode (CardNumberDigit 1): attach takes user card 914001 off the doors and puts temporary
    ' card 123456 on, detach the reverse; both go as six hex digits (0DF251, 01E240), as frmCards sends them.
    <Fact>
    Public Sub TempCardIn10DigitModeGoesToTheDoorsAsSixHexDigits()
        MakeDoor()
        Try
            ' Turns on 10-digit mode for the whole database; the Finally block sets it back to '0'
            ' even if an assertion fails.
            Exec("UPDATE SystemInformation SET CardNumberDigit = '1'")
            Exec("INSERT INTO Personnel (StaffNo, Name, DeptTag, PostTag, PhotoTag, WorkSchd_Set) VALUES ('T14S1', 'T14 Staff One', '', '', '', '1')")
            AddCardRow("0000914001")
            AddCardRow("0000123456")
            ' Turns 0000123456 into an unassigned temporary card, so only the other card is a
            ' staff user card.
            Exec("UPDATE Cards SET CardType = 'TMP', StaffNo = '' WHERE CardNo = '0000123456'")
            Dim sent As New List(Of String)
            Using mb As New MsgBoxAnswerer(DialogResult.Yes, DialogResult.Yes), f As New frmTempCard.frmTempCard
                f.DBPath = Server : f.User = "T14User" : f.QueuePrioMed = "3" : f.CStaff = "Staff"
                f.QueryCtrlType_MFR = " WHERE Reader.ControllerType < 'A%' " : f.QueryCtrlType_MF = " WHERE (ControllerType < 'A%') "
                f.SendCmd = Sub(s As String) sent.Add(s)
                ' Showing the form raises its Load event, which the grid lookup in pick depends
                ' on.
                f.Show()
                ' Setting CurrentCell does not raise CellClick, so the handler is called directly
                ' with the selected row; First throws if the user card is not listed.
                Dim pick = Sub()
                               Dim grid = Ctl(Of DataGridView)(f, "dgvTempCard_Info")
                               Dim row = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) Convert.ToString(r.Cells(0).Value) = "0000914001").Index
                               grid.CurrentCell = grid.Rows(row).Cells(0)
                               Invoke(f, "dgvTempCard_Info_CellClick", grid, New DataGridViewCellEventArgs(0, row))
                           End Sub
                pick()
                Assert.True(f.TempCardAttach("0000123456"))
                ' The user card is selected again so the detach button acts on the same row.
                pick()
                Ctl(Of ToolStrip)(f, "ToolStrip1").Items("tsbtnTempCard_Detach").PerformClick()
            End Using
            ' Attach sends CCD for the user card and then CCA for the temporary card with PIN 1234
            ' and set 03; detach sends the same pair with the cards swapped.
            Assert.Equal({"3,141CCD0DF251", "3,141CCA01E240123403", "3,141CCD01E240", "3,141CCA0DF251123403"}, sent.ToArray())
        Finally
            ' Puts the card-number mode back and removes the rows written by this test, including
            ' the TempCard and AuditTrail entries under user T14User.
            Exec("UPDATE SystemInformation SET CardNumberDigit = '0'")
            Exec("DELETE FROM Cards WHERE CardNo IN ('0000914001', '0000123456')")
            Exec("DELETE FROM TempCard WHERE CardNo = '0000123456'")
            Exec("DELETE FROM Personnel WHERE StaffNo = 'T14S1'")
            Exec("DELETE FROM AuditTrail WHERE SystemUser = 'T14User'")
            Cleanup()
        End Try
    End Sub
End Class
