Imports Xunit
Imports DorroVia

' 儲值發票 frmDSInvoiceSaveM (開立儲值發票 of frmDSInvoice, the deposit of the POS sale): it opens with the one stored-value
' line (項目類別代碼 C) of its total, named as 儲值發票設定 names it; the lines it issues and prints. No database is needed.
Public Class FrmDSInvoiceSaveMTests
    <Fact>
    Public Sub The_stored_value_invoice_lists_its_line_of_the_total()
        Dim keep = Fun_Days.AdoConn1, keepC164 = Fun_Days.PuC164, keepC310 = Fun_Days.PuC310
        Fun_Days.AdoConn1 = NoServer() : Fun_Days.PuC164 = "A" : Fun_Days.PuC310 = "儲值金"
        Try
            Using f As New frmDSInvoiceSaveM, closer As New DialogCloser
                Dim t As Type = f.GetType()
                t.GetField("str銷售單號", Flags).SetValue(f, "S001") : t.GetField("douSMoney", Flags).SetValue(f, 1050.0) : t.GetField("myDataFlag", Flags).SetValue(f, "1")
                f.Show()
                Dim grid = Ctl(Of DataGridView)(f, "DataGridView1")
                Assert.Equal(1, grid.RowCount)
                Assert.Equal({"S001", "C", "", "儲值金", "1", "1050"}, grid.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value & ""))
            End Using
        Finally
            Fun_Days.AdoConn1 = keep : Fun_Days.PuC164 = keepC164 : Fun_Days.PuC310 = keepC310
        End Try
    End Sub
End Class
