''' <summary>
''' A DataGridView column of dates (frmBlock keeps three, col/col2/col3, for the expiry dates).
''' Its cells show and edit the date as text in the short date format.
''' </summary>
Public Class GridDateControl
    Inherits DataGridViewColumn

    Public Sub New()
        MyBase.New(New DataGridViewTextBoxCell())
        Me.ValueType = GetType(Date)
        Me.DefaultCellStyle.Format = "d"
    End Sub
End Class
