''' <summary>Card location (008), as the client's Locate Card menu opens it.</summary>
Public Class CardLocationTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so Cleanup runs after
    ''' every test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Cleanup()
    End Sub

    ''' <summary>
    ''' The area and door tag that the map callback received.
    ''' </summary>
    Private Shown As Tuple(Of String, String)

    Public Sub New()
        ' Seeds a person and a card valid for 30 more days, plus today's location row.
        ' CardLocation stores the time as "083015". TransRecord splits it into TransTime "0830"
        ' and TransTSecond "15".
        Db.AddPerson("Q15S1", "Q15 Located Person")
        Db.AddCard("9915001", "Q15S1", "USR", Db.Today(30))
        Db.Exec("DELETE FROM CardLocation WHERE CardNo = '9915001'",
                "DELETE FROM TransRecord WHERE TransData = '9915001'",
                "INSERT INTO CardLocation (CardNo, SDate, STime, AreaTag) VALUES ('9915001', '" & Db.Today() & "', '083015', 'Q15-AREA')",
                "INSERT INTO TransRecord (TransDate, TransTime, DevType, DevTag, TransCode, TransData, TransTSecond) VALUES ('" & Db.Today() & "', '0830', '01', 'Q15-DOOR', '01', '9915001', '15')")
        Ui.Reset()
    End Sub

    ''' <summary>
    ''' Types the card number and clicks Search. It then reads the six txtCardLocTrace_ boxes into a
    ''' dictionary keyed by the name suffix. Show Map is clicked only when map is True.
    ''' </summary>
    Private Function Search(ByVal card As String, ByVal map As Boolean) As Dictionary(Of String, String)
        Dim got As New Dictionary(Of String, String)
        Ui.Run(Sub()
                   Dim f As New frmCardLocation.frmCardLocation
                   f.DBPath = Db.Server
                   f.CardDigit = "0"
                   f.Area = Sub(a, d) Shown = Tuple.Create(a, d)
                   f.Show()
                   Ctl(Of ComboBox)(f, "cboCardLocTrace_CardNo").Text = card
                   Ctl(Of Button)(f, "btnCardLocTrace_Search").PerformClick()
                   For Each n In {"CardNo", "StaffNo", "StaffName", "Area", "Date", "Time"}
                       got(n) = Ctl(Of TextBox)(f, "txtCardLocTrace_" & n).Text
                   Next
                   If map Then Ctl(Of Button)(f, "btnCardLocTrace_ShowMap").PerformClick()
                   f.Close()
               End Sub)
        Return got
    End Function

    <Fact>
    Public Sub LocatesCardAndShowsItsDoorOnTheMap()
        Dim got = Search("9915001", True)
        Assert.Equal("9915001", got("CardNo"))
        Assert.Equal("Q15S1", got("StaffNo"))
        Assert.Equal("Q15 Located Person", got("StaffName"))
        Assert.Equal("Q15-AREA", got("Area"))
        ' The date stored as yyyyMMdd must come back as dd/MM/yyyy.
        Assert.Equal(Date.Now.ToString("dd/MM/yyyy"), got("Date"))
        ' "083015" is shown as "08:30:15".
        Assert.Equal("08:30:15", got("Time"))
        ' The map call pairs the area from CardLocation with the door tag from the TransRecord
        ' row.
        Assert.Equal(Tuple.Create("Q15-AREA", "Q15-DOOR"), Shown)
    End Sub

    <Fact>
    Public Sub UnknownCardShowsUnknown()
        ' 9915999 has no card, location or transaction rows.
        Dim got = Search("9915999", False)
        Assert.All(got.Values, Sub(v) Assert.Equal("Unknown", v))
    End Sub

End Class
