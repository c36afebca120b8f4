' The sales by time report of the checkout: prnTradeTotal is that report.
Public Class prnTimeReport
    Inherits prnTradeTotal
End Class
