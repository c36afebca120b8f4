Imports Xunit
Imports DorroVia

' The item list prnItemList: which filters each record kind takes; run through the form's own controls, no database is needed.
Public Class PrnItemListTests
    <Fact>
    Public Sub Item_list_dates_count_for_the_cost_record_and_the_site_for_the_stock_record()
        Using f As New prnItemList
            Ctl(Of RadioButton)(f, "rb成本").Checked = True
            Assert.True(Ctl(Of TextBox)(f, "txtDay1").Enabled)
            Assert.False(Ctl(Of ComboBox)(f, "ComboWarehouse").Enabled)
            Ctl(Of RadioButton)(f, "rb庫存").Checked = True
            Assert.False(Ctl(Of TextBox)(f, "TxtDay").Enabled)
            Assert.True(Ctl(Of ComboBox)(f, "ComboWarehouse").Enabled)
        End Using
    End Sub
End Class
