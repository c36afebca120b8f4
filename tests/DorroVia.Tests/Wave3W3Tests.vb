Imports Xunit
Imports DorroVia

' Handlers written for frmCustOrderDelete (events group 1, issue 7), run through the form's own grid; no database is needed.
Public Class Wave3W3Tests
    <Fact>
    Public Sub Deleted_order_item_line_shows_its_discount_note_as_tooltip()
        Using f As New frmCustOrderDelete
            Dim dt As DataTable = CType(f.GetType().GetField("mydt3", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f), DataTable)
            dt.Columns.Add("C01") : dt.Columns.Add("C11")
            dt.Rows.Add("P1", "VIP 9折") : dt.Rows.Add("P2", "")
            Dim gv As DataGridView = CType(f.Controls.Find("DataGridView2", True)(0), DataGridView)
            gv.DataSource = dt
            Dim enter As Reflection.MethodInfo = GetType(DataGridView).GetMethod("OnCellMouseEnter", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            enter.Invoke(gv, New Object() {New DataGridViewCellEventArgs(2, 0)})
            enter.Invoke(gv, New Object() {New DataGridViewCellEventArgs(2, 1)})
            Assert.Equal("VIP 9折", gv.Rows(0).Cells(2).ToolTipText)
            Assert.Equal(Fun_frmAuto.fw("無折扣說明"), gv.Rows(1).Cells(2).ToolTipText)
        End Using
    End Sub
End Class
