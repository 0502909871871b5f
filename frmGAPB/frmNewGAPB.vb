' Dialog that lets the user pick a mode and a count for its owning frmGAPB. The caller fills
' arrModule before showing it. On load it takes the owner and presets the count to 8. OK writes
' the choice into the owner's Mode and Number.
Imports System.Windows.Forms
Imports cLogs

Public Class frmNewGAPB

    Dim fGAPB As frmGAPB
    ''' <summary>
    ''' Only read in the Load handler, so it must be filled before the form is shown.
    ''' </summary>
    Public arrModule As New ArrayList

    Private Sub btnNewGAPB_Cancel_Click(sender As System.Object, e As System.EventArgs) Handles btnNewGAPB_Cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnNewGAPB_OK_Click(sender As System.Object, e As System.EventArgs) Handles btnNewGAPB_OK.Click
        Me.DialogResult = DialogResult.OK

        ' With no radio checked, Mode keeps its previous value while Number is still written.
        If rdoNewGAPB_Door.Checked Then
            fGAPB.Mode = "Door"
        ElseIf rdoNewGAPB_CP.Checked Then
            fGAPB.Mode = "CP"
        ElseIf rdoNewGAPB_DoorCP.Checked Then
            fGAPB.Mode = "Door_CP"
        End If

        fGAPB.Number = CInt(nudNewGAPB_Num.Value)
    End Sub

    Private Sub nudNewGAPB_Num_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudNewGAPB_Num.ValueChanged

    End Sub

    Private Sub frmNewGAPB_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' The dialog must be shown with a frmGAPB owner, since OK writes through this reference.
        fGAPB = Me.Owner

        nudNewGAPB_Num.Value = 8

        'If Module CarParkLimit activate, only CarPark Available
        If Me.arrModule.IndexOf("CarParkLimit") >= 0 Then
            rdoNewGAPB_Door.Visible = False
        Else
            rdoNewGAPB_Door.Visible = True
        End If


    End Sub

    Private Sub rdoNewGAPB_CP_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoNewGAPB_CP.CheckedChanged

    End Sub
End Class
