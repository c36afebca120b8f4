' The service ranking report of the checkout: prnTradeRankingsItem is that report.
Public Class prnTradeRankingsService
    Inherits prnTradeRankingsItem
End Class
