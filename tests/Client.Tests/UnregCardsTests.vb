''' <summary>Process unregistered cards (044 frmUnregCards): the card download it sends to a door.</summary>
Public Class UnregCardsTests
    Implements IDisposable

    Public Sub New()
        ' xUnit builds a new instance for each test and disposes it afterwards, so cleaning up in
        ' the constructor as well removes rows that an earlier run left behind when it stopped
        ' before Dispose.
        Cleanup()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Cleanup()
    End Sub

    Private Sub Cleanup()
        Exec("DELETE FROM Cards WHERE CardNo = '991101'", "DELETE FROM Accessibility WHERE AccTag = 'Q11ACC'",
             "DELETE FROM ReaderTimezone WHERE ReaderTag = 'Q11D'", "DELETE FROM Reader WHERE ReaderTag = 'Q11D'")
    End Sub

    <Fact>
    Public Sub DownloadSendsTheCardAndItsAntiPassbackAndMarksItSent()
        Exec("INSERT INTO Reader (ReaderTag, UnitNo, ControllerType, Description, AreaIn, AreaOut, PINOffset, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, InhibitAccess, " &
             "CardDatabase, CardPIN, DoorSensor, EventType, EventDuration, KeypadType, FloorPlan, DoorOpenTime, CommType, TermSvrTag, SecurityStatus, EnPBTZ, UnPBTZ) " &
             "VALUES ('Q11D', '7', '02', '', '', '', '0', '05', 'FreeAccTZ', '0', 'NoAccTZ', '0', '0', '1', '0', '0', '0', '00', '0', 'Main', '10', '2', 'TS1', '0', '00', '00')",
             "INSERT INTO Accessibility (AccTag, DoorTag, SetNo, Description) VALUES ('Q11ACC', 'Q11D', '01', '')",
             "INSERT INTO ReaderTimezone (ReaderTag, SetNo, TZTag) VALUES ('Q11D', '01', 'FreeAccTZ')",
             "INSERT INTO Cards (CardNo, StaffNo, PIN, Start_Date, Expiry_Date, AccTag, CardType, SkipAPB, SendBit, IMX_Mgmt, Blocked) " &
             "VALUES ('991101', 'Q11S', '1234', '20240101', '20301231', 'Q11ACC', 'USR', '1', '0', '0', '0')")
        Dim Sent As New List(Of String)
        Dim f As New BridaTo.frmUnregCards With {.DBPath = Server, .CardDigit = "0", .QueuePrioMed = 3,
            .QueryCtrlType_MF = " WHERE (ControllerType < 'A%') ", .QueryCtrlType_L = " (ControllerType = '04' OR ControllerType = '07' OR ControllerType = '0A') "}
        ' The form is never shown. Only its download routine runs, and SendCmd is replaced so each
        ' command is collected in Sent instead of being queued.
        f.SendCmd = Sub(c) Sent.Add(c)
        f.SendCardToController("991101", "7", "Q11D", "Q11ACC")
        ' Each expected command starts with the medium priority 3 set above and the unit number 7
        ' written as 007. The first command also carries the card number and the PIN of the
        ' inserted row. The order of the two commands is asserted as well.
        Assert.Equal({"3,007CCA9911011234" & "01", "3,007CAE99110103"}, Sent)
        ' The card was inserted with SendBit '0', so reading '1' here shows that the download
        ' marked it as sent.
        Assert.Equal({"1"}, Rows("SELECT SendBit FROM Cards WHERE CardNo = '991101'"))
    End Sub
End Class
