Partial Public Class frmSP2
    Inherits System.Windows.Forms.Form

    ''' <summary>The fourth invoice-tools button that SHOW_BUTTON shows or hides.</summary>
    Friend WithEvents ButtonINV4 As New System.Windows.Forms.Button With {.Name = "ButtonINV4", .Visible = False}
End Class
