' Prepares the quotation entry form when it loads and releases it when it closes. The load handler
' adds the column schemas of the form-level tables dtO, dtP, dtS, mydt2, mydt3 and mydt4. It then
' fills the drop-downs, some from fixed code/text arrays and some from SQL, and applies the Pu*
' setting flags to visibility, enablement and preselected values. Only after the schemas and lists
' are in place does it call subShowdata, then reveal btnIn and adjust the grids. The close handler
' disposes the form.
Partial Public Class frmQuotationEnInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Disposing on FormClosed releases the form and its controls as soon as the window closes, so
    ''' a fresh instance is needed to show it again.
    ''' </summary>
    Private Sub prnSaleItemList_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub prnSaleItemList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When titletype is True, the form Name is prefixed in brackets to the caption. For
        ' example, Text "Quote" becomes "[frmQuotationEnInput]Quote". Otherwise the caption is
        ' unchanged.
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = AppFromIcon()
        Call SetFontSize(Me)

        ' The dtO columns are text except the deposit, freight, discount and exchange-rate fields.
        ' Those are Double so they can be used in arithmetic without conversion.
        dtO.Columns.Add("DL", GetType(String))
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
        dtO.Columns.Add("幣別", GetType(String))
        dtO.Columns.Add("匯率", GetType(Double))
        dtO.Columns.Add("報價有效天數", GetType(String))

        ' The product-line (dtP) and service-line (dtS) tables use the same 編號 column name as dtO
        ' and add a 序號 sequence. Quantity and unit price are Double in both tables.
        dtP.Columns.Add("DLp", GetType(String))
        dtP.Columns.Add("編號", GetType(String))
        dtP.Columns.Add("序號", GetType(String))
        dtP.Columns.Add("商品代碼", GetType(String))
        dtP.Columns.Add("商品名稱", GetType(String))
        dtP.Columns.Add("商品數量", GetType(Double))
        dtP.Columns.Add("商品單價", GetType(Double))

        dtS.Columns.Add("DLs", GetType(String))
        dtS.Columns.Add("編號", GetType(String))
        dtS.Columns.Add("序號", GetType(String))
        dtS.Columns.Add("服務代碼", GetType(String))
        dtS.Columns.Add("服務名稱", GetType(String))
        dtS.Columns.Add("服務單價", GetType(Double))
        dtS.Columns.Add("服務數量", GetType(Double))

        ' Columns named with codes are kept as they stand. Their Double or String type is the only
        ' thing the schema fixes about them.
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

        ' A03 and DefAmt are added to both mydt2 and mydt3 with the same Double type.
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


        ' The inv, ord, pur and DefAmt quantities are Double. The flag, list and free columns stay
        ' as strings.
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

        ' btnAdd is hidden during setup, and btnIn is shown only after subShowdata has run.
        btnAdd.Visible = False
        Call fun_出貨順序公版(ComboC52, False)

        ' Dim cA02(1) makes two-slot arrays (indices 0 and 1). cA02 holds the stored codes and
        ' rA02 the text returned by fw. The same two arrays are refilled below for ComboC122, so
        ' each combo gets exactly two entries.
        Dim cA02(1), rA02(1) As String
        cA02(0) = "1"
        rA02(0) = fw("待出貨")
        cA02(1) = "3"
        rA02(1) = fw("已出貨")
        ComboListsNotDB(ComboC45, cA02, rA02)

        cA02(0) = "B"
        rA02(0) = fw("合併成一訂單")
        cA02(1) = "A"
        rA02(1) = fw("視為不同訂單")
        ComboListsNotDB(ComboC122, cA02, rA02)
        ' PuC122 is preselected. It only lands on an item if it equals one of the two codes, "B"
        ' or "A".
        ComboC122.SelectedValue = PuC122
        ComboC122.BackColor = UnLockColor


        '品號+品名
        ComboLists(ComboA02, "Select A01 as cNo,A01+C01 as cText from TBA004", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        '分倉資料
        ComboLists(ComboC63, fun_ComboWarehouseTSQL("B"), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

        ' "A" is selected only if some TBA004 row has A01 equal to "A".
        ComboA02.SelectedValue = "A"
        ' The warehouse combo gets its value here, before the salesperson list is built, because
        ' funEmpSql is handed ComboC63 when that list's query is made.
        ComboC63.SelectedValue = PuWarehouse
        ComboC63.BackColor = UnLockColor

        ' With PuC109 "B", the warehouse combo and its label are hidden. Otherwise the combo stays
        ' visible, and PuWarehouseNoLock decides whether it can be changed.
        If PuC109 = "B" Then
            ComboC63.Visible = False
            LabC63.Visible = False
        Else
            ComboC63.Enabled = PuWarehouseNoLock
        End If

        '業務員資料
        ComboLists(ComboC05, funEmpSql("A", ComboC63, True, "", 0), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

        '編號組
        Dim a_value(9), a_text(9) As String
        ' The loop stores the integers 1 to 10 as strings in both arrays, so ComboC732 values and
        ' texts are "1" through "10".
        For i As Integer = 0 To 9
            a_value(i) = (i + 1)
            a_text(i) = (i + 1)
        Next
        ComboListsNotDB(ComboC732, a_value, a_text)

        '下拉代入欄位
        Dim bVal(ItemColINV), bText(ItemColINV) As String
        ' Index 0 is an empty value with the text "不輸入". Index i becomes the letter Chr(64 + i),
        ' so 1 gives "A" and 3 gives "C" with text " C 欄". The arrays hold ItemColINV + 1 entries.
        For i As Integer = 0 To ItemColINV
            If i = 0 Then
                bVal(0) = ""
                bText(0) = "不輸入"
            Else
                bVal(i) = Chr(64 + i)
                bText(i) = " " & Chr(64 + i) & " 欄"
            End If
        Next
        ' All 26 column combos receive the same two arrays, so every one offers the identical
        ' choice list.
        ComboListsNotDB(Combo1, bVal, bText)
        ComboListsNotDB(Combo2, bVal, bText)
        ComboListsNotDB(Combo3, bVal, bText)
        ComboListsNotDB(Combo4, bVal, bText)
        ComboListsNotDB(Combo5, bVal, bText)
        ComboListsNotDB(Combo6, bVal, bText)
        ComboListsNotDB(Combo7, bVal, bText)
        ComboListsNotDB(Combo8, bVal, bText)
        ComboListsNotDB(Combo9, bVal, bText)
        ComboListsNotDB(Combo10, bVal, bText)
        ComboListsNotDB(Combo11, bVal, bText)
        ComboListsNotDB(Combo12, bVal, bText)
        ComboListsNotDB(Combo13, bVal, bText)
        ComboListsNotDB(Combo14, bVal, bText)
        ComboListsNotDB(Combo15, bVal, bText)
        ComboListsNotDB(Combo16, bVal, bText)
        ComboListsNotDB(Combo17, bVal, bText)
        ComboListsNotDB(Combo18, bVal, bText)
        ComboListsNotDB(Combo19, bVal, bText)
        ComboListsNotDB(Combo20, bVal, bText)
        ComboListsNotDB(Combo21, bVal, bText)
        ComboListsNotDB(Combo22, bVal, bText)
        ComboListsNotDB(Combo23, bVal, bText)
        ComboListsNotDB(Combo24, bVal, bText)
        ComboListsNotDB(Combo25, bVal, bText)
        ComboListsNotDB(Combo26, bVal, bText)

        ' These combos are colored with UnLockColor, the same background used for the other
        ' editable combos above.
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


        ' subShowdata runs only after every table schema and combo list above exists. btnIn is
        ' then brought in front of overlapping controls and made visible.
        Call subShowdata()
        btnIn.BringToFront()
        btnIn.Visible = True


        ' ms_ttf is called with the form and a font name after all controls are configured, so it
        ' reaches the full control set.
        ms_ttf(Me, "微軟正黑體")


        '2019.10.29 2369
        '隱藏服務項目
        If PuC110 = "A" Then
            ' When PuC110 is "A", the service grid is hidden. Its height is added to the product
            ' grid so gvP fills the freed space.
            gvS.Visible = False
            gvP.Height += gvS.Height
        End If
    End Sub

End Class
