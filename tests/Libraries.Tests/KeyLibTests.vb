''' <summary>
''' Without a dongle, RetrieveLicenseKey overwrites all six ByRef values the test seeded: invalid,
''' not visitor, demo, licence 0, sixteen zero module digits and key ID ITGSW01. CheckDongle returns
''' False for licence 0 and 5 alike.
''' </summary>
Public Class KeyLibTests
    <Fact>
    Public Sub WithoutDongleTheLicenceIsTheDemo()
        Dim valid As Boolean = True, visitor As Boolean = True, demo As Boolean = False
        Dim keyId As String = "", licence As String = "9", modules As String = ""
        Call New KeyLib().RetrieveLicenseKey(valid, keyId, licence, modules, visitor, demo)
        Assert.False(valid)
        Assert.Equal("ITGSW01", keyId)
        Assert.Equal("0", licence)
        Assert.Equal("0000000000000000", modules)
        Assert.False(visitor)
        Assert.True(demo)
    End Sub

    <Theory>
    <InlineData(0)>
    <InlineData(5)>
    Public Sub CheckDongleFailsWithoutDongleEvenForLicenceFive(licence As Integer)
        Assert.False(New KeyLib().CheckDongle(licence))
    End Sub
End Class
