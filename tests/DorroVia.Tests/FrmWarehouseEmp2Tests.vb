Imports Xunit
Imports DorroVia

' 員工所屬據點 frmWarehouseEmp2: a click ticks or clears a site of the employee; run through the form's own grid, no database is needed.
Public Class FrmWarehouseEmp2Tests
    <Fact>
    Public Sub Employee_sites_click_ticks_and_clears_a_site()
        Using f As New frmWarehouseEmp2
            Dim dt As DataTable = Lines("bC01", "A01", "C01")
            dt.Rows.Add("", "W1", "Main") : dt.Rows.Add("V", "W2", "Shop")
            GetType(frmWarehouseEmp2).GetField("mydt", Flags).SetValue(f, dt)
            Dim click = Sub(row As Integer) Handler(f, "DataGridView1_CellClick", New DataGridViewCellEventArgs(0, row))
            click(0) : click(1)
            Assert.Equal({"W1"}, dt.Select("bC01='V'").Select(Function(r) r("A01").ToString()).ToArray())
        End Using
    End Sub
End Class
