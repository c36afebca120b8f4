Partial Public Class frmItemInput2
    Inherits System.Windows.Forms.Form

    ''' <summary>The item codes chosen here, which the owner's input screen adds (as frmItemNewAdd.aRets).</summary>
    Public aRets() As String
End Class
