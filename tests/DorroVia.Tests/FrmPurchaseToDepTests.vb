' Offers two paid deposits to frmPurchaseToDep, ticks only P1, and checks that pri_Take adds one
' row to the receipt's deposit table, with the order number in C01 and its deposit in C02.
Imports Xunit
Imports DorroVia

' The deposit pick frmPurchaseToDep: the paid deposits picked are added to the receipt's deposit table.
Public Class FrmPurchaseToDepTests
    <Fact>
    Public Sub Picked_deposits_are_added_to_the_receipt_deposits()
        Using f As New frmPurchaseToDep
            Dim offer As DataTable = Lines("採購單號", "採購日期", "廠商", "廠商名稱", "訂金")
            offer.Rows.Add("P1", "2026/12/01", "S1", "Acme", "300")
            offer.Rows.Add("P2", "2026/12/02", "S1", "Acme", "50")
            Run(f, "ShowRows", offer)
            offer.Rows(0)("CK") = True
            Dim mydt As DataTable = Lines("A01", "A02", "C01")
            ' C02 is typed Double, so the deposit offered as text "300" is held as a number; its
            ' text form is compared below.
            mydt.Columns.Add("C02", GetType(Double))
            Run(f, "pri_Take", mydt)
            Assert.Equal(1, mydt.Rows.Count)
            Assert.Equal({"A", "P1", "300"}, {mydt.Rows(0)("A02").ToString, mydt.Rows(0)("C01").ToString, mydt.Rows(0)("C02").ToString})
        End Using
    End Sub
End Class
