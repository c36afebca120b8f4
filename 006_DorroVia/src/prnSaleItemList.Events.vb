' Prepares the sales item list's filters and handles its print and close buttons. Load fills the
' warehouse, item type and salesperson lists and the sort, stock and item-print choices. It sets
' both dates to today and shows the cost option only when PuUC06 is Y. Button1 runs subPrn2 and
' shows any exception it throws, so the form stays open after a failure.
Partial Public Class prnSaleItemList

    ''' <summary>
    ''' Sets up the filters as prnSaleItemListUnUn does, with the choices subPrn2 tests: sorting
    ''' (ComboBoxkind 0-6), stock state (Comboinv B/C) and item print (CombobarCode B = barcode).
    ''' </summary>
    Private Sub prnSaleItemList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        SetFontSize(Me)
        ' Both dates start at today, so a first print covers a single day.
        TxtDay1.Text = Cdays() : TxtDay2.Text = Cdays()
        ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL("B"), "", {""}, {pub_全據點}, LabWarehouse)
        TxtDay1.BackColor = SelectColor : TxtDay2.BackColor = SelectColor
        TxtItem.BackColor = SelectColor : TxtC.BackColor = SelectColor : TxtSupplier.BackColor = SelectColor
        ComboType.BackColor = UnLockColor : ComboEmp.BackColor = UnLockColor
        TL.Text = "" : LabC.Text = "" : lblC02.Text = ""
        ComboLists(ComboType, "select A01 as cNo,rtrim(A01)+' '+C01 as cText from TBA013 order by C02,A01", "space")
        ' The salesperson list is built after ComboWarehouse is filled, because funEmpSql is given
        ' that combo.
        ComboLists(ComboEmp, funEmpSql("A", ComboWarehouse, True, "", 0), "space")
        ComboListsNotDB(ComboBoxkind, {"0", "1", "2", "3", "4", "5", "6"}, {"銷售單號", "銷售日期", "商品代碼", "據點代碼", "服務員代碼", "顧客", "商品名稱"})
        ' Sorting starts at 0, by sale number.
        ComboBoxkind.SelectedValue = "0"
        ComboListsNotDB(Comboinv, {"A", "B", "C"}, {"不區分", "有庫存", "無庫存"})
        ComboListsNotDB(CombobarCode, {"A", "B"}, {"商品代碼", "商品條碼"})
        ckCosts.Visible = (PuUC06 = "Y")
        ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub prnSaleItemList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub TxtDay1_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay1.DoubleClick
        ' The date picker opens on the current text, and its return value replaces the field.
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Exceptions from subPrn2 are caught and shown here rather than escaping the click
        ' handler.
        Try
            subPrn2()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
