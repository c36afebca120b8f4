Imports Xunit
Imports DorroVia

' 發票 frmDSInvoice (the invoice of a sale, opened from the sale screens): while it is issued, the unit price (單價) of the
' lines that sub_發票明細 loads can be typed; the lines are fed in its columns, no database is needed.
Public Class FrmDSInvoiceTests
    <Fact>
    Public Sub The_unit_price_of_a_line_is_unlocked_while_issuing()
        Using f As New frmDSInvoice, closer As New DialogCloser
            f.Show()
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, "1")
            Dim dt As DataTable = Lines("銷售單號", "項目類別代碼", "項目代碼", "項目名稱", "數量", "金額", "free", "單價")
            dt.Rows.Add("S001", "B", "P1", "咖啡豆", "2", "800", "", "400")
            Dim grid = Ctl(Of DataGridView)(f, "DataGridView1")
            grid.DataSource = dt
            grid.CurrentCell = grid(7, 0)
            Assert.Equal(Fun_Days.UnLockColor, grid(7, 0).Style.BackColor)
        End Using
    End Sub
End Class
