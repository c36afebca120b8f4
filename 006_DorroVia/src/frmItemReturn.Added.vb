Partial Public Class frmItemReturn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the purchase return modally on one number; True when it was confirmed. byFromName
    ''' names the calling screen.
    ''' </summary>
    Public Function gHelp(ByVal ByReturnID As String, Optional ByVal bolEdit As Boolean = True, Optional ByVal byFromName As String = "") As Boolean
        PrileByReturnOK = False
        PriByReturnID = ByReturnID
        PribolEdit = bolEdit
        Me.ShowDialog()
        Return PrileByReturnOK
    End Function
End Class
