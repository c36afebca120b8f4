Imports Xunit
Imports DorroVia

' The purchase order screen frmPurchase (商品採購); run through the form's own code, no database is needed.
Public Class FrmPurchaseTests
    ' Packs typed in a line of a new order give its stock quantity (packs × pack size + loose units) and its amount again; the
    ' lines are fed in the layout of the lines select (pub_PurLines).
    <Fact>
    Public Sub Packs_typed_in_a_line_give_its_quantity_and_amount_again()
        Using f As New frmPurchase, host As New Form
            Assert.Equal({37.0, 74.0}, TypePacks(f, host, 1))
        End Using
    End Sub
End Class
