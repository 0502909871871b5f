''' <summary>Fresh folders for the tests' files, under one temp root that each run empties first.</summary>
Friend Module TestDir
    Private ReadOnly Root As New Lazy(Of String)(
        Function()
            Dim r As String = Path.Combine(Path.GetTempPath(), "Libraries.Tests")
            If Directory.Exists(r) Then Directory.Delete(r, True)
            Return r
        End Function)

    Friend Function NewFolder() As String
        Dim dir As String = Path.Combine(Root.Value, Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function
End Module
