Imports Xunit
Imports DorroVia

' The requisition pick frmPurchaseToPO: the lines picked as the purchase orders are written from them, and a line without a supplier stops it.
Public Class FrmPurchaseToPOTests
    <Fact>
    Public Sub Picked_requisition_lines_go_to_the_orders_and_an_item_without_supplier_is_refused()
        Using f As New frmPurchaseToPO
            Dim offer As DataTable = Lines("請購單號", "請購日期", "倉庫", "序", "商品代碼", "商品名稱", "數量", "單價", "廠商")
            offer.Rows.Add("R1", "2026/12/01", "W1", "1", "I1", "Pen", "6", "2", "S1")
            offer.Rows.Add("R2", "2026/12/02", "W1", "1", "I2", "Cup", "1", "9", "")
            Run(f, "ShowRows", offer)
            offer.Rows(0)("CK") = True
            Dim args As Object() = {""}
            Dim dt As DataTable = f.GetType().GetMethod("pri_PickedLines", Flags).Invoke(f, args)
            Assert.Equal("", args(0))
            Assert.Equal({"I1", "6", "S1", "2"}, dt.Rows(0).ItemArray.Select(Function(x) x.ToString))
            offer.Rows(1)("CK") = True
            f.GetType().GetMethod("pri_PickedLines", Flags).Invoke(f, args)
            Assert.Contains("I2", CStr(args(0)))
        End Using
    End Sub
End Class
