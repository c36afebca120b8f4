Imports Xunit
Imports DorroVia

' The 商品折扣 / 服務折扣 screen (frmSaleOff): the discount is written into the owner's lines, which its SamMoney totals.
Public Class FrmSaleOffTests
    <Fact>
    Public Sub Item_discount_is_written_into_the_owner_lines()
        Dim items As DataTable = Rows({"C01", "C02", "C03", "C04", "C06"}, {"I1", "2", "50", "100", "100"}, {"", "", "", "", ""})
        Using owner As New Form, grid As New DataGridView With {.Name = "DataGridView2"}, f As New frmSaleOff
            owner.Controls.Add(grid)
            grid.DataSource = items
            f.Owner = owner : f.pub_type1 = "I"
            Box(f, "TxtOff").Text = "90"
            Handler(f, "ButtonOK_Click", EventArgs.Empty)
        End Using
        Assert.Equal("90", items.Rows(0)("C06"))
        Assert.Equal("90", items.Rows(0)("C04"))
        Assert.Equal("", items.Rows(1)("C06"))
    End Sub
End Class
