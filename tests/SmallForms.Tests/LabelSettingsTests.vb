''' <summary>Label settings (036's frmLabelSettings), as System Setup's "Label Settings" link opens it.</summary>
Public Class LabelSettingsTests

    <Fact>
    Public Sub SavesLabelsToCPResource()
        Ui.Reset()
        ' Removing the file makes Save write a new one, so the labels read back come only from
        ' this run.
        File.Delete(Application.StartupPath & "\CPResource.xml")
        Ui.Run(Sub()
                   Dim f As New frmTempCard.frmLabelSettings
                   f.DBPath = Db.Server
                   f.CrtUser = "q15user"
                   f.Show()
                   Ctl(Of TextBox)(f, "txtStaff").Text = "Employee"
                   Ctl(Of TextBox)(f, "txtDepartment").Text = "Division"
                   Ctl(Of Button)(f, "btnSave").PerformClick()
               End Sub)
        ' LoadCPResource reads the file that Save wrote beside the program.
        Dim tr = New CPTagResource().LoadCPResource(Application.StartupPath)
        Assert.Equal("Employee", tr.Staff)
        Assert.Equal("Division", tr.Department)
        ' Labels left untouched keep their defaults in the saved file.
        Assert.Equal("Personnel", tr.Personnel)
        Assert.Equal("Position", tr.Position)
    End Sub

End Class
