Partial Public Class frmPurchasePrn
    Inherits System.Windows.Forms.Form

    ''' <summary>The single purchase order TxtNo in the program's own layout (subPrint4): shown when bolShow, else only kept as
    ''' Excel\Purchase_Temp.xls for the mail.</summary>
    Private Sub subPrint(ByVal bolShow As Boolean)
        subPrint4(bolShow)
    End Sub
End Class
