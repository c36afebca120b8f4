Imports Xunit
Imports DorroVia

' The customer discount entry frmCusomerSalesOffAdd (單筆新增 of frmItemWHALL): the code it writes follows the scope; no database is needed.
Public Class FrmCusomerSalesOffAddTests
    <Fact>
    Public Sub From_an_item_the_discount_goes_on_the_item_or_its_category()
        Using item As New frmItemWHALL, f As New frmCusomerSalesOffAdd
            ComboListsNotDB(item.ComboC04, New String() {"H01"}, New String() {"美髮"})
            item.ComboC04.SelectedValue = "H01"
            item.TxtA01.Text = "P001"
            f.Owner = item
            f.rbA03A.Checked = True
            Assert.Equal("H01", f.TxtA02.Text)
            f.rbA03B.Checked = True
            Assert.Equal("P001", f.TxtA02.Text)
        End Using
    End Sub
End Class
