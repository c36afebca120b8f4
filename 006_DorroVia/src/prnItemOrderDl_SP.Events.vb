' Sets up this order statistics form and exports its rows to a custom Excel sheet. Load borrows
' prnItemOrderMoth's shared filter setup, then calls the warehouse and order-state handlers by
' hand so the controls that depend on them match the defaults. The export drops two temporary
' tables, rebuilds them through CreateTemp and reads the rows with getprndt. It hands the rows to
' afrmTExcel1 and drops the tables again whatever the outcome.
Partial Public Class prnItemOrderDl_SP

    ''' <summary>Sets up the same filters as prnItemOrderMoth (its picking-list twin).</summary>
    Private Sub prnItemOrderDl_SP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        prnItemOrderMoth.pri_SetFilters(Me, ComboC63, ComboC45, ComboC44, ComboQty, ComboOrder, LabC63, TxtDay1, TxtDay2)
        ' Choosing a value in code raises no SelectionChangeCommitted, so both handlers are
        ' invoked directly to apply the default selections.
        ComboC63_SelectionChangeCommitted(ComboC63, EventArgs.Empty)
        ComboC45_SelectionChangeCommitted(ComboC45, EventArgs.Empty)
        TxtItem.BackColor = SelectColor : TxtC.BackColor = SelectColor
        ComboC44.BackColor = UnLockColor : ComboEmp.BackColor = UnLockColor
        LabC.Text = "" : TL.Text = ""
    End Sub

    Private Sub prnItemOrderDl_SP_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub

    ''' <summary>自訂匯出: the rows of the order statistics go to the custom Excel export (afrmTExcel1).</summary>
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim dt As New DataTable, msg As String = ""
        Try
            ' Tables left from an earlier run are dropped before they are built again.
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnItemOrderMoth"), 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnIOM_170921"), 0, False, "")
            CreateTemp(AdoConn1)
            ' Err.Raise turns a failed read or an empty result into an exception, so both reach
            ' the same ShowMsg path and still pass through the Finally.
            If Not getprndt(dt, msg) Then Err.Description = msg : Err.Raise(1)
            If dt.Rows.Count = 0 Then Err.Description = "無符合資料 !!" : Err.Raise(1)
            Dim frm As New afrmTExcel1
            ' The rows go out under the report name prnItemOrderMoth, the same name its twin form
            ' uses.
            frm.gHelpref_dt("prnItemOrderMoth", dt)
            frm.Close() : frm.Dispose()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' The temporary tables are dropped on every path, a failed export included.
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnItemOrderMoth"), 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnIOM_170921"), 0, False, "")
        End Try
    End Sub

End Class
