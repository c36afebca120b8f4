Partial Class frmItemReceived2
    Inherits System.Windows.Forms.Form

End Class
