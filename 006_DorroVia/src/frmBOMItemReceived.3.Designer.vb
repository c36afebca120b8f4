Partial Class frmBOMItemReceived
    Inherits System.Windows.Forms.Form

End Class
