''' <summary>
''' Text encrypted by one EncryptionLib, accented character included, differs from the plain text
''' and decrypts in a fresh instance.
''' </summary>
Public Class EncryptionLibTests
    <Fact>
    Public Sub EncryptedTextDecryptsInAnotherInstance()
        Dim plain As String = "Cust-0042 é"
        Dim cipher As String = New EncryptionLib().EncryptString(plain)
        Assert.NotEqual(plain, cipher)
        Assert.Equal(plain, New EncryptionLib().DecryptString(cipher))
    End Sub
End Class
