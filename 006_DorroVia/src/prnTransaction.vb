' The transaction detail report of the checkout: prnTradeDetial is that report.
Public Class prnTransaction
    Inherits prnTradeDetial
End Class
