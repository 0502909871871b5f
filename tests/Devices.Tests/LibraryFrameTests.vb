' Frames and checksums built by each controller library, as the server sends them.
Public Class LibraryFrameTests
    ''' <summary>
    ''' Each expected frame below except the WELBETRA result ends with this carriage return.
    ''' </summary>
    Private Const CR As String = vbCr

    <Fact>
    Public Sub DAC100BuildsCardAndClockFrames()
        Dim lib100 As New DAC100.DAC100Lib
        ' AddCard puts card number, PIN and the third argument after 1AC, then two more
        ' characters: 1AC + 00A1B2 + 1234 + 01 + 71.
        Assert.Equal("1AC00A1B212340171" & CR, lib100.AddCard("00A1B2", "1234", "01"))
        Assert.Equal("1DC00A1B246" & CR, lib100.DeleteCard("00A1B2"))
        Assert.Equal("1DT32501011200007F" & CR, lib100.SetDateTime("3250101", "120000"))
    End Sub

    <Fact>
    Public Sub DAC200BuildsCardAndClockFrames()
        ' DAC200 builds the same three frames as DAC100 from the same arguments.
        Dim lib200 As New DAC200.DAC200Lib
        Assert.Equal("1AC00A1B212340171" & CR, lib200.AddCard("00A1B2", "1234", "01"))
        Assert.Equal("1DC00A1B246" & CR, lib200.DeleteCard("00A1B2"))
        Assert.Equal("1DT32501011200007F" & CR, lib200.SetDateTime("3250101", "120000"))
    End Sub

    <Fact>
    Public Sub CPA300BuildsCardAndClockFrames()
        Dim lib300 As New CPA300.CPA300Lib
        ' CPA300's AddCard takes no third argument and uses AE, with 00 in the slot where the
        ' others put it.
        Assert.Equal("1AE00A1B225120070" & CR, lib300.AddCard("00A1B2", "2512"))
        Assert.Equal("1DC00A1B246" & CR, lib300.DeleteCard("00A1B2"))
        Assert.Equal("1DT32501011200007F" & CR, lib300.SetDateTime("3250101", "120000"))
    End Sub

    <Fact>
    Public Sub LAC500BuildsCardAndClockFrames()
        Dim lib500 As New LAC500.LAC500Lib
        ' LAC500 takes a fourth argument placed after the third: 01 then 03, before the closing
        ' D4.
        Assert.Equal("1AF00A1B212340103D4" & CR, lib500.AddCard("00A1B2", "1234", "01", "03"))
        Assert.Equal("1DC00A1B246" & CR, lib500.DeleteCard("00A1B2"))
        Assert.Equal("1DT32501011200007F" & CR, lib500.SetDateTime("3250101", "120000"))
    End Sub

    <Fact>
    Public Sub IOB500BuildsPollAndInformationFrames()
        Dim iob As New IOB500Lib.IOB500Lib
        ' Poll and information frames carry no argument and no extra characters before the
        ' carriage return.
        Assert.Equal("1PT" & CR, iob.PollTransaction(""))
        Assert.Equal("1IF" & CR, iob.GetDeviceInformation())
        Assert.Equal("ATP", iob.GenerateWELBETRAProtocol("1PT"))
    End Sub

    <Fact>
    Public Sub APBUpdateSendsTheCodeTheServerChose()
        ' The server turns the client's "00".."03" into these members; the frame carries the same code.
        Assert.Equal("1AU00A1B203A9" & CR, New DAC100.DAC100Lib().CardAPBUpdate("00A1B2", DAC100.DAC100Lib.APBUpdateType.DisableCard))
        ' ALLOTHER_DOOR gives code 01, while DAC100's DisableCard and CPA300's ALL_DOOR both give
        ' 03, so the first and third expectations are the same frame.
        Assert.Equal("1AU00A1B201A7" & CR, New DAC200.DAC200Lib().CardAPBUpdate("00A1B2", DAC200.DAC200Lib.APBUpdateType.ALLOTHER_DOOR))
        Assert.Equal("1AU00A1B203A9" & CR, New CPA300.CPA300Lib().CardAPBUpdate("00A1B2", CPA300.CPA300Lib.APBUpdateType.ALL_DOOR))
    End Sub
End Class
