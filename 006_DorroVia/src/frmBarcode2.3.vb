' Builds the barcode-label print dialog. On load, it fills every option list from fixed
' value/caption pairs, the installed printers and the current printer's paper sizes, and a
' product-category query. It then restores saved choices from the ini file and from the PuC*
' parameter fields, and loads the item grid from whichever source box or item table has data.
' Finally, it runs several change handlers directly so that dependent controls match the restored
' values. The exit button saves the layout through setBarcode only when at least one of the
' printer, price-position or size lists has a selection.
Imports System.Drawing.Printing
Partial Public Class frmBarcode2
    Inherits System.Windows.Forms.Form

    Private Sub frmBarcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Printers() As String, Printers2() As String
        Dim g_str_Barcode() As String
        Dim imcount As Integer = 0
        Me.Icon = MBastIn.AppFromIcon
        ' When Fun_Days.titletype is true, the caption gets the form name in square brackets in
        ' front of it, for example "[frmBarcode2]" plus the original text.
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & Me.Text
        Fun_frmAuto.SetFontSize(Me)
        my_leimagesize = False
        ' Both sides are lowered, so the match ignores case. Only these three user names turn on
        ' the image-size options, which are shown or hidden near the end of this method.
        Select Case PubMSCompUser.ToLower
            Case "samplecoa".ToLower, "samplecob".ToLower, "samplecoc".ToLower
                my_leimagesize = True  '幾何 相對 先將參數顯示出來，

            Case Else
                my_leimagesize = False
        End Select
        ' setComboBox must run before ComboBox1_SelectionChangeCommitted is called near the end of
        ' this method, because that handler needs the list to be filled.
        Call setComboBox()
        Panel2.Visible = False
        Dim da As DataColumn = New DataColumn()
        Dim pName As String = PrintDocument1.PrinterSettings.PrinterName
        ' Arrays are sized to the printer count, so index imcount runs from 0 to Count-1 in the
        ' loop. The value array and the caption array hold the same printer names.
        Printers = New String(PrinterSettings.InstalledPrinters.Count - 1) {}
        Printers2 = New String(PrinterSettings.InstalledPrinters.Count - 1) {}
        For Each Pr As String In PrinterSettings.InstalledPrinters
            Printers(imcount) = Pr
            Printers2(imcount) = Pr
            imcount = imcount + 1
        Next
        ComboListsNotDB(ComboPrn, Printers, Printers2)
        ' The printer is assigned before PaperSizes is read below, so the paper list comes from
        ' the printer that the combo selects at this point.
        PrintDocument1.PrinterSettings.PrinterName = ComboPrn.SelectedValue
        Dim Paper_pName() As String, Paper_pName2() As String
        Dim PaperSize As System.Drawing.Printing.PaperSize
        ' ReDim to Count gives Count+1 slots, because slot 0 is reserved for a blank value
        ' captioned as the default paper. That is why imcount restarts at 1. For example, 4 paper
        ' sizes fill slots 1 to 4.
        ReDim Paper_pName(PrintDocument1.PrinterSettings.PaperSizes.Count)
        ReDim Paper_pName2(PrintDocument1.PrinterSettings.PaperSizes.Count)
        Paper_pName(0) = ""
        Paper_pName2(0) = fw("預帶紙張")
        imcount = 1
        For Each PaperSize In PrintDocument1.PrinterSettings.PaperSizes
            Paper_pName(imcount) = PaperSize.PaperName
            Paper_pName2(imcount) = PaperSize.PaperName
            imcount = imcount + 1
        Next

        ComboListsNotDB(ComboC281, Paper_pName, Paper_pName2)
        Dim my_ComPrn As String = ""
        ' The saved printer is applied only when ini_rw reports success. An empty saved name falls
        ' back to PuC23, and if both are blank the selection from above is kept.
        If Fun_Days.ini_rw("PRINTSET", "barcode", my_ComPrn, False, True) Then
            If my_ComPrn <> "" Then
                ComboPrn.SelectedValue = my_ComPrn
            Else
                If PuC23 <> "" Then
                    ComboPrn.SelectedValue = PuC23
                End If
            End If
        End If

        Dim IsOK As Boolean = False
        Fun_Days.ini_rw("frmBarcode2", "CheckBoxDiscount", IsOK, False, True)
        CheckBoxDiscount.Checked = IsOK
        Dim myDC2 As String = ""
        Fun_Days.ini_rw("frmBarcode2", "TextBoxDC", myDC2, False, True)
        ' A blank saved discount text leaves the designer's default in TextBoxDC.
        If myDC2.Trim <> "" Then
            TextBoxDC.Text = myDC2
        End If

        '列印比例
        ReDim g_str_Barcode(13)
        ' ReDim without Preserve discards the printer captions, so Printers2 can be reused as the
        ' caption array for each list below.
        ReDim Printers2(13)
        g_str_Barcode(0) = "6"
        Printers2(0) = "6"
        g_str_Barcode(1) = "7"
        Printers2(1) = "7"
        g_str_Barcode(2) = "8"
        Printers2(2) = "8"
        g_str_Barcode(3) = "9"
        Printers2(3) = "9"
        ' The value and the caption differ here: the stored size 9.75 is shown as "10", and 11.25
        ' is shown as "11". Every other entry is the same in both arrays.
        g_str_Barcode(4) = "9.75"
        Printers2(4) = "10"
        g_str_Barcode(5) = "11.25"
        Printers2(5) = "11"
        g_str_Barcode(6) = "12"
        Printers2(6) = "12"
        g_str_Barcode(7) = "14"
        Printers2(7) = "14"
        g_str_Barcode(8) = "16"
        Printers2(8) = "16"
        g_str_Barcode(9) = "18"
        Printers2(9) = "18"
        g_str_Barcode(10) = "20"
        Printers2(10) = "20"
        g_str_Barcode(11) = "22"
        Printers2(11) = "22"
        g_str_Barcode(12) = "24"
        Printers2(12) = "24"
        g_str_Barcode(13) = "26"
        Printers2(13) = "26"
        ComboListsNotDB(ComboSize, g_str_Barcode, Printers2)
        ' ComboSize and ComboSize2 share one list, but each is restored from its own parameter
        ' further down.
        ComboListsNotDB(ComboSize2, g_str_Barcode, Printers2)
        ReDim g_str_Barcode(4)
        ReDim Printers2(4)
        g_str_Barcode(0) = "U"
        Printers2(0) = "上方有字"
        g_str_Barcode(1) = "D"
        Printers2(1) = "下方有字"
        g_str_Barcode(2) = "B"
        Printers2(2) = "上下有字"
        g_str_Barcode(3) = "L"
        Printers2(3) = "左方有字"
        g_str_Barcode(4) = "R"
        Printers2(4) = "右方有字"
        ComboListsNotDB(ComboBoxup, g_str_Barcode, Printers2)
        ReDim g_str_Barcode(2)
        ReDim Printers2(2)
        g_str_Barcode(0) = "B"
        Printers2(0) = "上下相同"
        g_str_Barcode(1) = "C"
        Printers2(1) = "上商品下售價"
        g_str_Barcode(2) = "D"
        Printers2(2) = "上售價下商品"
        ComboListsNotDB(ComboC100, g_str_Barcode, Printers2)
        ReDim g_str_Barcode(2)
        ReDim Printers2(2)
        g_str_Barcode(0) = "B"
        Printers2(0) = "Code 39"
        g_str_Barcode(1) = "A"
        Printers2(1) = "Code 128"
        g_str_Barcode(2) = "Z"
        Printers2(2) = "pdf417"
        ComboListsNotDB(ComboBoxTYPE, g_str_Barcode, Printers2)

        ReDim g_str_Barcode(3)
        ReDim Printers2(3)
        g_str_Barcode(0) = "B"
        Printers2(0) = "商品名稱"
        g_str_Barcode(1) = "A"
        Printers2(1) = "商品代碼"
        g_str_Barcode(2) = "C"
        Printers2(2) = "左代碼右名稱"
        g_str_Barcode(3) = "D"
        Printers2(3) = "上代碼下名稱"
        ComboListsNotDB(ComboC205, g_str_Barcode, Printers2)

        ReDim g_str_Barcode(2)
        ReDim Printers2(2)
        g_str_Barcode(0) = "B"
        Printers2(0) = "印在下方"
        g_str_Barcode(1) = "A"
        Printers2(1) = "商品名稱旁"
        g_str_Barcode(2) = "C"
        Printers2(2) = "商品名稱下一行"
        ComboListsNotDB(ComboC252, g_str_Barcode, Printers2)

        '新增 F7 要不要列印 
        ReDim g_str_Barcode(1)
        ReDim Printers2(1)
        g_str_Barcode(0) = "B"
        Printers2(0) = "不列印"
        g_str_Barcode(1) = "A"
        Printers2(1) = "列印"
        ComboListsNotDB(ComboC326, g_str_Barcode, Printers2)

        ' The owning form decides the print/no-print choice for ComboC326. It overwrites PuC326
        ' before that parameter is applied to the combo below, so the saved value is ignored
        ' whenever an owner exists.
        If Not Me.Owner Is Nothing Then
            '由進貨單 -標記已付款 過來
            If Me.Owner.Name = "frmItemMarked" Then
                PuC326 = "A"
            Else
                PuC326 = "B"
            End If
        End If

        ReDim g_str_Barcode(1)
        ReDim Printers2(1)
        g_str_Barcode(0) = "A"
        Printers2(0) = "有條碼資料"
        ' An empty value stands for "all data". The default selection right after this is "A",
        ' which means only rows that have barcode data.
        g_str_Barcode(1) = ""
        Printers2(1) = "全部資料"
        ComboListsNotDB(ComboBBB, g_str_Barcode, Printers2)
        ComboBBB.SelectedValue = "A"

        ReDim g_str_Barcode(1)
        ReDim Printers2(1)
        g_str_Barcode(0) = "B"
        Printers2(0) = "全部斷行"
        g_str_Barcode(1) = "A"
        Printers2(1) = "只斷一行"
        ComboListsNotDB(ComboC253, g_str_Barcode, Printers2)
        ReDim g_str_Barcode(2)
        ReDim Printers2(2)
        g_str_Barcode(0) = "B"
        Printers2(0) = "字為圖"
        g_str_Barcode(1) = "A"
        Printers2(1) = "字分離"
        g_str_Barcode(2) = "C"
        Printers2(2) = "字不印"
        ComboListsNotDB(ComboC254, g_str_Barcode, Printers2)

        '超過幾字要斷行，標題後面的XX 可印空白
        ReDim g_str_Barcode(26)
        ReDim Printers2(26)
        ' Value "0" turns wrapping off. Every other value is the character count after which the
        ' text breaks, from 5 to 30.
        g_str_Barcode(0) = "0"
        Printers2(0) = "不斷行"
        g_str_Barcode(1) = "5"
        Printers2(1) = "超過 5 字斷行"

        g_str_Barcode(2) = "6"
        Printers2(2) = "超過 6 字斷行"
        g_str_Barcode(3) = "7"
        Printers2(3) = "超過 7 字斷行"
        g_str_Barcode(4) = "8"
        Printers2(4) = "超過 8 字斷行"

        g_str_Barcode(5) = "9"
        Printers2(5) = "超過 9 字斷行"

        g_str_Barcode(6) = "10"
        Printers2(6) = "超過 10 字斷行"

        g_str_Barcode(7) = "11"
        Printers2(7) = "超過 11 字斷行"

        g_str_Barcode(8) = "12"
        Printers2(8) = "超過 12 字斷行"
        g_str_Barcode(9) = "13"
        Printers2(9) = "超過 13 字斷行"

        g_str_Barcode(10) = "14"
        Printers2(10) = "超過 14 字斷行"

        g_str_Barcode(11) = "15"
        Printers2(11) = "超過 15 字斷行"

        g_str_Barcode(12) = "16"
        Printers2(12) = "超過 16 字斷行"

        g_str_Barcode(13) = "17"
        Printers2(13) = "超過 17 字斷行"

        g_str_Barcode(14) = "18"
        Printers2(14) = "超過 18 字斷行"

        g_str_Barcode(15) = "19"
        Printers2(15) = "超過 19 字斷行"

        g_str_Barcode(16) = "20"
        Printers2(16) = "超過 20 字斷行"

        g_str_Barcode(17) = "21"
        Printers2(17) = "超過 21 字斷行"

        g_str_Barcode(18) = "22"
        Printers2(18) = "超過 22 字斷行"

        g_str_Barcode(19) = "23"
        Printers2(19) = "超過 23 字斷行"

        g_str_Barcode(20) = "24"
        Printers2(20) = "超過 24 字斷行"

        g_str_Barcode(21) = "25"
        Printers2(21) = "超過 25 字斷行"

        g_str_Barcode(22) = "26"
        Printers2(22) = "超過 26 字斷行"

        g_str_Barcode(23) = "27"
        Printers2(23) = "超過 27 字斷行"

        g_str_Barcode(24) = "28"
        Printers2(24) = "超過 28 字斷行"

        g_str_Barcode(25) = "29"
        Printers2(25) = "超過 29 字斷行"

        g_str_Barcode(26) = "30"
        Printers2(26) = "超過 30 字斷行"


        ComboListsNotDB(ComboC178, g_str_Barcode, Printers2)

        ReDim g_str_Barcode(0)
        ReDim Printers2(0)

        g_str_Barcode(0) = ""
        Printers2(0) = "商品檔(售價)"
        ' A single blank-valued entry captioned as the item file's selling price is passed in
        ' alongside the warehouse list, and it is selected right after this through SelectedValue
        ' "".
        Combo_Warehouse(ComboC43, fun_ComboWarehouseTSQL("B"), "", g_str_Barcode, Printers2, Nothing, True)
        Dim g As Graphics = Me.CreateGraphics()
        fun_comboAutoWith(g, ComboC43)
        ComboC43.SelectedValue = ""
        '參數
        '價格顯示方式
        If PuC54.Trim = "" Or PuC54.Trim = "A" Then
            ComboBoxup.SelectedIndex = 0
        Else
            ComboBoxup.SelectedValue = PuC54
        End If
        ' ComboC100 chooses what the top and bottom lines show, so it is visible only for "B",
        ' which prints text both above and below.
        If ComboBoxup.SelectedValue = "B" Then
            ComboC100.Visible = True
        Else
            ComboC100.Visible = False
        End If

        '條碼顯示方式
        If PuC67.Trim = "" Then
            ' Index 6 of the size list is "12", the default when PuC67 is blank.
            ComboSize.SelectedIndex = 6
        Else
            ComboSize.SelectedValue = PuC67
        End If
        ' A blank or zero PuC68 selects index 0, which is size "6".
        If PuC68.Trim = "" Or CDBL_X(PuC68) = 0 Then
            ComboSize2.SelectedIndex = 0
        Else
            ComboSize2.SelectedValue = PuC68
        End If
        If PuC205.Trim = "" Then
            ComboC205.SelectedIndex = 0
        Else
            ComboC205.SelectedValue = PuC205
        End If
        If PuC252.Trim = "" Then
            ComboC252.SelectedIndex = 0
        Else
            ComboC252.SelectedValue = PuC252
        End If
        If PuC326.Trim = "" Then
            ComboC326.SelectedIndex = 0
        Else
            ComboC326.SelectedValue = PuC326
        End If
        If PuC253.Trim = "" Then  '請選全部斷行
            ComboC253.SelectedIndex = 0
        Else
            ComboC253.SelectedValue = PuC253
        End If

        If PuC254.Trim = "" Then
            ComboC254.SelectedIndex = 0
        Else
            ComboC254.SelectedValue = PuC254
        End If

        If PuC281.Trim = "" Then
            ComboC281.SelectedValue = ""
        Else
            ComboC281.SelectedValue = PuC281
        End If
        ' The selection uses the integer value of PuC178, while the list values are strings from
        ' "0" to "30".
        ComboC178.SelectedValue = CInt(PuC178)

        If PuC100.Trim = "" Or PuC100.Trim = "B" Then   '請選上下相同
            ComboC100.SelectedIndex = 0
        Else
            ComboC100.SelectedValue = PuC100
        End If

        If PuC147.Trim = "" Then  '請選Code 39
            ComboBoxTYPE.SelectedIndex = 0
        Else
            ComboBoxTYPE.SelectedValue = PuC147
        End If
        ' A zero or non-numeric width falls back to 120. Otherwise it is rounded to 0 decimals, so
        ' for example 118.6 shows as 119. The height below follows the same rule with a default of
        ' 50.
        If CDBL_X(PuC96.Trim) = 0 Then
            TextBoxX.Text = "120"
        Else
            TextBoxX.Text = RoundS(PuC96, 0)
        End If
        If CDBL_X(PuC97.Trim) = 0 Then
            TextBoxY.Text = "50"
        Else
            TextBoxY.Text = RoundS(PuC97, 0)
        End If
        If CDBL_X(PuC98.Trim) = 0 Then
            TextBoxSP.Text = "0"
        Else
            TextBoxSP.Text = PuC98
        End If

        ' Only "B" or blank leave the box unchecked, and any other stored value checks it.
        ' Checkpro and Checkpri follow the same rule.
        If PuC148.Trim = "B" Or PuC148.Trim = "" Then
            CheckBoxPIC.Checked = False
        Else
            CheckBoxPIC.Checked = True
        End If

        If PuC149.Trim = "B" Or PuC149.Trim = "" Then
            Checkpro.Checked = False
        Else
            Checkpro.Checked = True
        End If
        If PuC150.Trim = "B" Or PuC150.Trim = "" Then
            Checkpri.Checked = False
        Else
            Checkpri.Checked = True
        End If

        If PuC82.Trim = "" Then
            TextBoxADD.Text = ""
        Else
            TextBoxADD.Text = PuC82
        End If
        ' The picture width and height default to 80 and 50 when zero or non-numeric. Unlike the
        ' barcode width, they are copied unrounded.
        If CDBL_X(PuC309.Trim) = 0 Then
            TextBoxPICX.Text = "80"
        Else
            TextBoxPICX.Text = PuC309
        End If
        If CDBL_X(PuC84.Trim) = 0 Then
            TextBoxPICY.Text = "50"
        Else
            TextBoxPICY.Text = PuC84
        End If
        If CDBL_X(PuC85.Trim) = 0 Then
            TextBoxPTS.Text = "0"
        Else
            TextBoxPTS.Text = PuC85
        End If
        ' tb1 needs columns named 代碼 and 名稱 before ListBox2 is bound, because those names are used
        ' as its ValueMember and DisplayMember.
        da = New DataColumn()
        da.DataType = Type.GetType("System.String")
        da.ColumnName = "代碼"
        tb1.Columns.Add(da)
        Dim da2 As DataColumn = New DataColumn()
        da2.DataType = Type.GetType("System.String")
        da2.ColumnName = "名稱"
        tb1.Columns.Add(da2)

        ListBox2.ValueMember = "代碼"
        ListBox2.DisplayMember = "名稱"
        ListBox2.DataSource = tb1

        DataGrid1.DataMember = "tbG"
        DataGrid1.DataSource = tbG

        ' The source boxes are checked in priority order and only the first non-blank one is
        ' loaded. The item table is used only when all four boxes are blank.
        If TextBoxIN.Text.Trim <> "" Then
            subin()
        ElseIf TextBoxBA.Text.Trim <> "" Then
            subba()
        ElseIf txtChange.Text.Trim <> "" Then
            subChange()
        ElseIf txtTRansfer.Text.Trim <> "" Then
            subTRansfer()
        ElseIf mydtItem.Rows.Count <> 0 Then
            Call subitem()
        End If

        ' The handlers are run directly, with the restored values already set, so that visibility
        ' and enabled states match what was loaded. Running them before the parameters are applied
        ' would leave the UI reflecting the designer defaults.
        Call ComboBox1_SelectionChangeCommitted(ComboBox1, System.EventArgs.Empty)
        Call CheckBoxPIC_CheckedChanged(CheckBoxPIC, System.EventArgs.Empty)
        Call ComboBoxTYPE_SelectionChangeCommitted(ComboBoxTYPE, System.EventArgs.Empty)
        Call ComboBoxup_SelectionChangeCommitted(ComboBoxup, System.EventArgs.Empty)
        Call check1()
        Call ImeSet(Me, "TextBox", ImeMode.OnHalf, "TextBoxIN,TextBoxBA,TextBox2", ImeMode.Disable)
        ComboBBB.BackColor = Fun_Days.UnLockColor

        txtKW.BackColor = Fun_Days.UnLockColor
        txtNum.BackColor = Fun_Days.UnLockColor
        TextBoxBA.BackColor = Fun_Days.UnLockColor
        TextBoxIN.BackColor = Fun_Days.UnLockColor
        ComboBox1.BackColor = Fun_Days.UnLockColor
        ComboBoxup.BackColor = Fun_Days.UnLockColor
        ComboC100.BackColor = Fun_Days.UnLockColor
        ComboPrn.BackColor = Fun_Days.UnLockColor
        ComboSize.BackColor = Fun_Days.UnLockColor
        ComboSize2.BackColor = Fun_Days.UnLockColor
        ComboC281.BackColor = Fun_Days.UnLockColor
        ComboC205.BackColor = Fun_Days.UnLockColor
        ComboC252.BackColor = Fun_Days.UnLockColor
        ComboC326.BackColor = Fun_Days.UnLockColor
        ComboC253.BackColor = Fun_Days.UnLockColor
        ComboC254.BackColor = Fun_Days.UnLockColor
        ComboC178.BackColor = Fun_Days.UnLockColor

        ListBox1.BackColor = Fun_Days.UnLockColor
        ListBox2.BackColor = Fun_Days.UnLockColor
        ComboBoxTYPE.BackColor = Fun_Days.UnLockColor
        TextBoxX.BackColor = Fun_Days.UnLockColor
        TextBoxY.BackColor = Fun_Days.UnLockColor
        TextBoxSP.BackColor = Fun_Days.UnLockColor
        TextBoxPICX.BackColor = Fun_Days.UnLockColor
        TextBoxPICY.BackColor = Fun_Days.UnLockColor
        TextBoxADD.BackColor = Fun_Days.UnLockColor
        TextBoxPTS.BackColor = Fun_Days.UnLockColor
        Label7.Visible = False
        Label8.Visible = False
        ' Both source boxes are hidden only after they were read above, so their contents still
        ' choose the loading path.
        TextBoxIN.Visible = False
        TextBoxBA.Visible = False

        TextBox1.BackColor = Fun_Days.UnLockColor
        TextBox2.BackColor = Fun_Days.UnLockColor
        TextBox3.BackColor = Fun_Days.UnLockColor
        TextBox4.BackColor = Fun_Days.UnLockColor

        Call fw_gridhand(DataGrid1)

        If Not Me.Owner Is Nothing Then '網頁按下外掛條碼
            If Me.Owner.Name = "frmItem" Then
                ' The owner's item code is wrapped in single quotes as a quoted literal before it
                ' is passed to AddBarcode.
                AddBarcode("'" & CType(Me.Owner, frmItem).TxtA01.Text.Trim & "'")
            ElseIf Me.Owner.Name = "frmBarcodeSet" Then
                ' The expansion flag is set before AddBarcode, so it is already in effect while
                ' the product's barcodes are added.
                my_展開多條碼 = True
                AddBarcode("'" & CType(Me.Owner, frmBarcodeSet).my產品代碼 & "'")
            ElseIf Me.Owner.Name = "frmItemMarked" Then
                AddBarcode("'" & CType(Me.Owner, frmItemMarked).TxtA01.Text.Trim & "'")
            Else
                ' For any other owner, if no product has a barcode set, a warning is shown and a
                ' help page under pubhttpMain is opened in its place.
                If Pub_use_barcode = False Then
                    Call MsgBox_fw(fw("※注意") & vbCrLf2 & fw("您尚未在【商品】內設定任何商品的條碼，無法印制條碼。") & _
                vbCrLf2 & fw("請參考接下來開啟的網頁，設定您的條碼。"), MsgBoxStyle.OkOnly, "")
                    Call GetWeb(pubhttpMain & "teach/9-07.htm", False)
                End If

            End If
        End If
        ' The discount checkbox and its two links are shown only while price printing (Checkpri)
        ' is checked.
        If Checkpri.Checked = False Then
            CheckBoxDiscount.Visible = False
            LinkLabelDiscount.Visible = False
            LinkLabelDC3.Visible = False
        Else
            CheckBoxDiscount.Visible = True
            LinkLabelDiscount.Visible = True
            LinkLabelDC3.Visible = True

        End If
        ' If either grid column is missing, the lookup throws and the remaining formatting is
        ' skipped silently.
        Try
            DataGrid1.Columns.Item("標價").DefaultCellStyle.Format = PubNumericGrid
            DataGrid1.Columns.Item("標價").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGrid1.Columns.Item("量").DefaultCellStyle.Format = PubNumericGrid
            DataGrid1.Columns.Item("量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Catch ex As Exception

        End Try

        ' Without the image-size option, txtimagesize is also cleared, so no leftover size value
        ' is carried along while it is hidden.
        If my_leimagesize Then
            LabC43.Visible = True
            ComboC43.Visible = True
        Else
            LabC43.Visible = False
            ComboC43.Visible = False
            Labimagesize.Visible = False
            txtimagesize.Visible = False
            txtimagesize.Text = ""

        End If
        chackEdit(True)

    End Sub

    Private Sub setComboBox()
        ' A new DataTable replaces any earlier tbc, so repeated calls do not add duplicate rows.
        ' The query sorts by C02 and then by code.
        tbc = New DataTable
        Dim sqlstr As String = "select a.a01 as 代碼, a.c01 as 名稱 from tba013 a  order by a.C02,a.A01"

        AdoConn1.objCmd.CommandText = sqlstr
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(tbc)
        ComboBox1.DataSource = tbc
        ComboBox1.ValueMember = "代碼"
        ComboBox1.DisplayMember = "名稱"
        ' The first row is selected, so the query must return at least one row. An empty table
        ' makes Rows(0) throw.
        ComboBox1.SelectedValue = tbc.Rows(0).Item(0)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' All three lists must have no selection for the form to close without saving. If any one
        ' of them is set, setBarcode runs first.
        If ComboPrn.SelectedValue = Nothing And ComboBoxup.SelectedValue = Nothing And ComboSize.SelectedValue = Nothing Then
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If
        Call setBarcode()
        ' Close is followed by Dispose, so the form cannot be shown again after either exit path.
        Me.Close()
        Me.Dispose()
    End Sub

End Class
