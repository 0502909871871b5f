''' <summary>
''' The client's About box: its name and version, and the licence as the client holds it
''' (LicenseType, the text the licence check made, and arrModule, the modules it allows).
''' </summary>
Public Class frmAbout
    Public arrModule As ArrayList
    Public LicenseType As String

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The program that shows this box is the entry assembly ("MAIS 2 Client").
        Dim Asm As Reflection.Assembly = If(Reflection.Assembly.GetEntryAssembly(), Reflection.Assembly.GetExecutingAssembly())
        lblName.Text = "MAIS 2 Client"
        lblVersion.Text = "Version " & Asm.GetName().Version.ToString()
        lblLicense.Text = If(String.IsNullOrEmpty(LicenseType), "License Key Not Detected - Demo Version", LicenseType)
        lstModules.Items.Clear()
        If arrModule IsNot Nothing Then
            For Each m In arrModule
                lstModules.Items.Add(m)
            Next
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Close()
    End Sub
End Class
