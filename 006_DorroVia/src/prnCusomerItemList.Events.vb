' Sets up the sales or service item list form and its pickers. Load fills the site, grouping-kind
' and account lists, then sets the default period and colours. The date boxes open a date picker
' on double-click, and Button2 closes the form, which disposes itself once closed. The item-kind
' link hides the customer-kind box and lets several item kinds be picked under grouping kind "6".
Partial Public Class prnCusomerItemList

    ''' <summary>
    ''' Sets up the filters as the sibling reports do (prnTradeTotal); the grouping kinds are those
    ''' chtxt maps, and Labeltype (set by the caller: 1 sales, 0 service) names the report.
    ''' </summary>
    Private Sub prnCusomerItemList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = MBastIn.AppFromIcon()
        ' The caption switches from 銷貨 to 服務 before the name prefix is added, so the "[Name]"
        ' prefix itself is never touched.
        If Labeltype.Text <> "1" Then Text = Text.Replace("銷貨", "服務")
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        Fun_frmAuto.SetFontSize(Me)
        ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL("B"), "", {""}, {pub_全據點}, LabWarehouse, Nothing, Nothing, Nothing)
        ' The values "0" to "10" are the grouping kinds in this order; "6" (分類) is the one
        ' LinkLabType_IS passes when several item kinds are picked.
        ComboListsNotDB(ComboBoxkind, {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"},
                        {"顧客", "員工", "交易", "交易日期", "交易月份", "廠商", "分類", "部門", "據點", "顧客類別", "商品"})
        ComboBoxkind.SelectedValue = "0"
        ComboLists(ComboC46, " select A01 as cNo,C01 as cText from TBB009AC Where C03<>'Y' order by A01", "Space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ComboC46.SelectedValue = ""
        ' The cost option is shown, and checked by default, only when PuUC06 is "Y"; other users
        ' never get costs.
        ckCosts.Visible = (PuUC06 = "Y")
        ckCosts.Checked = ckCosts.Visible
        ' The period defaults to the first day of Cdays' month through Cdays itself.
        TxtDay1.Text = FormatDay(Cdays, "yyyy/MM/01")
        TxtDay2.Text = Cdays
        TxtDay1.BackColor = SelectColor : TxtDay2.BackColor = SelectColor
        txtC04.BackColor = SelectColor : TxtC02.BackColor = SelectColor : TxtC05.BackColor = SelectColor
        LabC04.Text = "" : lblC02.Text = "" : LabC05.Text = ""
        ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub prnCusomerItemList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub TxtDay1_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay1.DoubleClick
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>多選: several item kinds picked for the report (grouped by 分類), as LinkLabel1 picks several customer kinds.</summary>
    Private Sub LinkLabType_IS_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabType_IS.LinkClicked
        TxtCusType.Visible = False
        gItemTypeAll_Prnfrom(Me, ComboBoxkind, TxtItemType, "6", "I")
    End Sub
End Class
