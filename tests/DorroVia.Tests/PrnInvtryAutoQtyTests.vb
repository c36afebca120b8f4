Imports Xunit
Imports DorroVia

' The stock preparation report prnInvtryAutoQty: which items need stock and how much, by the purchase suggestion's rule.
Public Class PrnInvtryAutoQtyTests
    <Fact>
    Public Sub An_item_at_its_reorder_point_is_brought_up_to_its_safety_stock_and_one_above_is_left_out()
        Dim dt As DataTable = Lines("商品代碼", "補貨點", "安全存量", "庫存", "訂單未出", "採購未到")
        dt.Rows.Add("I1", "10", "25", "12", "4", "2")
        dt.Rows.Add("I2", "10", "25", "30", "0", "0")
        dt.Rows.Add("I3", "10", "0", "3", "0", "0")
        Dim r As DataTable = prnInvtryAutoQty.AutoQty(dt)
        Assert.Equal({"I1", "I3"}, r.Rows.Cast(Of DataRow).Select(Function(x) x("商品代碼").ToString))
        Assert.Equal({15.0, 7.0}, r.Rows.Cast(Of DataRow).Select(Function(x) CDbl(x("建議補貨量"))))
    End Sub
End Class
