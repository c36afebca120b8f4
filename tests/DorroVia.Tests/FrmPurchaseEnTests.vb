Imports Xunit
Imports DorroVia

' The foreign purchase order screen frmPurchaseEn; run through the form's own code, no database is needed.
Public Class FrmPurchaseEnTests
    ' Packs typed in a line while the order is changed give its stock quantity (packs × pack size + loose units), its amount
    ' and the order total again; the lines are fed in the layout of the lines select (pub_PurLines).
    <Fact>
    Public Sub Packs_typed_in_a_line_give_its_quantity_amount_and_the_total_again()
        Using f As New frmPurchaseEn, host As New Form
            Box(f, "TxtC14").Text = "0"
            Assert.Equal({37.0, 74.0}, TypePacks(f, host, 2))
            Assert.Equal(74.0, CDbl(Box(f, "TxtC07").Text))
        End Using
    End Sub
End Class
