' The sales totals report of the checkout: prnTradeTotal is that report.
Public Class prnPrintReport
    Inherits prnTradeTotal
End Class
