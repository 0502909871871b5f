Partial Class frmTimeAttd
    Inherits System.Windows.Forms.Form

End Class
