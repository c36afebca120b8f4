' The purchase order print of frmPurchase0: frmPurchasePrn1 is that print.
Public Class frmPurchasePrn0
    Inherits frmPurchasePrn1
End Class
