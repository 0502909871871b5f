''' <summary>
''' A progress dialog for long work run on the calling thread. InitValues sets the bar's maximum,
''' resets the count to zero and shows "0 of N Completed". Each later UpdateVal call moves the bar
''' and the text to the value given, which must lie within the bar's range. Both methods call
''' Application.DoEvents so the form repaints between steps.
''' </summary>
Public Class frmPrgBar
    Private CurrentVal As Integer
    Private MaximumVal As Integer

    Public Sub InitValues(ByVal MinVal As Integer, ByVal MaxVal As Integer)
        prgBar.Maximum = MaxVal
        CurrentVal = 0
        MaximumVal = MaxVal
        txtPrg.Text = CurrentVal.ToString & " of " & MaximumVal.ToString & " Completed"
        Application.DoEvents()
    End Sub

    Public Sub UpdateVal(ByVal CrtVal As Integer)
        prgBar.Value = CrtVal
        CurrentVal = CrtVal
        txtPrg.Text = CurrentVal.ToString & " of " & MaximumVal.ToString & " Completed"
        Application.DoEvents()
    End Sub

    Private Sub frmPrgBar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CenterToParent()
        txtPrg.Text = "0 of 0 Completed"
    End Sub
End Class
