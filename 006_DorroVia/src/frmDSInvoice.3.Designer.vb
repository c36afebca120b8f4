Partial Class frmDSInvoice
    Inherits System.Windows.Forms.Form

End Class
