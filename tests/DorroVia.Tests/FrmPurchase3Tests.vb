Imports Xunit
Imports DorroVia

' The purchase order screen of the purchasing hub (frmPurchase3) loads and looks up the orders its save writes (TBB022), as
' frmPurchase does; the SQL is built without a database.
Public Class FrmPurchase3Tests
    <Fact>
    Public Sub Purchase_order_screen_reads_the_orders_table_it_saves_to()
        Using f3 As New frmPurchase3, f As New frmPurchase
            Dim recent As String = fun_FromTSQL.fun_FormSQL_formLoad(f3, "", "A", False, "", "", True, "")
            Assert.Contains("from TBB022 a", recent)
            Assert.Equal(fun_FromTSQL.fun_FormSQL_formLoad(f, "", "A", False, "", "", True, ""), recent)
            Assert.Contains("a.A01='P0001'", fun_FromTSQL.fun_FormSQL_formLoad(f3, "P0001", "A", False, "", "", False, ""))
            Dim aField() As String = Nothing, aLen() As Double = Nothing, aRet() As String = Nothing, aWhere() As String = Nothing
            Dim quest As String = fun_FromTSQL.fun_FormSQL(f3, aField, aLen, aRet, aWhere, False, "", False)
            Assert.Contains("from ((TBB022 a left join TBA006 b", quest)
            Assert.Equal(fw("採購單號"), aField(1))
        End Using
    End Sub
End Class
