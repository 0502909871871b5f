' 030's range send, with the range helpers of CardsJobsTests.
Partial Public Class CardsJobsTests

    ' A six-digit card kept from before the ten-digit setting and a ten-digit one issued after it,
    ' picked in list order.
    <Fact>
    Public Sub Remove030_RangeOverSixAndTenDigitCardsSendsBoth()
        MakeSite()
        Try
            CardsTests.AddCardRow("914019")
            CardsTests.AddCardRow("0000914020")
            Dim sent As New List(Of String)
            Dim tx = Run030(sent, False, 1, Sub(f)
                                       Dim ends = {"914019", "0000914020"}.Select(Function(c) Ctl(Of ComboBox)(f, "cboDLCard_CardFrom").Items.IndexOf(c))
                                       Ctl(Of ComboBox)(f, "cboDLCard_CardFrom").SelectedIndex = ends.Min
                                       Ctl(Of ComboBox)(f, "cboDLCard_CardTo").SelectedIndex = ends.Max
                                   End Sub)
            Assert.True(sent.Contains("3,141CCD914019"), String.Join(" / ", sent))
            Assert.Contains("3,141CCD0000914020", sent)
        Finally
            Exec("DELETE FROM Cards WHERE CardNo = '0000914020'")
            Cleanup()
        End Try
    End Sub
End Class
