' ShowRows loads two open lines of order P01, one is ticked in the CK column, and pri_Take, called
' by reflection, copies the ticked line into an empty receipt table. It returns the supplier, its
' name, the order number and the date through four ByRef strings.
Imports Xunit
Imports DorroVia

' The purchase-order pick frmItemRecPur: the open order lines picked become receipt lines, with the supplier and order handed back.
Public Class FrmItemRecPurTests
    <Fact>
    Public Sub Picked_order_lines_become_receipt_lines_with_the_open_quantity_and_the_order_line()
        Using f As New frmItemRecPur
            Dim offer As DataTable = Lines("採購單號", "採購日期", "廠商", "廠商名稱", "序", "商品代碼", "商品名稱", "單位", "採購數量", "未進數量", "單價")
            offer.Rows.Add("P01", "2026/12/01", "S1", "Acme", "1", "I1", "Pen", "pc", "10", "4", "2.5")
            offer.Rows.Add("P01", "2026/12/01", "S1", "Acme", "2", "I2", "Cup", "pc", "3", "3", "7")
            Run(f, "ShowRows", offer)
            offer.Rows(1)("CK") = True
            Dim dt As DataTable = Lines("G1D", "C01", "C01Name", "C03", "C04", "C05", "C07", "C08", "C09")
            ' Invoke writes ByRef results back into this array, so args(1) to args(4) can be read
            ' after the call.
            Dim args As Object() = {dt, "", "", "", ""}
            f.GetType().GetMethod("pri_Take", Flags).Invoke(f, args)
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal({"DL", "I2", "Cup", "3", "3", "7", "21", "P01", "2"}, dt.Rows(0).ItemArray.Select(Function(x) x.ToString))
            Assert.Equal({"S1", "Acme", "P01", "2026/12/01"}, args.Skip(1))
        End Using
    End Sub
End Class
