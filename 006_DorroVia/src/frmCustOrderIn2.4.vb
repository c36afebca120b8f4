' Sets up the order-to-shipment screen when it loads, titled as POS store pickup when my_呼叫來源 is
' "1". It applies Fun_Days settings to control visibility and enablement and fills the date fields
' around Cdays(). It builds the grid query in three StringBuilders: sbGrid1Hand holds the column
' list, sbGrid1Hand_addCol holds subquery columns and sbGrid1Hand_Table holds the joined FROM
' clause, so the three can be joined in that order. It then fills the combo boxes, applies
' overrides from an owning frmItemList or from myFlag, and restores saved choices through ini_rw.
' ComboC63_SelectionChangeCommitted, Button3_Click and ComboC45_SelectionChangeCommitted are
' called last, so they see the final filter values.
Partial Public Class frmCustOrderIn2
    Inherits System.Windows.Forms.Form

    Private Sub frmReturnSaleALL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        myle_auto_upgd列印數 = False

        ' vSQL1 and vSQL2 later hold a snapshot of the date range, and vSQL3 holds the TBA142
        ' count query.
        Dim vSQL1 As String = ""
        Dim vSQL2 As String = ""
        Dim vSQL3 As String = ""

        ' When PuC109 is "B" the four warehouse controls are hidden, but ComboC63 is still filled
        ' and given a value further down. For any other value, their enabled state follows
        ' PuWarehouseNoLock instead.
        If Fun_Days.PuC109 = "B" Then
            ComboC63.Visible = False
            LabC63.Visible = False
            ComboC63X.Visible = False
            Label63.Visible = False
        End If

        '出貨單倉控
        If Fun_Days.PuC109 <> "B" Then
            ComboC63.Enabled = Fun_Days.PuWarehouseNoLock
            ComboC63X.Enabled = Fun_Days.PuWarehouseNoLock
        End If

        '20230217
        If Fun_Days.PuC202 = "A" Then
            ' ckMail ends unchecked only for PuC202 "A"; any other value, including an empty one,
            ' checks it.
            ckMail.Checked = False
        Else
            ckMail.Checked = True
        End If

        ' The same helper name is used three ways in this method: here with ComboC52 and True,
        ' later with "a." to get the SQL expression for column C12, and with C12 and False.
        fun_出貨順序公版(ComboC52, True)

        Me.Icon = MBastIn.AppFromIcon()
        Fun_frmAuto.SetFontSize(Me)

        If my_呼叫來源 = "1" Then
            Me.Text = IIf(Fun_Days.titletype, "[" + Me.Name + "]", "") & fw("POS 店取")
        Else
            Me.Text = IIf(Fun_Days.titletype, "[" + Me.Name + "]", "") & fw("訂單 轉 出貨")
        End If

        ' The default order-date window runs from 15 days before Cdays() to 15 days after it, so
        ' it is 30 days wide. The shipment date starts at Cdays() itself.
        TxtC01L.Text = FormatDay(DateAdd(DateInterval.Day, -15, CType(Cdays(), Date)), "yyyy/MM/dd")
        TxtC01R.Text = FormatDay(DateAdd(DateInterval.Day, 15, CType(Cdays(), Date)), "yyyy/MM/dd")
        txtOutD.Text = FormatDay(DateAdd(DateInterval.Day, 0, CType(Cdays(), Date)), "yyyy/MM/dd")

        TxtC01L.BackColor = Fun_Days.SelectColor
        TxtC01R.BackColor = Fun_Days.SelectColor
        txtOutD.BackColor = Fun_Days.SelectColor
        TxtC01Q.BackColor = SelectColor
        TxtC69.BackColor = Fun_Days.SelectColor
        TxtC59.BackColor = Fun_Days.SelectColor
        TxtMaxQty.BackColor = UnLockColor
        txtKW.BackColor = UnLockColor
        ComboC45.BackColor = UnLockColor
        ComboBoxBin.BackColor = UnLockColor
        ComboPrn.BackColor = UnLockColor
        ComboPrn1.BackColor = UnLockColor
        ComboC63.BackColor = UnLockColor
        ComboC63X.BackColor = UnLockColor
        ComboBoxSN.BackColor = UnLockColor
        ComboBoxSNX.BackColor = UnLockColor
        ComboC52.BackColor = UnLockColor
        Combock5.BackColor = UnLockColor

        Dim screenBounds As Rectangle = Screen.PrimaryScreen.Bounds
        Dim singleMonitorHeight As Double = screenBounds.Height

        WindowState = FormWindowState.Maximized

        LinkLabsppAPI.Visible = False
        lkHelp.Visible = False
        ' The Shopee links appear only when pub_shopee_API_OK is set and TBA142 holds at least one
        ' row whose A01 equals "shopee_API". CDBL_X turns the scalar result into a number so it
        ' can be compared with 1.
        If Fun_Days.pub_shopee_API_OK Then

            vSQL3 = " Select count(*) from TBA142 "
            vSQL3 = vSQL3 + String.Format(" where A01={0}", Fun_Days.SqlInsert("shopee_API", False))

            If CDBL_X(Fun_Days.AdoConn1.GetData(AdoConn1, vSQL3, False)) >= 1 Then
                LinkLabsppAPI.Visible = True
                lkHelp.Visible = True
            End If
        End If

        ' All three builders are cleared first, so a repeated load does not append a second copy
        ' of the query text.
        sbGrid1Hand.Clear()
        sbGrid1Hand_addCol.Clear()
        sbGrid1Hand_Table.Clear()

        ' "0 as CK" gives every row an unticked selection column.
        sbGrid1Hand.AppendLine("Select 0 as CK,a.A01,a.C01+' '+a.C02 as C01,")
        sbGrid1Hand.AppendLine("a.C63 as 訂單倉庫,e.C01 as 訂單倉庫名稱,")

        ' The shipping warehouse is the TBA106 row that the order warehouse's C10 points to (join
        ' f on e.C10). When there is no such row, the code falls back to the order warehouse a.C63
        ' and its name.
        sbGrid1Hand.AppendLine(Ft_IIF_Isnull("f.A01", "a.C63") + " as 出貨倉庫,")
        sbGrid1Hand.AppendLine(Ft_IIF_Isnull("f.C01", "e.C01") + " as 出貨倉庫名稱,")

        ' C08 appends g.C43 in parentheses only when it is not blank. C09 uses a.C40 unless it is
        ' blank and then uses a.C50, the same rule as P2 below.
        sbGrid1Hand.AppendLine("a.C49 +" + Ft_IIF("rtrim(g.C43)=''", "''", "'('+g.C43+')'") + " as C08,")
        sbGrid1Hand.AppendLine(Ft_IIF("rtrim(a.C40)=''", "a.C50", "a.C40") + " as C09,")

        '客戶電話A,B,C
        sbGrid1Hand.AppendLine("a.C36 as C02A,a.C35 as C02B,a.C32 as C02C,")

        ' C04 is the outstanding amount. For example, C31=1000, C32=60 and C46=200 give C02=1060
        ' and C04=860.
        sbGrid1Hand.AppendLine("a.C31+a.C32 as C02,a.C46 as C03,(a.C31+a.C32-a.C46) as C04,")
        sbGrid1Hand.AppendLine("'出貨' as C05,'信用卡' as C06,")
        '目前門市
        sbGrid1Hand.AppendLine(Ft_IIF("a.C33=''", Ft_IIF_Isnull("rtrim(a.C70)", "''"), "(select top 1 x.C01 from TBB009 x where x.a01=a.C33)") + " as C07,")

        sbGrid1Hand.AppendLine("'併單' as C10,'拆單' as C11,")
        sbGrid1Hand.AppendLine(fun_出貨順序公版("a.") + " as C12,")
        ' C14 is "3.已出貨" only when C45 is '3' and "1.待出貨" otherwise; these match the "3" and "1"
        ' keys given to ComboC45 below.
        sbGrid1Hand.AppendLine(Ft_IIF("a.C45='3'", "'3.已出貨'", "'1.待出貨'") + " as C14,")

        sbGrid1Hand.AppendLine("a.a02 as A02,1 as intState,a.C63," + Ft_IIF_Isnull("b.C01", "''") + " as C46," + Ft_IIF_Isnull("a.C47", "''") + " as C46ID,a.C33,")
        '配送人員
        sbGrid1Hand.AppendLine(Ft_IIF_Isnull("c.C01", "''") + "+' '+" + Ft_IIF_Isnull("d.C01", "''") + " as SendName,")
        'sn 序號
        sbGrid1Hand.AppendLine("a.C60 as SNO,")
        ' On MSSQL, C13 is a.C03 with the trimmed a.C87 text removed through Replace. Other
        ' database types get a.C03 unchanged.
        If PubDBType = "MSSQL" Then
            sbGrid1Hand.AppendLine("Replace(a.C03,rtrim(a.C87),'') as C13,")
        Else
            sbGrid1Hand.AppendLine("a.C03 as C13,")
        End If
        sbGrid1Hand.AppendLine("a.C72 as C72,")
        '訂調
        sbGrid1Hand.AppendLine("a.C73 as C73,")
        '訂金
        sbGrid1Hand.AppendLine("a.C59 as C59,")
        '產品
        sbGrid1Hand.AppendLine("a.C62 as C62,")
        '已出貨
        sbGrid1Hand.AppendLine("a.C68 as C68,")
        '有,無管
        sbGrid1Hand.AppendLine("a.C70 as C70,")
        '剩餘
        sbGrid1Hand.AppendLine("a.C69 as C69,")

        Dim vSQL As String = ""
        ' C44X builds a label from the two counts. For example, C44=2 and C61=1 give "出貨2 物流1",
        ' and C44=0 with C61=3 gives "物流3". When both are zero the two empty strings join to ''.
        vSQL = Ft_IIF("a.C44=0", "''", fw("'出貨'") + "+" + Ft_Cstr(Ft_Cint("a.C44")) + "+' '")
        vSQL = vSQL + "+" + Ft_IIF("a.C61=0", "''", fw("'物流'") + "+" + Ft_Cstr(Ft_Cint("a.C61")))

        sbGrid1Hand.AppendLine(vSQL + " as C44X,")

        sbGrid1Hand.AppendLine("a.C44 as C44,")
        sbGrid1Hand.AppendLine("a.C61 as C61,")
        sbGrid1Hand.AppendLine(Ft_IIF("rtrim(a.C37)=''", "a.C49", "a.C37") + " as P1,")
        sbGrid1Hand.AppendLine(Ft_IIF("rtrim(a.C40)=''", "a.C50", "a.C40") + " as P2,")
        sbGrid1Hand.AppendLine("a.C38 as P3,a.C39 as P4,")
        sbGrid1Hand.AppendLine("a.C41 as C41,")
        sbGrid1Hand.AppendLine("a.C86 as C86,")
        sbGrid1Hand.AppendLine("a.C89 as C89,")
        ' CuId is the last column written without a leading comma. Every later column, including
        ' those in sbGrid1Hand_addCol, starts with a comma, so the joined list never ends in a
        ' stray comma before the FROM text.
        sbGrid1Hand.AppendLine("a.C04 as CuId")
        '預購
        sbGrid1Hand.AppendLine(",a.C87 as sysflag1")
        sbGrid1Hand.AppendLine(",g.C14 as A037_C14")
        sbGrid1Hand.AppendLine(",g.C15 as A037_C15")
        sbGrid1Hand.AppendLine(",g.C59 as A037_C59")


        '發票不區分, zip32='A' 
        sbGrid1Hand.AppendLine("," + Ft_IIF_Isnull("h.C01", "''") + " as A180_C01")

        ' These are correlated subqueries over TBB011L for the same order A01. MAX picks one value
        ' when an order has several lines, and returns NULL when it has none.
        sbGrid1Hand_addCol.AppendLine(",(select max(b9.C01) from TBB011L b9 where b9.A01=a.A01) as orderItem")
        sbGrid1Hand_addCol.AppendLine(",(select max(c8.C04) from (TBB011L b8 left join TBA011 c8 on b8.C01=c8.A01) where b8.A01=a.A01) as orderItemMode")

        '發票不區分, zip32='A' 
        sbGrid1Hand_Table.AppendLine(" from (((((((TBB009L a left join TBB009AC b on a.C47 = b.A01)")
        sbGrid1Hand_Table.AppendLine(" left join TBA103 c on a.C59=c.A01)")
        ' d matches on both C59 and C62, while c matches on C59 alone.
        sbGrid1Hand_Table.AppendLine(" left join TBA104 d on a.C59=d.A01 and a.C62=d.A02)")
        sbGrid1Hand_Table.AppendLine(" left join TBA106 e on a.C63=e.A01)")
        sbGrid1Hand_Table.AppendLine(" left join TBA106 f on e.C10=f.A01)")
        sbGrid1Hand_Table.AppendLine(" left join TBA037 g on a.C04=g.A01)")
        '發票不區分, zip32='A' 
        sbGrid1Hand_Table.AppendLine(" left join TBA180 h on a.C62=h.C02)")

        Dim vKey() As String
        Dim v2() As String

        ' ComboinvType offers keys "A" and "B". Whatever vType holds after ini_rw is trimmed and
        ' checked, and any other value, including an empty one, falls back to "A".
        ReDim vKey(1)
        ReDim v2(1)
        vKey(0) = "A" : v2(0) = "直接開立"
        vKey(1) = "B" : v2(1) = "整批開立發票"
        ComboListsNotDB(ComboinvType, vKey, v2)
        Dim vType = ""
        ini_rw("frmCustOrderIn2", "ComboinvType", vType, False, True)
        Select Case Trim(vType)
            Case "A"
                ComboinvType.SelectedValue = vType
            Case "B"
                ComboinvType.SelectedValue = vType
            Case Else
                ComboinvType.SelectedValue = "A"
        End Select

        ' The Comboinv options depend on PuC111. "F" or "E" give keys A, B, C and D, "H" gives A,
        ' B and D without C, and anything else gives only A. Both invoice combos are then hidden
        ' but keep their lists and values.
        If Fun_Days.PuC111 = "F" Or Fun_Days.PuC111 = "E" Then
            ReDim vKey(3)
            ReDim v2(3)
            vKey(0) = "A" : v2(0) = "列印"
            vKey(1) = "B" : v2(1) = "EMAIL(無EMAIL則列印)"
            vKey(2) = "C" : v2(2) = "會員載具"
            vKey(3) = "D" : v2(3) = "手機載具"
        ElseIf Fun_Days.PuC111 = "H" Then
            ReDim vKey(2)
            ReDim v2(2)
            vKey(0) = "A" : v2(0) = "列印"
            vKey(1) = "B" : v2(1) = "EMAIL(無EMAIL則列印)"
            vKey(2) = "D" : v2(2) = "手機載具"
        Else
            ReDim vKey(0)
            ReDim v2(0)
            vKey(0) = "A" : v2(0) = "列印"
        End If
        ComboListsNotDB(Comboinv, vKey, v2)

        ComboinvType.Visible = False
        Comboinv.Visible = False

        ReDim vKey(2)
        ReDim v2(2)
        ' An empty key means no filter. ComboC45 defaults to "1", so pending shipments are shown
        ' first.
        vKey(0) = "" : v2(0) = "不區分"
        vKey(1) = "1" : v2(1) = "待出貨"
        vKey(2) = "3" : v2(2) = "已出貨"
        ComboListsNotDB(ComboC45, vKey, v2)

        '待出貨 
        ComboC45.SelectedValue = "1"

        ReDim vKey(1)
        ReDim v2(1)
        vKey(0) = "0" : v2(0) = "全部資料"
        vKey(1) = "1" : v2(1) = "可併單資料"
        ComboListsNotDB(ComboBoxBin, vKey, v2)

        ReDim vKey(2)
        ReDim v2(2)
        ' One pair of arrays feeds both ComboPrn and ComboPrn1, so the two lists are identical.
        vKey(0) = "" : v2(0) = "不區分"
        vKey(1) = "0" : v2(1) = "未印過"
        vKey(2) = "1" : v2(2) = "已印過"
        ComboListsNotDB(ComboPrn, vKey, v2)
        ComboListsNotDB(ComboPrn1, vKey, v2)

        ReDim vKey(2)
        ReDim v2(2)
        vKey(0) = "" : v2(0) = "全部顯示"
        vKey(1) = "Y" : v2(1) = "僅顯示(有)物流單號"
        vKey(2) = "N" : v2(2) = "僅顯示(無)物流單號"
        ComboListsNotDB(Combock5, vKey, v2)
        Combock5.SelectedValue = ""

        Dim vAutoWith As Boolean = fun_comboAutoWith(CreateGraphics(), Combock5)

        '順序
        If Fun_Days.PuC108 = "A" Then

            ReDim vKey(5)
            ReDim v2(5)
            vKey(0) = "0" : v2(0) = "依出貨順序"
            vKey(1) = "1" : v2(1) = "依訂單日期"
            vKey(2) = "2" : v2(2) = "依出貨日期"
            vKey(3) = "3" : v2(3) = "依訂單總額"
            vKey(4) = "4" : v2(4) = "依訂金"
            vKey(5) = "5" : v2(5) = "依物流方式"
            ComboListsNotDB(ComboBoxSN, vKey, v2)

            ReDim vKey(7)
            ReDim v2(7)
            vKey(0) = "0" : v2(0) = "依出貨順序"
            vKey(1) = "1" : v2(1) = "依訂單日期"
            vKey(2) = "2" : v2(2) = "依出貨日期"
            vKey(3) = "3" : v2(3) = "依訂單總額"
            vKey(4) = "4" : v2(4) = "依訂金"
            vKey(5) = "5" : v2(5) = "依物流方式"
            vKey(6) = "6" : v2(6) = "依商品代碼"
            vKey(7) = "7" : v2(7) = "依商品分類"
            ComboListsNotDB(ComboBoxSNX, vKey, v2)
        Else
            ReDim vKey(4)
            ReDim v2(4)
            vKey(0) = "0" : v2(0) = "依出貨順序"
            vKey(1) = "1" : v2(1) = "依訂單日期"
            vKey(2) = "2" : v2(2) = "依出貨日期"
            vKey(3) = "3" : v2(3) = "依訂單總額"
            vKey(4) = "4" : v2(4) = "依訂金"
            ComboListsNotDB(ComboBoxSN, vKey, v2)
            ReDim vKey(6)
            ReDim v2(6)
            vKey(0) = "0" : v2(0) = "依出貨順序"
            vKey(1) = "1" : v2(1) = "依訂單日期"
            vKey(2) = "2" : v2(2) = "依出貨日期"
            vKey(3) = "3" : v2(3) = "依訂單總額"
            vKey(4) = "4" : v2(4) = "依訂金"
            vKey(5) = "6" : v2(5) = "依商品代碼"
            vKey(6) = "7" : v2(6) = "依商品分類"
            ComboListsNotDB(ComboBoxSNX, vKey, v2)
        End If

        ReDim vKey(0)
        ReDim v2(0)
        ' The empty key is the no-filter entry in both warehouse combos. The second call reuses
        ' the same arrays and changes only the label.
        vKey(0) = "" : v2(0) = pub_全據點 + "_"
        ComboLists(ComboC63, fun_ComboWarehouseTSQL(""), "", vKey, v2, Nothing, Nothing, Nothing, Nothing)

        vKey(0) = "" : v2(0) = fw("不區分")
        ComboLists(ComboC63X, fun_ComboWarehouseTSQL(""), "", vKey, v2, Nothing, Nothing, Nothing, Nothing)

        '帶入預設訂單倉庫
        ComboC63.SelectedValue = Fun_Days.PuWarehouse
        If Fun_Days.PuC109 <> "B" Then
            If ComboC63.Enabled = True Then
                ComboC63.SelectedValue = ""
            End If
        End If

        fun_出貨順序公版(C12, False)

        Dim vFDate As String
        Dim vEDate As String

        ' When opened from frmItemList, a blank Combomonth widens the range to run from
        ' "2000/01/01" to Cdays(). Otherwise month_between gets Cdays(), the month count and
        ' vFDate/vEDate, and whatever those two hold afterwards fills the range. The owner's
        ' DataGridView1 must have a CurrentRow, because its first cell becomes the warehouse.
        If Me.Owner IsNot Nothing AndAlso Me.Owner.Name = "frmItemList" Then
            If CType(Me.Owner, frmItemList).Combomonth.SelectedValue = "" Then
                TxtC01L.Text = "2000/01/01"
                TxtC01R.Text = Cdays()

            Else
                vEDate = Cdays()
                vFDate = FormatDay(DateAdd(DateInterval.Month, -CType(Me.Owner, frmItemList).Combomonth.SelectedValue, CType(Cdays(), Date)), "yyyy/MM/dd")
                month_between(Cdays(), CDBL_X(CType(Me.Owner, frmItemList).Combomonth.SelectedValue), vFDate, vEDate, True)

                TxtC01L.Text = vFDate
                TxtC01R.Text = vEDate

            End If

            '帶入預設訂單倉庫
            ComboC63.SelectedValue = CType(Me.Owner, frmItemList).DataGridView1.Rows(CType(Me.Owner, frmItemList).DataGridView1.CurrentRow.Index).Cells(0).Value.ToString.Trim
        End If



        If Fun_Days.PubItemImageShow Then
            DataGridView2.RowTemplate.Height = Fun_Days.PuImageHight
        End If

        rbCash.Checked = True
        PanelCA.Visible = False

        ' Cash is selected with PanelCA hidden, and rbsu5 is selected with PanelCA2 shown.
        rbsu5.Checked = True
        PanelCA2.Visible = True

        ' rbCash3 and rbsu3 are visible only when PuC22 is "A" and PuC140_BOOL is true.
        If Fun_Days.PuC22 = "A" Then
            rbCash3.Visible = Fun_Days.PuC140_BOOL
            rbsu3.Visible = Fun_Days.PuC140_BOOL
        Else
            rbCash3.Visible = False
            rbsu3.Visible = False
        End If

        '出貨 不含稅
        If Fun_Days.PuC169 = "A" Then
            ck169.Checked = True
        Else
            ck169.Checked = False
        End If

        lblB.Text = fw("再刷一次")

        ' Besides hiding the C170 controls, PuC167 "B" also writes "B" into the shared
        ' Fun_Days.PuC170. Otherwise ckC170 simply mirrors PuC170.
        If Fun_Days.PuC167 = "B" Then
            linkC170.Visible = False
            ckC170.Visible = False
            ckC170.Checked = False
            Fun_Days.PuC170 = "B"
            BtnSM.Visible = False

        Else
            linkC170.Visible = True
            ckC170.Visible = True
            ckC170.Checked = IIf(Fun_Days.PuC170 = "A", True, False)
            BtnSM.Visible = True
        End If

        ' These myFlag overrides run after the frmItemList ones, so they win. The comparison
        ' ignores case by upper-casing both sides.
        If myFlag.ToUpper = "frmItemList2".ToUpper Then

            ComboC63.SelectedValue = myWhID

            TxtC01L.Text = myBgDate
            TxtC01R.Text = myEdDate

        ElseIf myFlag.ToUpper = "frmDailySalePOSEZ".ToUpper Then

            ComboC63.SelectedValue = myWhID

            TxtC01L.Text = myBgDate
            TxtC01R.Text = myEdDate

            txtKW.Text = Trim(mytxtKW)

        End If

        ImeSet(Me, "TextBox", ImeMode.OnHalf, "", ImeMode.Disable)

        ckDate.Checked = myckDate
        ' leLoadOK becomes true before the default selections and handler calls that follow.
        leLoadOK = True

        lkSort.Tag = ""

        ' The date texts are kept here and put back only if both boxes are blank at the check
        ' below.
        vSQL1 = TxtC01L.Text.Trim
        vSQL2 = TxtC01R.Text.Trim

        ' Any combo with no selection gets its first item. For example, ComboBoxBin becomes "0"
        ' (all data) and ComboPrn becomes "" (no filter).
        If ComboC45.SelectedIndex < 0 Then
            ComboC45.SelectedIndex = 0
        End If

        If ComboBoxBin.SelectedIndex < 0 Then
            ComboBoxBin.SelectedIndex = 0
        End If

        If ComboPrn.SelectedIndex < 0 Then
            ComboPrn.SelectedIndex = 0
        End If

        If ComboPrn1.SelectedIndex < 0 Then
            ComboPrn1.SelectedIndex = 0
        End If

        If ComboBoxSN.SelectedIndex < 0 Then
            ComboBoxSN.SelectedIndex = 0
        End If
        If ComboBoxSNX.SelectedIndex < 0 Then
            ComboBoxSNX.SelectedIndex = 0
        End If

        ' An empty caption starts the sort as descending (" Desc", label Z~A). The tag may be
        ' replaced from the INI inside the Try block, where the label is set again from it.
        If lkSort.Text = "" Then
            lkSort.Tag = " Desc"
            lkSort.Text = fw("配貨Z~A")
        Else
            lkSort.Tag = ""
        End If

        If lkSortX.Text = "" Then
            lkSortX.Tag = " Desc"
            lkSortX.Text = fw("排序Z~A")
        Else
            lkSortX.Tag = ""
        End If

        If TxtC01L.Text = "" And TxtC01R.Text = "" Then
            TxtC01L.Text = vSQL1
            TxtC01R.Text = vSQL2
        End If

        ' PuC237 "B" shows ckinv and Button8 with ckinv unticked. Otherwise both are hidden and
        ' the two print panels are resized to 230 and 500.
        If Fun_Days.PuC237 = "B" Then
            Me.ckinv.Visible = True
            Me.ckinv.Checked = False
            Me.Button8.Visible = True
            Select Case Fun_Days.PuC111
                Case "A" '[A]列印
                Case "B" '[B]Email則列印
                Case "F" '[F]列印,存證端
                Case "E" '[E]EMail後列印,存證端
                Case Else
            End Select
        Else
            Me.ckinv.Visible = False
            Me.ckinv.Checked = False
            Me.Button8.Visible = False


            panPRN.Height = 230
            panPRN_O.Height = 500


        End If

        '20190321
        EZ_POWER(Me.myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
        If CInt(pub_del1) <= 0 Then
            order_del = True
        ElseIf pub_del1 Then
            order_del = True
        Else
            order_del = False
        End If

        ' CheckBox4 mirrors PuWarehouseInLock.
        If Fun_Days.PuWarehouseInLock = True Then
            CheckBox4.Checked = True
        Else
            CheckBox4.Checked = False
        End If

        ' The handler is called directly so that any state depending on the warehouse matches the
        ' final ComboC63 value.
        ComboC63_SelectionChangeCommitted(ComboC63, System.EventArgs.Empty)

        If Fun_Days.PuC24 = "B" Then
            CheckBox2.Visible = True
        Else
            CheckBox2.Visible = False
        End If

        If Fun_Days.PuC958 = "A" Then
            LinkLabKerryAPI.Visible = True
        Else
            LinkLabKerryAPI.Visible = False
        End If
        ' If any ini_rw call throws, the rest of this block is skipped and loading continues with
        ' the defaults already set above.
        Try

            ' 此 FORM LOAD 太多功能(抓 INI )拖慢 LOAD 時間 , 所以 加 TRY...CATCH 萬一有錯不會影響到 LOAD 時間
            '20200418
            ini_rw("frmCustOrderIn2", "ComboBoxSN", ComboBoxSN.SelectedValue, False, False)
            ini_rw("frmCustOrderIn2", "ComboBoxSNX", ComboBoxSNX.SelectedValue, False, False)

            ini_rw("frmCustOrderIn2", "lkSort", lkSort.Tag, False, False)
            ini_rw("frmCustOrderIn2", "lkSortX", lkSortX.Tag, False, False)

            ini_rw("frmCustOrderIn2", "LinkLabel7_T", fw(LinkLabel7.Text), False, False)
            ini_rw("frmCustOrderIn2", "LinkLabel7", LinkLabel7.Tag, False, False)
            ' A LinkLabel7 tag of "A" means select all; any other tag means select only rows that
            ' can ship. TxtMaxQty is then placed 5 pixels to the right of the link's new width.
            If LinkLabel7.Tag = "A" Then
                LinkLabel7.Text = fw("全部選取") + mymsg_一次筆數
            Else
                LinkLabel7.Text = fw("可出貨選取") + mymsg_一次筆數
            End If
            TxtMaxQty.Left = LinkLabel7.Left + LinkLabel7.Width + 5

            ini_rw("frmCustOrderIn2", "TxtMaxQty", TxtMaxQty.Text, False, False)

            ' A zero or negative saved limit is replaced by 99999.
            If CDBL_X(TxtMaxQty.Text) <= 0 Then
                TxtMaxQty.Text = "99999"
            End If

            If Trim(lkSort.Tag).ToLower = "Desc".ToLower Then
                lkSort.Text = fw("配貨Z~A")
            Else
                lkSort.Text = fw("配貨A~Z")
            End If

            If Trim(lkSortX.Tag).ToLower = "Desc".ToLower Then
                lkSortX.Text = fw("排序Z~A")
            Else
                lkSortX.Text = fw("排序A~Z")
            End If

            ' AA03 is centred on the grid's width. For example, a grid 800 wide and a label 200
            ' wide give a left of 400 - 100 = 300.
            AA03.Left = CInt(DataGridView1.Width / 2 - AA03.Width / 2)

        Catch ex As Exception

        End Try

        ' DoEvents lets pending window messages run before Button3_Click, which is invoked
        ' directly with Button3 as the sender.
        Application.DoEvents()

        Button3_Click(Button3, System.EventArgs.Empty)

        ' ckDate sits 5 pixels left of TxtC01L, and the ComboC45 handler runs after Button3_Click.
        ckDate.Left = TxtC01L.Left - ckDate.Width - 5
        ComboC45_SelectionChangeCommitted(ComboC45, System.EventArgs.Empty)

        Application.DoEvents()

    End Sub

End Class
