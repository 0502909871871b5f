''' <summary>
''' Round-trips four tag labels through CPResource.xml in a fresh folder: creation writes the file,
''' the four saved strings load back as Personnel, Staff, Department and Position in that order, and
''' RestoreToDefault empties them.
''' </summary>
Public Class CPTagResourceTests
    <Fact>
    Public Sub SavedTagsLoadBackAndRestoreClearsThem()
        Dim dir As String = NewFolder()
        Dim res As New CPTagResource
        res.CreateCPTagResource(dir)
        Assert.True(File.Exists(Path.Combine(dir, "CPResource.xml")))

        res.SaveCPResource(dir, "Tenant", "Unit", "Block", "Lot")
        Dim t As CPTagResource.TagResource = res.LoadCPResource(dir)
        Assert.Equal("Tenant", t.Personnel)
        Assert.Equal("Unit", t.Staff)
        Assert.Equal("Block", t.Department)
        Assert.Equal("Lot", t.Position)

        res.RestoreToDefault(dir)
        Assert.Equal("", res.LoadCPResource(dir).Personnel)
    End Sub
End Class
