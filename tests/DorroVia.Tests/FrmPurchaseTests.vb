Imports Xunit
Imports DorroVia

' The purchase order screen frmPurchase (商品採購); run through the form's own code, no database is needed.
Public Class FrmPurchaseTests
    ' Packs typed in a line of a new order give its stock quantity (packs × pack size + loose units) and its amount again; the
    ' lines are fed in the layout of the lines select (pub_PurLines).
    <Fact>
    Public Sub Packs_typed_in_a_line_give_its_quantity_and_amount_again()
        Using f As New frmPurchase, host As New Form
            Dim grid As DataGridView = Ctl(Of DataGridView)(f, "DataGridView1")
            host.Controls.Add(grid) : host.Show()
            Dim dt As DataTable = CType(Field(f, "mydt2"), DataTable)
            dt.Merge(Lines("G1D", "G1Image", "C01", "C01Name", "C02", "PurQty", "UnitPur", "PurQtyMod", "Unit", "C03", "C04", "C05", "C06", "Qty", "UnitQty", "Flag", "A03"))
            dt.Rows.Add("DL", Nothing, "I001", "Item", "", 2, "", 1, "", 25, 2, 50, 0, 0, 12, "", 1)
            grid.DataSource = dt
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, CShort(1)) : Run(f, "UnLocks")
            grid.Rows(0).Cells("PurQty").Value = 3
            Assert.Equal({37.0, 74.0}, {CDbl(dt.Rows(0)("C03")), CDbl(dt.Rows(0)("C05"))})
        End Using
    End Sub
End Class
