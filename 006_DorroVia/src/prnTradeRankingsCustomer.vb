' The customer ranking report of the checkout: prnTradeRankingsItem is that report.
Public Class prnTradeRankingsCustomer
    Inherits prnTradeRankingsItem
End Class
