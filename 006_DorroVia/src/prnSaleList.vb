' The customer sales detail report of the checkout: prnTradeDetial is that report.
Public Class prnSaleList
    Inherits prnTradeDetial
End Class
