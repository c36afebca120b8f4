' Prepares the quotation input form when it loads and disposes it when it closes. The Load handler
' first defines empty column layouts for the header table dtO, the product-line table dtP, the
' service-line table dtS and the tables mydt2, mydt3 and mydt4. It then fills combo boxes, some
' from fixed value/text arrays and some from SQL queries. The Pu* settings decide which controls
' are visible, which can be edited and which values start selected. Only after all tables and
' combos are set up does it call subShowdata, then it adjusts the buttons, the font and the grids.
Partial Public Class frmQuotationInput
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Disposes the form as soon as it closes, so this instance cannot be shown again.
    ''' </summary>
    Private Sub prnSaleItemList_FormClosed(
    ByVal sender As Object,
            ByVal e As FormClosedEventArgs) Handles Me.FormClosed

        Dispose()
    End Sub

    Private Sub prnSaleItemList_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' When titletype is true, the form Name in brackets is put before the caption. For
        ' example, Name frmQuotationInput and Text 報價 give "[frmQuotationInput]報價". Otherwise an
        ' empty string is prefixed and the caption is unchanged.
        Text = IIf(fun.Fun_Days.titletype, "[" & Name & "]", "") & Text
        Icon = MBastIn.AppFromIcon()


        '設定字體大小
        fun.Fun_frmAuto.SetFontSize(Me)

        '取得資料 
        dtO.Columns.Add("DL", GetType(String))
        ' dtO, dtP and dtS each carry a 編號 column, and the two line tables add 序號. The header and
        ' its lines share these column names.
        dtO.Columns.Add("編號", GetType(String))
        dtO.Columns.Add("訂購日期", GetType(String))
        dtO.Columns.Add("訂購人", GetType(String))
        dtO.Columns.Add("訂購人行動電話", GetType(String))
        dtO.Columns.Add("訂購人電話", GetType(String))
        dtO.Columns.Add("收件人", GetType(String))
        dtO.Columns.Add("收件人行動電話", GetType(String))
        dtO.Columns.Add("收件人電話", GetType(String))
        dtO.Columns.Add("郵遞區號", GetType(String))
        dtO.Columns.Add("收件地址", GetType(String))
        dtO.Columns.Add("服務員", GetType(String))
        ' Only the deposit, freight and discount amounts are Double. Dates, the quotation validity
        ' days and all other fields are kept as text.
        dtO.Columns.Add("訂金", GetType(Double))
        dtO.Columns.Add("運費", GetType(Double))
        dtO.Columns.Add("折扣", GetType(Double))
        dtO.Columns.Add("訂單備註", GetType(String))
        dtO.Columns.Add("物流商", GetType(String))
        dtO.Columns.Add("物流方式", GetType(String))
        dtO.Columns.Add("統一編號", GetType(String))
        dtO.Columns.Add("發票抬頭", GetType(String))
        dtO.Columns.Add("顧客付款方式", GetType(String))
        dtO.Columns.Add("收件人EMail", GetType(String))
        dtO.Columns.Add("預計出貨日", GetType(String))
        dtO.Columns.Add("報價有效天數", GetType(String))

        ' Product lines store quantity and unit price as Double, in that order.
        dtP.Columns.Add("DLp", GetType(String))
        dtP.Columns.Add("編號", GetType(String))
        dtP.Columns.Add("序號", GetType(String))
        dtP.Columns.Add("商品代碼", GetType(String))
        dtP.Columns.Add("商品名稱", GetType(String))
        dtP.Columns.Add("商品數量", GetType(Double))
        dtP.Columns.Add("商品單價", GetType(Double))


        ' Service lines put unit price before quantity, the opposite of dtP. Code that reads these
        ' tables by column index must allow for this.
        dtS.Columns.Add("DLs", GetType(String))
        dtS.Columns.Add("編號", GetType(String))
        dtS.Columns.Add("序號", GetType(String))
        dtS.Columns.Add("服務代碼", GetType(String))
        dtS.Columns.Add("服務名稱", GetType(String))
        dtS.Columns.Add("服務單價", GetType(Double))
        dtS.Columns.Add("服務數量", GetType(Double))

        ' Only the schema is built here, and no rows are added. Adding a column name that already
        ' exists makes DataColumnCollection.Add throw, so this setup must run once per form
        ' instance.
        mydt2.Columns.Add("G1D", GetType(String))
        mydt2.Columns.Add("C01", GetType(String))
        mydt2.Columns.Add("C01Name", GetType(String))
        mydt2.Columns.Add("C02", GetType(Double))
        mydt2.Columns.Add("C03", GetType(Double))
        mydt2.Columns.Add("C07", GetType(Double))
        mydt2.Columns.Add("C09", GetType(String))
        mydt2.Columns.Add("C10", GetType(String))
        mydt2.Columns.Add("G1Flag", GetType(String))
        mydt2.Columns.Add("C15", GetType(String))
        mydt2.Columns.Add("C15Name", GetType(String))
        mydt2.Columns.Add("C17", GetType(String))
        mydt2.Columns.Add("C04", GetType(String))
        mydt2.Columns.Add("C04Name", GetType(String))
        mydt2.Columns.Add("C18", GetType(String))
        mydt2.Columns.Add("C19", GetType(String))
        mydt2.Columns.Add("C20", GetType(String))
        mydt2.Columns.Add("C21", GetType(Double))
        mydt2.Columns.Add("C22", GetType(Double))
        mydt2.Columns.Add("C23", GetType(Double))
        mydt2.Columns.Add("A03", GetType(Double))
        mydt2.Columns.Add("DefAmt", GetType(Double))

        mydt3.Columns.Add("G2D", GetType(String))
        mydt3.Columns.Add("G2Image", GetType(String))
        mydt3.Columns.Add("C01", GetType(String))
        mydt3.Columns.Add("C01Name", GetType(String))
        mydt3.Columns.Add("C02", GetType(Double))
        mydt3.Columns.Add("C03", GetType(Double))
        mydt3.Columns.Add("C04", GetType(Double))
        mydt3.Columns.Add("C06", GetType(Double))
        mydt3.Columns.Add("GS1", GetType(Double))
        mydt3.Columns.Add("GS2", GetType(Double))
        mydt3.Columns.Add("C07", GetType(String))
        mydt3.Columns.Add("C08", GetType(String))
        mydt3.Columns.Add("C10", GetType(String))
        mydt3.Columns.Add("C05", GetType(String))
        mydt3.Columns.Add("C05Name", GetType(String))
        mydt3.Columns.Add("kindid", GetType(String))
        mydt3.Columns.Add("staffp", GetType(Double))
        mydt3.Columns.Add("C11", GetType(String))
        mydt3.Columns.Add("C12", GetType(String))
        mydt3.Columns.Add("C13", GetType(String))
        mydt3.Columns.Add("C14", GetType(Double))
        mydt3.Columns.Add("C15", GetType(Double))
        mydt3.Columns.Add("C16", GetType(Double))
        mydt3.Columns.Add("A03", GetType(Double))
        mydt3.Columns.Add("G2Flag", GetType(String))
        mydt3.Columns.Add("C17", GetType(String))
        mydt3.Columns.Add("C17List", GetType(String))
        mydt3.Columns.Add("inv", GetType(Double))
        mydt3.Columns.Add("ord", GetType(Double))
        mydt3.Columns.Add("pur", GetType(Double))
        mydt3.Columns.Add("DefAmt", GetType(Double))
        mydt3.Columns.Add("C19", GetType(String))
        mydt3.Columns.Add("C20", GetType(String))
        mydt3.Columns.Add("C21", GetType(String))
        mydt3.Columns.Add("C22", GetType(String))
        mydt3.Columns.Add("C23", GetType(String))
        mydt3.Columns.Add("C24", GetType(Double))
        mydt3.Columns.Add("C25", GetType(Double))
        mydt3.Columns.Add("free", GetType(String))

        mydt4.Columns.Add("C01", GetType(String))
        mydt4.Columns.Add("C02", GetType(Double))
        mydt4.Columns.Add("C03", GetType(Double))
        mydt4.Columns.Add("C04", GetType(Double))
        mydt4.Columns.Add("C05", GetType(String))
        mydt4.Columns.Add("C06", GetType(String))
        mydt4.Columns.Add("C13", GetType(String))
        mydt4.Columns.Add("C18", GetType(String))

        ' The add button is hidden at load, and btnIn is made visible at the end of this handler.
        btnAdd.Visible = False

        '-----------------------------------------
        Dim vC As String()
        Dim vC2 As String()

        fun.Fun_App9.fun_出貨順序公版(ComboC52, False)

        ' ReDim without Preserve clears the arrays and gives two slots, indexes 0 and 1.
        ReDim vC(1)
        ReDim vC2(1)

        vC(0) = "1" : vC2(0) = fw("待出貨")

        ' ComboC45 takes status values "1" and "3", with display texts produced by fw.
        vC(1) = "3" : vC2(1) = fw("已出貨")

        ComboListsNotDB(ComboC45, vC, vC2)


        '多張報價單時-合併成一一張時才有的選項   發貨倉 需一樣
        vC(0) = "B" : vC2(0) = fw("合併成一報價單")

        ' The same two slots are overwritten for ComboC122, so B means merge into one quotation
        ' and A means keep them as separate quotations.
        vC(1) = "A" : vC2(1) = fw("視為不同報價單")

        ComboListsNotDB(ComboC122, vC, vC2)


        ' PuC122 chooses which of the two merge options starts selected.
        ComboC122.SelectedValue = PuC122
        ComboC122.BackColor = UnLockColor

        ' The values are A01 from TBA004, and each display text is A01 joined with C01. The value
        ' "A" is then preselected below.
        ComboLists(ComboA02, "Select A01 as cNo,A01+C01 as cText from TBA004", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

        ComboLists(ComboC63, fun_ComboWarehouseTSQL("B"), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

        ComboA02.SelectedValue = "A"
        ' The warehouse combo starts at PuWarehouse.
        ComboC63.SelectedValue = PuWarehouse
        ComboC63.BackColor = UnLockColor

        ' When PuC109 is "B", the warehouse selector and its label are hidden.
        If PuC109 = "B" Then
            ComboC63.Visible = False
            LabC63.Visible = False
        End If


        ' In every other case the selector stays visible, and PuWarehouseNoLock decides whether it
        ' can be edited.
        If PuC109 <> "B" Then

            ComboC63.Enabled = PuWarehouseNoLock

        End If
        ' funEmpSql receives ComboC63, so the employee list is built only after the warehouse
        ' combo has its value and visibility.
        ComboLists(ComboC05, funEmpSql("A", ComboC63, True, "", 0), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

        ' The arrays are resized to ten slots, indexes 0 to 9.
        ReDim vC(9)
        ReDim vC2(9)

        Dim zi As Integer

        ' zi + 1 is stored into String arrays, so both the values and the texts run from "1" to
        ' "10".
        For zi = 0 To 9
            vC(zi) = zi + 1
            vC2(zi) = zi + 1
        Next

        ComboListsNotDB(ComboC732, vC, vC2)

        ' Twenty-seven slots: index 0 holds the blank "不輸入" entry and indexes 1 to 26 hold
        ' letters.
        ReDim vC(26)
        ReDim vC2(26)

        vC(0) = ""
        vC2(0) = "不輸入"

        ' Chr(64 + zi) maps zi = 1 to "A" and zi = 26 to "Z". The matching display text is, for
        ' example, " A 欄".
        For zi = 1 To 26
            vC(zi) = Chr(64 + zi)
            vC2(zi) = " " & Chr(64 + zi) & " 欄"
        Next
        ' All 26 column combos get the same option list, so each can be left blank or set to any
        ' letter from A to Z.
        ComboListsNotDB(Combo1, vC, vC2)
        ComboListsNotDB(Combo2, vC, vC2)
        ComboListsNotDB(Combo3, vC, vC2)
        ComboListsNotDB(Combo4, vC, vC2)
        ComboListsNotDB(Combo5, vC, vC2)
        ComboListsNotDB(Combo6, vC, vC2)
        ComboListsNotDB(Combo7, vC, vC2)
        ComboListsNotDB(Combo8, vC, vC2)
        ComboListsNotDB(Combo9, vC, vC2)
        ComboListsNotDB(Combo10, vC, vC2)
        ComboListsNotDB(Combo11, vC, vC2)
        ComboListsNotDB(Combo12, vC, vC2)
        ComboListsNotDB(Combo13, vC, vC2)
        ComboListsNotDB(Combo14, vC, vC2)
        ComboListsNotDB(Combo15, vC, vC2)
        ComboListsNotDB(Combo16, vC, vC2)
        ComboListsNotDB(Combo17, vC, vC2)
        ComboListsNotDB(Combo18, vC, vC2)
        ComboListsNotDB(Combo19, vC, vC2)
        ComboListsNotDB(Combo20, vC, vC2)
        ComboListsNotDB(Combo21, vC, vC2)
        ComboListsNotDB(Combo22, vC, vC2)
        ComboListsNotDB(Combo23, vC, vC2)
        ComboListsNotDB(Combo24, vC, vC2)
        ComboListsNotDB(Combo25, vC, vC2)
        ComboListsNotDB(Combo26, vC, vC2)

        ' UnLockColor is applied to ComboC732 and to each of the 26 column combos.
        ComboC732.BackColor = UnLockColor

        Combo1.BackColor = UnLockColor
        Combo2.BackColor = UnLockColor
        Combo3.BackColor = UnLockColor
        Combo4.BackColor = UnLockColor
        Combo5.BackColor = UnLockColor
        Combo6.BackColor = UnLockColor
        Combo7.BackColor = UnLockColor
        Combo8.BackColor = UnLockColor
        Combo9.BackColor = UnLockColor
        Combo10.BackColor = UnLockColor
        Combo11.BackColor = UnLockColor
        Combo12.BackColor = UnLockColor
        Combo13.BackColor = UnLockColor
        Combo14.BackColor = UnLockColor
        Combo15.BackColor = UnLockColor
        Combo16.BackColor = UnLockColor
        Combo17.BackColor = UnLockColor
        Combo18.BackColor = UnLockColor
        Combo19.BackColor = UnLockColor
        Combo20.BackColor = UnLockColor
        Combo21.BackColor = UnLockColor
        Combo22.BackColor = UnLockColor
        Combo23.BackColor = UnLockColor
        Combo24.BackColor = UnLockColor
        Combo25.BackColor = UnLockColor
        Combo26.BackColor = UnLockColor


        ' subShowdata runs only once every table has its columns and every combo has its list and
        ' default value.
        subShowdata()

        ' BringToFront keeps btnIn above any controls that overlap it.
        btnIn.BringToFront()
        btnIn.Visible = True


        ' The font name "微軟正黑體" is passed to ms_ttf for the whole form after the data has been
        ' shown.
        ms_ttf(Me, "微軟正黑體")

        ' When PuC110 is "A", the service grid is hidden and its height is given to the product
        ' grid. For example, gvP at 200 and gvS at 150 leave gvP at 350.
        If PuC110 = "A" Then
            gvS.Visible = False
            gvP.Height += gvS.Height '加到商品結果
        End If

    End Sub

End Class
