Imports Xunit
Imports DorroVia

' The purchase requisition frmPurchase0: which of 不需要申購 and 繼續申購 it offers; run through the form's own code, no database is needed.
Public Class FrmPurchase0Tests
    <Fact>
    Public Sub Requisition_offers_to_drop_an_open_one_and_to_take_up_a_dropped_one_only()
        Using f As New frmPurchase0, host As New Form
            Dim drop As Control = Box(f, "ButtonInvalid"), takeUp As Control = Box(f, "ButtonInvalidUn")
            host.Controls.AddRange({drop, takeUp}) : host.Show()
            Dim dt As DataTable = Lines("A01", "C06")
            CType(Field(f, "_myRS"), BindingSource).DataSource = dt
            For Each c In {({"1", True, False}), ({"9", False, True}), ({"2", False, False})}
                dt.Rows.Clear() : dt.Rows.Add("R1", c(0))
                Run(f, "subShowData", False, False)
                Assert.Equal({c(1), c(2)}, {CObj(drop.Visible), CObj(takeUp.Visible)})
            Next
        End Using
    End Sub

    ' Packs typed in a line while the requisition is changed give its stock quantity (packs × pack size + loose units) and its
    ' amount again; the lines are fed in the layout of the lines select (pub_PurLines).
    <Fact>
    Public Sub Packs_typed_in_a_line_give_its_quantity_and_amount_again()
        Using f As New frmPurchase0, host As New Form
            Assert.Equal({37.0, 74.0}, TypePacks(f, host, 2))
        End Using
    End Sub
End Class
