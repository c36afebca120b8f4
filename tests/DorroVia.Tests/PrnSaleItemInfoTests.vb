Imports Xunit
Imports DorroVia

' The turnover analysis prnSaleItemInfo: the days a location's stock lasts at its sales rate.
Public Class PrnSaleItemInfoTests
    <Fact>
    Public Sub Stock_lasts_its_turnover_days_and_a_location_without_sales_has_none()
        Dim dt As DataTable = Lines("據點", "庫存", "銷售量")
        dt.Rows.Add("W1", "50", "365")
        dt.Rows.Add("W2", "8", "0")
        Dim r As DataTable = prnSaleItemInfo.TurnoverDays(dt, 365)
        Assert.Equal(50.0, CDbl(r.Rows(0)("周轉日")))
        Assert.True(IsDBNull(r.Rows(1)("周轉日")))
    End Sub
End Class
