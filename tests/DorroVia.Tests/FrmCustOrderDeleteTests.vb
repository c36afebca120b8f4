' Reaches the deleted-order form's private tables by reflection, binds them to its grids, and
' raises the grids' protected events directly. Entering a cell of the item grid must set its
' tooltip to the line's C11 note, or to the translated no-discount text. A changed C22 or C07 in
' the service grid must recompute C03, but only while myDataFlag marks the form as editing.
Imports Xunit
Imports DorroVia

' The deleted-order screen frmCustOrderDelete: the discount note of an item line and the amount of a service line; run through the form's own grid, no database is needed.
Public Class FrmCustOrderDeleteTests
    <Fact>
    Public Sub Deleted_order_item_line_shows_its_discount_note_as_tooltip()
        Using f As New frmCustOrderDelete
            Dim dt As DataTable = CType(f.GetType().GetField("mydt3", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f), DataTable)
            dt.Columns.Add("C01") : dt.Columns.Add("C11")
            dt.Rows.Add("P1", "VIP 9折") : dt.Rows.Add("P2", "")
            Dim gv As DataGridView = CType(f.Controls.Find("DataGridView2", True)(0), DataGridView)
            gv.DataSource = dt
            Dim enter As Reflection.MethodInfo = GetType(DataGridView).GetMethod("OnCellMouseEnter", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            ' Column 2 is entered on both rows: row 0 has a note, and row 1 has an empty one that
            ' falls back to the fw text.
            enter.Invoke(gv, New Object() {New DataGridViewCellEventArgs(2, 0)})
            enter.Invoke(gv, New Object() {New DataGridViewCellEventArgs(2, 1)})
            Assert.Equal("VIP 9折", gv.Rows(0).Cells(2).ToolTipText)
            Assert.Equal(Fun_frmAuto.fw("無折扣說明"), gv.Rows(1).Cells(2).ToolTipText)
        End Using
    End Sub
    <Fact>
    Public Sub Deleted_order_service_line_amount_follows_quantity_and_discount_only_while_edited()
        Using f As New frmCustOrderDelete
            Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            Dim dt As DataTable = CType(f.GetType().GetField("mydt2", flags).GetValue(f), DataTable)
            For Each c As String In {"G1D", "C01", "C01Name", "C02", "C03", "C07", "C09", "C10", "C15", "C15Name", "C17", "C04", "C04Name", "C18", "C19", "C20", "C21", "C22", "C23", "A03", "G1Flag", "DefAmt", "C43"}
                ' C02, C03, C07 and C22 are Double so the recomputed amount can be read back with
                ' CDbl; the other columns are text.
                dt.Columns.Add(c, If({"C02", "C03", "C07", "C22"}.Contains(c), GetType(Double), GetType(String)))
            Next
            Dim r As DataRow = dt.NewRow
            r("C01") = "S1" : r("C02") = 250 : r("C03") = 250 : r("C07") = 100 : r("C22") = 1
            dt.Rows.Add(r)
            Dim gv As DataGridView = CType(f.Controls.Find("DataGridView1", True)(0), DataGridView)
            gv.DataSource = dt
            Dim changed As Reflection.MethodInfo = GetType(DataGridView).GetMethod("OnCellValueChanged", flags)
            ' C22 is changed in the row first, because raising the event on its own would leave
            ' nothing new to recompute.
            r("C22") = 2
            ' With myDataFlag still at its initial value the change is ignored, so C03 stays 250.
            changed.Invoke(gv, New Object() {New DataGridViewCellEventArgs(frmCustOrderDelete.ColC22, 0)})
            Assert.Equal(250.0, CDbl(r("C03")))
            ' Flag 2 makes the same event recompute: 250 × 2 at C07 100 gives 500.
            f.GetType().GetField("myDataFlag", flags).SetValue(f, CShort(2))
            changed.Invoke(gv, New Object() {New DataGridViewCellEventArgs(frmCustOrderDelete.ColC22, 0)})
            Assert.Equal(500.0, CDbl(r("C03")))
            r("C07") = 90
            ' C07 at 90 then gives 250 × 2 × 90 / 100 = 450.
            changed.Invoke(gv, New Object() {New DataGridViewCellEventArgs(frmCustOrderDelete.ColC07, 0)})
            Assert.Equal(450.0, CDbl(r("C03")))
        End Using
    End Sub
End Class
