''' <summary>
''' CreateConfigFile writes IMXcessConfig.xml holding a customer code stored encrypted that decrypts
''' to 999999. UpdateCustomerCode takes an already encrypted code, and RetrieveCustomerCode hands it
''' back still encrypted through its ByRef argument.
''' </summary>
Public Class IMXcessConfigTests
    <Fact>
    Public Sub DefaultCodeIsEncrypted999999AndUpdateIsKept()
        Dim dir As String = NewFolder()
        Dim cfg As New cIMXcessConfig
        Dim enc As New EncryptionLib
        Assert.True(cfg.CreateConfigFile(dir))
        Assert.True(File.Exists(Path.Combine(dir, "IMXcessConfig.xml")))

        Dim code As String = ""
        Assert.True(cfg.RetrieveCustomerCode(dir, code))
        Assert.NotEqual("999999", code)
        Assert.Equal("999999", enc.DecryptString(code))

        Assert.True(cfg.UpdateCustomerCode(dir, enc.EncryptString("123456")))
        cfg.RetrieveCustomerCode(dir, code)
        Assert.Equal("123456", enc.DecryptString(code))
    End Sub
End Class
