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

    ' The order's pay state as the screen shows it after reading TBB022 C25 (deposit asked) and C29 (paid), in that order.
    <Fact>
    Public Sub Pay_state_of_a_purchase_order_owes_the_deposit_less_what_is_paid()
        Using f As New frmPurchase3
            Run(f, "show_should", "1000", "400")
            Assert.Equal(fw("訂金未付清 尚餘") & " " & FormatRound(600), Ctl(Of LinkLabel)(f, "LabelPAY1").Text)
            Run(f, "show_should", "1000", "1000")
            Assert.Equal(fw("已付款") & " " & FormatRound(1000), Ctl(Of LinkLabel)(f, "LabelPAY1").Text)
        End Using
    End Sub

    ' Packs typed in a line of a new order give its stock quantity (packs × pack size + loose units) and its amount again; the
    ' lines are fed in the layout of the lines select (pub_PurLines).
    <Fact>
    Public Sub Packs_typed_in_a_line_give_its_quantity_and_amount_again()
        Using f As New frmPurchase3, host As New Form
            Assert.Equal({37.0, 74.0}, TypePacks(f, host, 1))
        End Using
    End Sub
End Class
