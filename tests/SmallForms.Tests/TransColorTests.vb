''' <summary>Transaction colours (010), as the client's Transaction Color menu opens them.</summary>
Public Class TransColorTests
    Implements IDisposable

    ''' <summary>
    ''' The colours and the flag as found, written back in Dispose because every test rewrites the
    ''' shared table.
    ''' </summary>
    Private ReadOnly Saved As List(Of String())
    Private ReadOnly SavedFlag As String
    ''' <summary>
    ''' Given and GivenIndividual stay Nothing until the form calls its TransColor callback.
    ''' </summary>
    Private Given As ArrayList
    Private GivenIndividual As Boolean?

    Public Sub New()
        Saved = Db.Rows("SELECT TransType, TransColor FROM TransColor")
        SavedFlag = Db.Value("SELECT EnTransCardColor FROM SystemInformation")
        Ui.Reset()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each r In Saved
            ' Restores by TransType, so only the types that existed at the start are put back.
            Db.Exec("UPDATE TransColor SET TransColor = '" & r(1) & "' WHERE TransType = '" & r(0) & "'")
        Next
        Db.Exec("UPDATE SystemInformation SET EnTransCardColor = '" & SavedFlag & "'")
        Db.Cleanup()
    End Sub

    Private Function Open() As frmTransColor.frmTransColor
        Dim f As New frmTransColor.frmTransColor
        f.DBPath = Db.Server
        f.crtUser = "q15user"
        ' Captures what the form hands back to the client after an update.
        f.TransColor = Sub(c, ind)
                           Given = c
                           GivenIndividual = ind
                       End Sub
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub UpdateStoresColoursAndHandsThemBack()
        Ui.Run(Sub()
                   Dim f = Open()
                   Ctl(Of ComboBox)(f, "ComboDevice").Text = "Blue"
                   Ctl(Of ComboBox)(f, "ComboSystem").Text = "Yellow"
                   Ctl(Of ComboBox)(f, "ComboCard").Text = "Green"
                   Ctl(Of ComboBox)(f, "ComboAlert").Text = "Orange"
                   ' Checking Individual is stored as EnTransCardColor 1 and passed back as True.
                   Ctl(Of CheckBox)(f, "CboxIndividual").Checked = True
                   Ctl(Of Button)(f, "btnUpdate").PerformClick()
               End Sub)
        Dim stored = Db.Rows("SELECT TransType, TransColor FROM TransColor").ToDictionary(Function(r) r(0), Function(r) r(1))
        Assert.Equal("Orange", stored("Alert"))
        Assert.Equal("Blue", stored("Device"))
        Assert.Equal("Yellow", stored("System"))
        Assert.Equal("Green", stored("Card"))
        Assert.Equal("1", Db.Value("SELECT EnTransCardColor FROM SystemInformation"))
        ' The list handed back runs Alert, Device, System, Card, which is not the order the combos
        ' were set in.
        Assert.Equal({"Orange", "Blue", "Yellow", "Green"}, Given.Cast(Of String)().ToArray())
        Assert.True(GivenIndividual)
    End Sub

    <Fact>
    Public Sub AlertMayNotShareAColour()
        ' Alert starts as Red so the refusal below shows up as a return to the stored colour.
        Db.Exec("UPDATE TransColor SET TransColor = 'Red' WHERE TransType = 'Alert'")
        Dim alert As String = Nothing
        Ui.Run(Sub()
                   Dim f = Open()
                   Ctl(Of ComboBox)(f, "ComboDevice").Text = "Blue"
                   Ctl(Of ComboBox)(f, "ComboAlert").Text = "Blue"
                   ' Read after the change: choosing Device's Blue for Alert sets the combo back
                   ' to Red and shows a message.
                   alert = Ctl(Of ComboBox)(f, "ComboAlert").Text
                   f.Close()
               End Sub)
        Assert.Equal("Red", alert)
        Assert.Contains(Ui.Messages, Function(m) m.Contains("cannot be same"))
        Assert.Null(Given)
    End Sub

    <Fact>
    Public Sub DefaultStoresRedAlertWhileAnotherTypeIsRed()
        Db.Exec("UPDATE TransColor SET TransColor = 'Blue' WHERE TransType = 'Alert'")
        Db.Exec("UPDATE TransColor SET TransColor = 'Red' WHERE TransType = 'Device'")
        ' Default writes Red for Alert and White for the other three, replacing Device's Red, so
        ' no type shares Alert's colour afterwards.
        Ui.Run(Sub() Ctl(Of Button)(Open(), "btnDefault").PerformClick())
        Dim stored = Db.Rows("SELECT TransType, TransColor FROM TransColor").ToDictionary(Function(r) r(0), Function(r) r(1))
        Assert.Equal({"Red", "White", "White", "White"}, {stored("Alert"), stored("Device"), stored("System"), stored("Card")})
    End Sub

End Class
