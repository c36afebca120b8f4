Imports Xunit
Imports DorroVia

' The foreign purchase order screen frmPurchaseEn; run through the form's own code, no database is needed.
Public Class FrmPurchaseEnTests
    ' Packs typed in a line while the order is changed give its stock quantity (packs × pack size + loose units), its amount
    ' and the order total again; the lines are fed in the layout of the lines select (pub_PurLines).
    <Fact>
    Public Sub Packs_typed_in_a_line_give_its_quantity_amount_and_the_total_again()
        Using f As New frmPurchaseEn, host As New Form
            Dim grid As DataGridView = Ctl(Of DataGridView)(f, "DataGridView1")
            host.Controls.Add(grid) : host.Show()
            Dim dt As DataTable = CType(Field(f, "mydt2"), DataTable)
            dt.Merge(Lines("G1D", "G1Image", "C01", "C01Name", "C02", "PurQty", "UnitPur", "PurQtyMod", "Unit", "C03", "C04", "C05", "C06", "Qty", "UnitQty", "Flag", "A03"))
            dt.Rows.Add("DL", Nothing, "I001", "Item", "", 2, "", 1, "", 25, 2, 50, 0, 0, 12, "", 1)
            grid.DataSource = dt
            Box(f, "TxtC14").Text = "0"
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, CShort(2)) : Run(f, "UnLocks")
            grid.Rows(0).Cells("PurQty").Value = 3
            Assert.Equal({37.0, 74.0, 74.0}, {CDbl(dt.Rows(0)("C03")), CDbl(dt.Rows(0)("C05")), CDbl(Box(f, "TxtC07").Text)})
        End Using
    End Sub
End Class
