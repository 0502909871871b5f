Partial Public Class frmRptSort
    Inherits System.Windows.Forms.Form

    Private Sub frmRptSort_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' DBPath must be assigned before the form is shown, because Load copies it into the
        ' database object at this point.
        SQL.DBServer = DBPath

        ' The form must be shown with a frmReportViewer as its owner. A different owner type fails
        ' this implicit conversion, and showing it without an owner leaves fParent Nothing.
        fParent = Owner

        ' Detect which to Show in the Sort By Selection
        Call ShowWhichSortView()

        ' This runs at the end of Load, so any width set earlier in Load is replaced by 465
        ' pixels.
        Me.Width = 465
        ' That width and the heights ShowWhichSortView sets are the designer's pixels (AutoScaleDimensions
        ' 6 x 13): scale them as the controls were scaled for this font, so View and Cancel stay inside the form.
        Me.Size = New Size(CInt(Me.Width * CurrentAutoScaleDimensions.Width / 6), CInt(Me.Height * CurrentAutoScaleDimensions.Height / 13))
    End Sub

End Class
