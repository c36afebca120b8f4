Imports Xunit
Imports DorroVia

' 持卡折扣設定 frmCusomerSales (btnCard of frmMainSalesOff): the card discounts (TBA037OFF) typed in its grid are checked before
' they are saved; no database is needed (the lists stop at the database and stay empty).
Public Class FrmCusomerSalesTests
    <Fact>
    Public Sub A_card_discount_that_is_no_number_is_refused_before_saving()
        Using f As New frmCusomerSales, closer As New DialogCloser
            f.Show()
            Dim dt As DataTable = Lines("A01", "範圍", "代碼", "名稱", "折扣")
            dt.Rows.Add("A", "服務", "S01", "洗髮", "") : dt.AcceptChanges()
            f.GetType().GetField("mydt", Flags).SetValue(f, dt)
            f.DataGridView1.DataSource = dt
            f.DataGridView1.Rows(0).Cells("折扣").Value = "x9"
            f.cmdUpdate.PerformClick()
            Application.DoEvents()
            Assert.Contains(closer.Seen, Function(s) s.StartsWith("S01") AndAlso s.Contains("折扣"))
        End Using
    End Sub
End Class
