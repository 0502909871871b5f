' 002 fIMXcessModule, opened as 026 frmCards' "Issue Card" opens it; the encoder stand-in holds
' the card whose serial number is in EncoderCard.txt beside the program.
<Collection("CarParkIMX")>
Public Class IMXcessTests

    Private Shared ReadOnly CardFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EncoderCard.txt")

    Private Shared Function Open() As IMXcessModule.fIMXcessModule
        Dim frm As New IMXcessModule.fIMXcessModule With {.DBPath = Server, .CurrentLoginUser = "admin"}
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ' No card in the encoder: Read shows the driver's "card not found" text and lists nothing.
    <Fact>
    Public Sub ReadWithNoCardGivesCardNotFound()
        File.Delete(CardFile)
        Using mb As New MsgBoxAnswerer(), frm = Open()
            Ctl(Of Button)(frm, "btnView_Read").PerformClick()
            Assert.Contains("Error: Card not found. Please insert a card into the card encoder", mb.Texts)
            Assert.Empty(Ctl(Of ListBox)(frm, "lstView_CardInfo").Items)
        End Using
    End Sub

    ' A blank card in the encoder: Read lists its number and that it is empty, and no record of it.
    <Fact>
    Public Sub ReadBlankCardListsNumberAndNoRecord()
        File.WriteAllText(CardFile, "305419896" & vbLf)
        Using mb As New MsgBoxAnswerer(), frm = Open()
            Ctl(Of Button)(frm, "btnView_Read").PerformClick()
            Dim info = Ctl(Of ListBox)(frm, "lstView_CardInfo").Items.Cast(Of Object).Select(Function(o) o.ToString).ToList()
            Assert.StartsWith("Card No: ", info(0))
            Assert.True(info.Count >= 2)
            Assert.Contains("No records are found in the database", Ctl(Of ListBox)(frm, "lstView_DBInfo").Items.Cast(Of Object).Select(Function(o) o.ToString))
            Assert.Empty(mb.Texts)
        End Using
    End Sub
End Class
