Partial Class frmItemGroup
    Inherits System.Windows.Forms.Form

End Class
