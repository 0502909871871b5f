' The client reads ClientConfig.xml beside itself before it opens any form (frmMain New); 026's
' personnel tab (EnableMyKadBtn) and 040's floor-access tab read it again. Here the test host is the
' program, and its folder is shared by every test project: the file is made there, as the client's
' first start makes it, unless one is there already, and removed again when this is disposed.
Public NotInheritable Class ClientConfigBeside
    Implements IDisposable
    Private ReadOnly made As String

    Public Sub New()
        Dim file As String = Path.Combine(Application.StartupPath, "ClientConfig.xml")
        If Not IO.File.Exists(file) AndAlso New LORVARENSecureClientConfig().CreateConfigFile(Application.StartupPath) Then made = file
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If made IsNot Nothing Then IO.File.Delete(made)
    End Sub
End Class
