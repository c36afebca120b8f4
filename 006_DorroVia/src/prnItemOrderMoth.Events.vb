' Sets up the order report's filters and exports its rows to a custom Excel sheet. pri_SetFilters
' is shared, so prnItemOrderDl_SP fills its controls the same way. Load then lays the passed-in
' warehouse, dates, item code and name over those defaults and calls the change handlers by hand.
' The export rebuilds the temporary tables, reads the rows and hands them to afrmTExcel1, dropping
' the tables both before and after.
Partial Public Class prnItemOrderMoth

    ''' <summary>
    ''' Sets up the filters (order state 1 waiting / 3 shipped as in frmCustOrderIn2, printed 0/1,
    ''' shortage 0 差額&lt;0 / 1 差額&gt;=0 / 2 差額=0 as the report reads them); gHelp's warehouse,
    ''' dates and item replace the defaults.
    ''' </summary>
    Private Sub prnItemOrderMoth_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pri_SetFilters(Me, ComboC63, ComboC45, ComboC44, ComboQty, ComboOrder, LabC63, TxtDay1, TxtDay2)
        ' A blank value keeps the default pri_SetFilters has just set, so these overrides must
        ' come after that call.
        If myWhID <> "" Then ComboC63.SelectedValue = myWhID
        If myBgDate <> "" Then TxtDay1.Text = myBgDate
        If myEdDate <> "" Then TxtDay2.Text = myEdDate
        TxtItem.Text = myItemCode : TL.Text = myItemName
        ' The handlers run after the overrides, so the controls that depend on them follow the
        ' chosen warehouse and state rather than the defaults.
        ComboC63_SelectionChangeCommitted(ComboC63, EventArgs.Empty)
        ComboC45_SelectionChangeCommitted(ComboC45, EventArgs.Empty)
        TxtItem.BackColor = SelectColor : TxtC.BackColor = SelectColor
        ComboC44.BackColor = UnLockColor : ComboEmp.BackColor = UnLockColor
        LabC.Text = ""
    End Sub

    ''' <summary>The filters both order reports share (prnItemOrderDl_SP uses it too).</summary>
    Friend Shared Sub pri_SetFilters(frm As Form, C63 As ComboBox, C45 As ComboBox, C44 As ComboBox, Qty As ComboBox, Order As ComboBox, LabC63 As Label, D1 As TextBox, D2 As TextBox)
        frm.Icon = AppFromIcon()
        frm.Text = IIf(titletype, "[" & frm.Name & "]", "") & frm.Text
        SetFontSize(frm)
        ' The list leads with a blank value labelled pub_全據點 ahead of the warehouses that
        ' fun_ComboWarehouseTSQL returns.
        ComboLists(C63, fun_ComboWarehouseTSQL("B"), "", {""}, {pub_全據點}, LabC63)
        ComboListsNotDB(C45, {"", "1", "3"}, {"不區分", "待出貨", "已出貨"})
        ' Order state starts at 1 (待出貨); the blank choice 不區分 puts no limit on the state.
        C45.SelectedValue = "1"
        ComboListsNotDB(C44, {"", "0", "1"}, {"不區分", "未印過", "已印過"})
        ComboListsNotDB(Qty, {"", "0", "1", "2"}, {"不區分", "缺貨", "不缺貨", "無差額"})
        ComboListsNotDB(Order, {"A", "B"}, {"依商品代碼", "依商品名稱"})
        ' The range starts on the first day of Cdays's month and ends on Cdays itself.
        D1.Text = FormatDay(Cdays, "yyyy/MM/01") : D2.Text = Cdays
        D1.BackColor = SelectColor : D2.BackColor = SelectColor
        ms_ttf(frm, "微軟正黑體")
    End Sub

    ''' <summary>自訂匯出: the report's rows go to the custom Excel export (afrmTExcel1).</summary>
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim dt As New DataTable, msg As String = ""
        Try
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnItemOrderMoth"), 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnIOM_170921"), 0, False, "")
            CreateTemp(AdoConn1)
            ' Err.Raise turns a failed read or an empty result into an exception, so both end in
            ' ShowMsg and still reach the Finally.
            If Not getprndt(dt, msg) Then Err.Description = msg : Err.Raise(1)
            If dt.Rows.Count = 0 Then Err.Description = "無符合資料 !!" : Err.Raise(1)
            Dim frm As New afrmTExcel1
            frm.gHelpref_dt("prnItemOrderMoth", dt)
            frm.Close() : frm.Dispose()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' The temporary tables are dropped on every path, so a failed export leaves none
            ' behind.
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnItemOrderMoth"), 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " & Ft_Tb("prnIOM_170921"), 0, False, "")
        End Try
    End Sub

End Class
