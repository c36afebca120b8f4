Imports Xunit
Imports DorroVia
Imports LoopbackHosts

' The e-invoice of a sale (frmDSInvoice: its lines in mydt1, issued through pub_電子發票開立): the lines, in the columns
' the invoice screen loads, go to the e-invoice platform's stand-in at the address the ini gives ([EINVOICE] Url).
Public Class EInvoiceTests
    <Fact>
    Public Sub Sale_lines_are_the_items_of_the_issued_invoice()
        Using platform As New EInvoicePlatform
            Fun_Days.ini_rw("EINVOICE", "Url", platform.Url.TrimEnd("/"c), True)
            fun_Update.sub_電子發票參數設定()
            Dim lines As New DataTable, seller As New DataTable
            For Each c As String In {"銷售單號", "項目類別代碼", "項目代碼", "項目名稱", "數量", "金額", "free", "單價"}
                lines.Columns.Add(c)
            Next
            lines.Rows.Add("S001", "B", "P1", "咖啡豆", "2", "800", "", "400")
            lines.Rows.Add("S001", "D", "D1", "運費", "1", "60", "", "60")
            seller.Columns.Add("C37") : seller.Columns.Add("C72") : seller.Columns.Add("C05")
            seller.Rows.Add("12345678", "Shop", "Taipei")
            Dim no As String = "", er As String = ""
            Assert.True(Fun_Appdef.pub_電子發票上傳(5, "12345678", "pw", seller, "S001", "2026/12/15", "", "", 819, 41, "", lines.Rows, "", "", no, er), er)
            Using wc As New Net.WebClient With {.Encoding = Text.Encoding.UTF8}
                wc.Headers(Net.HttpRequestHeader.Authorization) = "Basic " & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("12345678:pw"))
                Dim invoice = Newtonsoft.Json.Linq.JObject.Parse(wc.DownloadString(platform.Url & "API/B2C/Invoice/" & no))
                Assert.Equal({"咖啡豆 2 800", "運費 1 60"}, invoice("ProductItem").Select(Function(i) i.Value(Of String)("Description") & " " & i.Value(Of Decimal)("Quantity") & " " & i.Value(Of Decimal)("Amount")))
            End Using
        End Using
    End Sub
End Class
