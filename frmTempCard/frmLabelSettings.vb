''' <summary>
''' Edits the four caption labels (Personnel, Staff, Department, Position) that the client reads
''' from CPResource.xml beside the program at start-up. Opened from System Setup's "Label
''' Settings" link, which sets DBPath and CrtUser.
''' </summary>
Public Class frmLabelSettings

    Public DBPath As String
    Public CrtUser As String

    Private LOG As New clsLogs.clsLogs
    Private cpr As New CPTagResource

    Private Sub frmLabelSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The client writes these same defaults when the file does not exist yet.
            txtPersonnel.Text = "Personnel"
            txtStaff.Text = "Staff"
            txtDepartment.Text = "Department"
            txtPosition.Text = "Position"
            If File.Exists(Application.StartupPath & "\CPResource.xml") Then
                Dim tr As CPTagResource.TagResource = cpr.LoadCPResource(Application.StartupPath)
                If tr.Personnel <> "" Then txtPersonnel.Text = tr.Personnel
                If tr.Staff <> "" Then txtStaff.Text = tr.Staff
                If tr.Department <> "" Then txtDepartment.Text = tr.Department
                If tr.Position <> "" Then txtPosition.Text = tr.Position
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmLabelSettings - Load : " & ex.Message)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtPersonnel.Text.Trim = "" Or txtStaff.Text.Trim = "" Or txtDepartment.Text.Trim = "" Or txtPosition.Text.Trim = "" Then
            MsgBox("Labels cannot be left empty.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Try
            If Not File.Exists(Application.StartupPath & "\CPResource.xml") Then cpr.CreateCPTagResource(Application.StartupPath)
            cpr.SaveCPResource(Application.StartupPath, txtPersonnel.Text.Trim, txtStaff.Text.Trim, txtDepartment.Text.Trim, txtPosition.Text.Trim)
            MsgBox("The labels have been saved. They take effect when the client is restarted.", MsgBoxStyle.Information)
            Close()
        Catch ex As Exception
            MsgBox("Unable to save the labels.", MsgBoxStyle.Exclamation)
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmLabelSettings - Save : " & ex.Message)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

End Class
