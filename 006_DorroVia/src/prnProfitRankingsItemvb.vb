' The product profit ranking report of the checkout: prnTradeRankingsItem is that report.
Public Class prnProfitRankingsItemvb
    Inherits prnTradeRankingsItem
End Class
