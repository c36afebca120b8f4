' Builds a per-site sales report from the filters on this form and saves it as an .xls workbook
' that is then opened. The lookup handlers fill code and name pairs into text boxes and labels,
' and Load can copy values from the owner form. Button1_Click does the work in a fixed order. It
' first copies the matching sale lines into the temp table t1, then may recompute their costs and
' fills the stock columns. It reads t1 back sorted by site code and document number, then drops
' it. Finally it writes a workbook with NPOI, with one subtotal row per site and a grand total
' row. The same ordering of rows is what drives the subtotal logic.
Imports DorroVia.MLogin
Imports DorroVia.Fun_Days
Imports DorroVia.Fun_Print
Imports DorroVia.ShowHelp
Imports System.Text
Imports MessagingToolkit.QRCode
Imports System.Drawing.Printing
Imports EZTDLL.clsPrint
Imports System.Text.RegularExpressions
Public Class prnSalesPumping
    ''' <summary>
    ''' Preset warehouse value set by the caller. Load reads it only when the owner's Name is
    ''' "frmItemMain" and uses it as ComboWarehouse's selection; if that assignment throws, the
    ''' selection falls back to "".
    ''' </summary>
    Public hw1 As String = ""
    ''' <summary>
    ''' The form is disposed as soon as it closes, so each showing needs a new instance; Button2
    ''' reaches this path through Me.Close.
    ''' </summary>
    Private Sub prnSaleItemList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub TxtDay1_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay1.DoubleClick

        ' The picker is seeded with the box's current text, and whatever SelectDate returns
        ' replaces it. TxtDay2 below behaves the same way.
        TxtDay1.Text = SelectDate(TxtDay1.Text, "", False, False, False)

    End Sub

    Private Sub TxtDay2_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = SelectDate(TxtDay2.Text, "", False, False, False)

    End Sub
    ''' <summary>
    ''' ComboWarehouse is filled before ComboEmp because funEmpSql reads the warehouse combo. The
    ''' owner-based prefill comes after the defaults, so its values overwrite them.
    ''' </summary>
    Private Sub prnSalesPumping_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon()
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text

        SetFontSize(Me)

        ' One-element condition and key arrays: an empty condition is paired with the key pub_全據點
        ' and passed to ComboLists together with the warehouse query and LabWarehouse.
        Dim strCon As String() = New String(0) {}
        Dim strKey As String() = New String(0) {}
        strCon(0) = ""
        strKey(0) = pub_全據點
        Call ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL("B"), "", strCon, strKey, LabWarehouse, Nothing, Nothing, Nothing)

        ' Both ends default to Cdays(), so until the user or the owner changes them the query
        ' covers a single day.
        TxtDay1.Text = Cdays()
        TxtDay2.Text = Cdays()

        ' Criteria boxes get SelectColor and the two combos get UnLockColor. The name labels next
        ' to the code boxes start empty.
        TxtDay1.BackColor = SelectColor '查詢條件
        TxtDay2.BackColor = SelectColor
        TxtItem.BackColor = SelectColor
        TxtC.BackColor = SelectColor
        ComboType.BackColor = UnLockColor
        ComboEmp.BackColor = UnLockColor
        TL.Text = ""
        LabC.Text = ""
        TxtSupplier.BackColor = SelectColor
        lblC02.Text = ""

        ' Category list from TBA013, with value A01 and text "A01 C01", ordered by C02 and then
        ' A01. The "space" argument is passed through to ComboLists as it stands.
        Call ComboLists(ComboType, "select A01 as cNo,rtrim(A01)+' '+C01 as cText from TBA013 order by C02,A01", "space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' This employee list is built from the warehouse selected at this moment. Only
        ' ComboWarehouse_SelectionChangeCommitted rebuilds it later.
        Call ComboLists(ComboEmp, funEmpSql("A", ComboWarehouse, True, "", 0), "space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

        ' CheckBox1 is shown only when PuC22 is "A" and PuC141_BOOL is true. Its Checked state
        ' also decides the c.C17 filter in Button1_Click.
        If Fun_Days.PuC22 = "A" Then
            CheckBox1.Visible = PuC141_BOOL
        Else
            CheckBox1.Visible = False
        End If


        ' ckCosts can be toggled only when PuUC06 is "Y". Its state decides whether cost, margin
        ' and margin-rate values are written and whether columns 11–13 get a width.
        If Fun_Days.PuUC06 = "Y" Then
            ckCosts.Enabled = True
        Else
            ckCosts.Enabled = False
        End If


        If IsNothing(Owner) Then
            LabC.Text = ""
        End If
        ' The owner is recognised by its Name string and then cast to the matching type. For
        ' prnItemList and prnItemList2, the owner's DataGridView1 must have a current row; the
        ' trimmed value of its cell 0 becomes ComboWarehouse.SelectedValue.
        If Not Me.Owner Is Nothing Then
            If Me.Owner.Name = "prnItemList" Then
                TL.Text = CType(Me.Owner, prnItemList).TL.Text
                TxtItem.Text = CType(Me.Owner, prnItemList).TxtItem.Text
                TxtDay1.Text = CType(Me.Owner, prnItemList).lblSMonth.Text
                TxtDay2.Text = CType(Me.Owner, prnItemList).lblEMonth.Text
                ComboWarehouse.SelectedValue = CType(Me.Owner, prnItemList).DataGridView1.Rows(CType(Me.Owner, prnItemList).DataGridView1.CurrentRow.Index).Cells(0).Value.ToString.Trim

            ElseIf Me.Owner.Name = "prnItemList2" Then
                TL.Text = CType(Me.Owner, prnItemList2).TL.Text
                TxtItem.Text = CType(Me.Owner, prnItemList2).TxtItem.Text
                TxtDay1.Text = CType(Me.Owner, prnItemList2).lblSMonth.Text
                TxtDay2.Text = CType(Me.Owner, prnItemList2).lblEMonth.Text
                ComboWarehouse.SelectedValue = CType(Me.Owner, prnItemList2).DataGridView1.Rows(CType(Me.Owner, prnItemList2).DataGridView1.CurrentRow.Index).Cells(0).Value.ToString.Trim


            ElseIf Me.Owner.Name = "frmItemMain" Then
                ' Item name and code come from the current item of the owner's DataRepeater3. The
                ' controls are looked up by the names of lblPname_A and LKPID_A, not by reference.
                TL.Text = CType(Me.Owner, frmItemMain).DataRepeater3.CurrentItem.Controls(CType(Me.Owner, frmItemMain).lblPname_A.Name).Text.Trim
                TxtItem.Text = CType(Me.Owner, frmItemMain).DataRepeater3.CurrentItem.Controls(CType(Me.Owner, frmItemMain).LKPID_A.Name).Text.Trim
                TxtDay1.Text = CType(Me.Owner, frmItemMain).lblSMonth.Text
                TxtDay2.Text = CType(Me.Owner, frmItemMain).lblEMonth.Text

                ' hw1 may hold a value that cannot be set as SelectedValue. The Catch then clears
                ' the selection instead of letting Load fail.
                Try
                    ComboWarehouse.SelectedValue = hw1
                Catch ex As Exception
                    ComboWarehouse.SelectedValue = ""
                End Try

            End If
        End If
        ' Applied last, after every control has been filled and coloured.
        Call Fun_Days.ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        frmHelp.gHelp("10-03", "", "")
    End Sub

    ''' <summary>
    ''' cusqryhead fills the arrays ByRef and sets yn when the user picks a customer. KeyField(1) is
    ''' the code and KeyField(2) the name; any other outcome clears both boxes.
    ''' </summary>
    Private Sub TxtC_DoubleClick(sender As Object, e As EventArgs) Handles TxtC.DoubleClick

        Dim Fields() As String = Nothing
        Dim FieldSize() As Double = Nothing
        Dim KeyField() As String = Nothing
        Dim rData() As String = Nothing
        Dim rds As New DataTable
        Dim yn As Boolean = False
        Dim strc As String = ""
        Dim strk As String = ""
        cusqryhead(Fields, FieldSize, KeyField, rData, yn, strc, strk, Nothing, Nothing, Nothing, "", False, False, "")
        If yn Then
            TxtC.Text = KeyField(1)
            LabC.Text = KeyField(2)
        Else
            TxtC.Text = ""
            LabC.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The item picker returns the code in strArr(1) and the name in strArr(2). A cancelled pick
    ''' clears TxtItem, and its TextChanged handler also blanks TL.
    ''' </summary>
    Private Sub TxtItem_DoubleClick(sender As Object, e As EventArgs) Handles TxtItem.DoubleClick
        Dim strArr(), strReturn() As String
        Dim rsms As Boolean = False
        Dim rstm As New DataTable
        itemqryhead(strArr, strReturn, rsms, rstm, Me, "", "", False)
        If rsms Then
            TxtItem.Text = strArr(1)
            TL.Text = strArr(2)
        Else
            TxtItem.Text = ""
            TL.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter in the supplier box runs the keyword lookup on the trimmed text, without
    ''' opening the picker.
    ''' </summary>
    Private Sub TxtC02_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSupplier.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            getC02Data(TxtSupplier.Text.Trim)
        End If
    End Sub

    ''' <summary>
    ''' Ft_Like builds three conditions on A01, C01 and C02: the first has no connector and the
    ''' other two are joined with "or". With top 1 and no ORDER BY, the database decides which row
    ''' is returned when several match. A match replaces the typed text with A01 and shows C02. No
    ''' match clears only the label and keeps the typed text. A failed query changes nothing.
    ''' </summary>
    Private Sub getC02Data(ByVal strKW As String)
        Dim rds As New DataTable
        Dim strSql As String = ""
        strSql = "select top 1 a.A01,a.C02 from  TBA006 a  where "
        strSql += Ft_Like("", "a.A01", strKW) & Ft_Like("or", "a.C01", strKW) & Ft_Like("or", "a.C02", strKW)
        If Fun_Days.Fun_GetData(Fun_Days.AdoConn1, strSql, rds, False) Then
            If Not rds Is Nothing Then
                If rds.Rows.Count > 0 Then
                    TxtSupplier.Text = rds.Rows(0).Item(0).ToString
                    lblC02.Text = rds.Rows(0).Item(1).ToString
                Else
                    lblC02.Text = ""
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The picker arrays are sized 3, with index 0 unused; columns 1–3 are code, name and short
    ''' name. Unlike getC02Data, this list is limited to rows with C19='A'. On accept, the code goes
    ''' to TxtSupplier and the short name (KeyField(3)) to lblC02.
    ''' </summary>
    Private Sub TxtC02_DoubleClick(sender As Object, e As EventArgs) Handles TxtSupplier.DoubleClick
        Dim Fields() As String = Nothing
        Dim FieldSize() As Double = Nothing
        Dim KeyField() As String = Nothing
        Dim rData() As String = Nothing
        Dim strCName As String = ""
        Dim strSql As String = ""
        strCName = LanguageText("1298", "廠商資料")
        ReDim Fields(3)
        ReDim FieldSize(3)
        ReDim KeyField(3)
        ReDim rData(3)
        Fields(1) = "代碼"
        FieldSize(1) = "1"
        Fields(2) = "名稱"
        FieldSize(2) = "1"
        Fields(3) = "簡稱"
        FieldSize(3) = "1"
        strSql = " Select  a.A01,a.C01,a.C02 "
        strSql += " From TBA006 a Where 1=1  and a.C19='A' "
        strSql += " order by a.A01  "
        If frmSupplierQuest.gHelp(strCName, strSql, Fields, FieldSize, KeyField, rData, "A", False) Then
            TxtSupplier.Text = KeyField(1)
            lblC02.Text = KeyField(3)
        Else
            TxtSupplier.Text = ""
            lblC02.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Raised only by a user's committed change, so the employee list follows manual warehouse
    ''' choices but not the owner-driven ones made in Load.
    ''' </summary>
    Private Sub ComboWarehouse_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboWarehouse.SelectionChangeCommitted
        Call ComboLists(ComboEmp, funEmpSql("A", ComboWarehouse, True, "", 0), "space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Keeps the name label from outliving its code. Editing the code to another non-empty value
    ''' leaves the old name until a lookup runs.
    ''' </summary>
    Private Sub TxtC_TextChanged(sender As Object, e As EventArgs) Handles TxtC.TextChanged
        If TxtC.Text.Trim = "" Then
            LabC.Text = ""
        End If
    End Sub

    Private Sub TxtC02_TextChanged(sender As Object, e As EventArgs) Handles TxtSupplier.TextChanged
        If TxtSupplier.Text.Trim = "" Then
            lblC02.Text = ""
        End If
    End Sub

    Private Sub TxtItem_TextChanged(sender As Object, e As EventArgs) Handles TxtItem.TextChanged
        If TxtItem.Text.Trim = "" Then
            TL.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' sub_Get_Cusid searches by the typed text. The box and label are overwritten only when it
    ''' reports success and returns a non-empty code; otherwise the typed text and LabC stay as they
    ''' were.
    ''' </summary>
    Private Sub TxtC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtC.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            Dim strGetNO As String = ""
            Dim strGetName As String = ""
            Dim bGetdata As Boolean = Fun_App.sub_Get_Cusid(TxtC.Text, strGetNO, strGetName)
            If bGetdata Then            '用包含輸入値的關鍵字找資料是否存在 
                If strGetNO <> "" Then
                    TxtC.Text = strGetNO
                    LabC.Text = strGetName
                End If
            End If
        End If
    End Sub


    Private Sub LinkLabType_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabType.LinkClicked
        ' Passes ComboType and TxtType to the category selector with mode "I". Button1_Click later
        ' reads the pair back through gItemTypeAll_PrnfromGetvalue.
        gItemTypeAll_Prnfrom(Me, ComboType, TxtType, "", "I") '分類
    End Sub
    Private Sub ComboType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboType.SelectedIndexChanged
        ' Both TxtType and TxtItem2 are handed to gItemTypeAll_PrnfromClear every time the
        ' category combo's index changes.
        gItemTypeAll_PrnfromClear(ComboType, TxtType) '分類

        gItemTypeAll_PrnfromClear(ComboType, TxtItem2) '明細
    End Sub


#Region "列印"
    ''' <summary>
    ''' Runs in a fixed order: record the report criteria, build the WHERE fragments, create t1,
    ''' optionally recost, join stock, read back, drop t1, write the workbook, save it and open it.
    ''' Errors raised before the Try block are not caught here.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '定義資料集
        Dim DataTablemain As DataTable = New DataTable '抬頭
        Dim DataTablehis As New DataTable    '歷史資料
        Dim strErrMsg As String = ""
        Dim strSql, strSqlFromTemp As String
        Dim sb As StringBuilder = New StringBuilder
        Dim intRow As Integer = 0
        Dim mxnum As Integer = 0
        ' Index of the last column (0..17, 18 columns in all). It sets the column span given to
        ' setCellDataType and the upper bound of the subtotal style loops.
        mxnum = 17   ' 所有欄數

        Dim strType As String = ""
        Dim strTypeName As String = ""
        Dim strItem As String = ""
        Dim strItemname As String = ""
        Dim strCon As String = ""
        Dim strGroup As String = ""
        Dim strGroup2 As String = ""
        Dim strPrnItem As String = ""
        Dim decTotalPrice As Decimal = 0
        Dim strChkb080 As String = ""
        ' 分類
        gItemTypeAll_PrnfromGetvalue(ComboType, TxtType, strType, strTypeName)
        '商品
        gItemeAll_PrnfromGetvalue(TxtItem, TxtItem2, strItem, strItemname)

        strCon = ""

        ' 日期、分類、品號(代表條件)
        If ComboWarehouse.Visible Then '總單有顯示才代表有值
            strCon &= "據點:" & ComboWarehouse.Text & "|"
        End If

        strCon += "日期區間:" & TxtDay1.Text & "~" & TxtDay2.Text & "|"

        ' When no multi-category selection came back, the combo's display text is recorded
        ' instead.
        If strType <> "" Then
            strCon += "商品分類:" & strType & "|"
        Else
            strCon += "商品分類:" & ComboType.Text & "|"
        End If

        If ComboEmp.Text.Trim <> "" Then
            strCon += "服務員:" & ComboEmp.Text & "|"
        End If

        If TxtC.Text.Trim <> "" Then
            strCon += "顧客:" & TxtC.Text & " " & LabC.Text & "|"
        End If

        If TxtSupplier.Text.Trim <> "" Then
            strCon += "廠商:" & TxtSupplier.Text & " " & lblC02.Text & "|"
        End If
        ' The multi-item list in TxtItem2 takes precedence over the single item. Its quote
        ' characters are stripped because it holds SqlInsert-quoted codes written by
        ' LinkLabel1_LinkClicked_1.
        If TxtItem2.Text.Trim <> "" Then
            strCon &= "商品:" & TxtItem2.Text.Replace("'", "") & "|"
        ElseIf TxtItem.Text.Trim <> "" Then
            strCon &= "商品:" & TxtItem.Text & " " & TL.Text & "|"
        End If

        '列印模式
        If ckCosts.Checked Or CkprnTBB005.Checked Or ckPrnPs.Checked Or ckPrnC60.Checked Or ckPrnPs.Checked Or CheckBox1.Checked Then
            strCon &= "列印模式:"
            If ckCosts.Checked Then
                strCon &= "顯示成本相關,"
            End If
            If CkprnTBB005.Checked Then
                strCon &= "列印庫存相關,"
            End If
            If ckPrnPs.Checked Then
                strCon &= "列印交易備註,"
            End If
            If ckPrnC60.Checked Then
                strCon &= "只印有抽成的資料,"
            End If
            If CheckBox1.Checked Then
                strCon &= "含出售回數券,"
            End If

        End If
        ' Drops the single trailing "|" or ",". The date range is always appended, so the string
        ' is never empty here. For example, "...日期區間:A~B|" ends as "...日期區間:A~B".
        If strCon.Trim <> "" Then
            strCon = strCon.Substring(0, strCon.Length - 1)
        End If

        ' The title passed is Me.Text without the "[name]" prefix that Load adds when titletype is
        ' set.
        ReportSearch(Me.Name, Me.Text.Replace("[" & Me.Name & "]", ""), strCon)

        ' 日期、分類、品號(代表條件)
        If Trim(strType) <> "" Then
            ' strType and strItem are inserted as they stand into IN lists, so they must already
            ' be comma-separated SQL literals. The aliases are those of the main query: a is
            ' TBB009, b is TBB011 and c is TBA011.
            strGroup = String.Format(" and c.C04 in ({0})", strType)
        End If
        If Trim(ComboEmp.SelectedValue) <> "" Then
            strGroup += String.Format(" and b.C05={0}", SqlInsert(ComboEmp.SelectedValue, False))
        End If
        If Trim(strItem) <> "" Then
            strGroup += String.Format(" and b.C01 in ({0})", strItem)
        End If
        If Trim(TxtC.Text.Trim) <> "" Then
            ' Ft_Like is applied to a.C04, so the customer filter can match on part of the code
            ' rather than only an exact value.
            strGroup += Ft_Like("and", "a.C04", TxtC.Text)
        End If
        If Trim(TxtSupplier.Text.Trim) <> "" Then
            ' Keeps a line only when TBA006Item has at least one row linking its item (A02 =
            ' b.C01) to the chosen supplier (A01).
            strGroup += String.Format(" and (select count(*) from TBA006Item x where x.A02 = b.C01 and x.A01={0}) <> 0 ", SqlInsert(TxtSupplier.Text.Trim, False))
        End If

        sb.Clear()

        strSql = " select a.A01 as cNo ,"
        strSql &= "'" & Space(12) & "' as NoUn,"
        strSql &= " a.C01+' ' + a.C02 as Days,b.C01 as ItemCode,"
        strSql &= " c.C01 as ItemName,b.C02 as Qty,b.C03 as QtyAmt,b.C04 as Amt,b.C06 as SD,d.C02 as Emp,"
        strSql &= "rtrim(e.A01)+' '+e.c02 as Cus,b.c11 as memo1," & Ft_IIF_Isnull("f.C01", "''") & " as 單位,"

        ' When PuC883 is "B", unit cost comes from c.C34; otherwise it comes from b.C27. Lines
        ' whose b.C11 equals PuPOS提貨券名稱 get 0 cost and 0 margin. Example with intRound=2: a unit
        ' cost of 12.345 rounds to 12.35, times Qty 3 gives 37.05; with Amt 50, 毛利 is 12.95.
        If PuC883 = "B" Then  '數量*成本+回數券售價-回數券實際售價
            strSql &= Ft_IIF("b.C11='" & PuPOS提貨券名稱 & "'", "0", "(round(c.C34," & intRound & ")*b.C02)") & " as 平均成本,"  '否則就 四捨五入
            strSql &= Ft_IIF("b.C11='" & PuPOS提貨券名稱 & "'", "0", "(b.C04-(round(c.C34," & intRound & ")*b.C02))") & " as 毛利,"
        Else
            strSql &= Ft_IIF("b.C11='" & PuPOS提貨券名稱 & "'", "0", "(round(b.C27," & intRound & ")*b.C02)") & " as 平均成本,"  '否則就 四捨五入
            strSql &= Ft_IIF("b.C11='" & PuPOS提貨券名稱 & "'", "0", "(b.C04-(round(b.C27," & intRound & ")*b.C02))") & " as 毛利,"
        End If
        strSql &= "0 as 毛利率,a.C03 as Ps,b.C17 as 配組,"
        strSql &= Ft_Cdbl("0") & " as 庫存量,"
        strSql &= Ft_Cdbl("0") & " as 訂單未出,"
        strSql &= Ft_Cdbl("0") & " as 採購未到,"
        ' Constant 'I' on every row. Ft_Update_Join uses it as the filter, so every row of t1
        ' qualifies for the stock join.
        strSql &= "'I' as 單據類別,"
        strSql &= " a.C43 as 據點代碼," & Ft_IIF_Isnull("b.C18", "''") & " as 摘要, "
        strSql &= " g.C01 as 據點名稱,b.C23 as 費用說明,b.C24 as 平台費用"
        ' Created here through Ft_Tb("t1"), but read and dropped through Ft_TableTemp("t1"), so
        ' both helpers must resolve to the same table.
        strSql &= " into " & Ft_Tb("t1")
        strSql &= " from ((((((TBB009 a "
        strSql &= " inner join TBB011 b on a.A01=b.A01 and a.A02=b.A02)"
        strSql &= " left  join TBA011 c on b.C01=c.A01)"
        strSql &= " left  join TBA007 d on b.C05=d.A01)"
        strSql &= " left  join TBA037 e on a.C04=e.A01)"
        strSql &= " left join TBA105 f on c.C07=f.A01)"
        strSql &= "left join TBA106 g on a.C43=g.A01)"

        ' BETWEEN includes both end dates on a.C01.
        strSql += String.Format(" where a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))

        If Not CheckBox1.Checked And Trim(TxtItem.Text.Trim) = "" Then
            strSql &= " and c.C17='' "
        End If

        If ckPrnC60.Checked Then
            strSql &= " and a.C60>0 "
        End If
        ' SelectedValue must not be Nothing here, because .ToString is called on it directly.
        If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then
            strSql &= " and a.C43=" & SqlInsert(ComboWarehouse.SelectedValue, False)
        End If

        strSql &= strGroup

        sb.AppendLine(strSql)
        ' Executes the SELECT INTO. Every later statement in this method reads or changes t1, so
        ' this must succeed first.
        Exec_SqlMSAC(AdoConn1, sb, False, Nothing, Nothing)

        ' In mode "B", cost is recomputed from TBA151 rows with C09='T' whose C03 appears in t1.
        ' Each cost is the sum of TBA153 quantity (b.C02) times component C34. Example: components
        ' 2×5.5 and 1×3 give 14; for Qty 4 and Amt 80 this gives 平均成本 56 and 毛利 24. The update
        ' also covers lines that the voucher rule at 357 had set to 0.
        If PuC883 = "B" Then
            Dim itemcodecon As String = ""
            itemcodecon = "(select ItemCode from " & Ft_Tb("t1") & " group by ItemCode)"
            strSql = " Select a.C03 As itemid,sum(b.C02*c.C34) As 成本 from (((TBA151 a"
            strSql &= " inner join TBA153 b on a.A01=b.A01)"
            strSql &= " inner join TBA011 c on b.C04=c.A01)"
            strSql &= " inner join " & itemcodecon & " d on a.C03=d.ItemCode)"
            strSql &= " where a.C09 ='T'"
            ' Grouping by both A01 and C03 can return several rows for one item. Each row becomes
            ' its own UPDATE for that ItemCode, so the last one in the batch decides the stored
            ' cost.
            strSql &= " group by a.A01,a.C03"
            Dim rds As New DataTable
            rds = AdoConn1.GetDataTable(AdoConn1, strSql, strChkb080)
            ' GetDataTable reports failure through strChkb080. Raising here happens outside the
            ' Try block below, so the error leaves this handler uncaught.
            If strChkb080.Trim <> "" Then
                Err.Description = strChkb080
                Err.Raise(1)
            End If
            sb.Clear()
            For Each aRow As DataRow In rds.Rows
                Dim deccost As Double = CDBL_X(aRow("成本").ToString())
                strSql = "update " & Ft_Tb("t1") & " set "
                strSql &= "平均成本=(round(" & deccost & "," & intRound & ")*Qty)"
                strSql &= ",毛利=(Amt-(round(" & deccost & "," & intRound & ")*Qty)) "
                strSql &= " where ItemCode=" & SqlInsert(aRow("itemid").ToString, False)
                sb.AppendLine(strSql)
            Next
            Exec_SqlMSAC(AdoConn1, sb, False, Nothing, Nothing)
            sb.Clear()
        End If

        '與庫存檔結合
        '查庫存檔--料號入庫量、訂單未出量、採購未到量 
        strSql = Ft_Update_Join(Ft_Tb("t1"), "TBB005", "a.庫存量=b.C01,a.訂單未出=b.C03,a.採購未到=b.C04", "a.ItemCode=b.A01 and a.據點代碼=b.A03", "a.單據類別='I'")
        AdoConn1.objCmd.CommandText = strSql
        AdoConn1.objCmd.ExecuteNonQuery()
        '取出主表資料
        strSql = " select * from " & Ft_TableTemp("t1")
        ' Sorting by site code and then document number is required by the subtotal loop, which
        ' starts a new subtotal whenever consecutive rows change site.
        strSql &= " order by 據點代碼,cNo"
        AdoConn1.objCmd.CommandText = strSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(DataTablemain)
        '刪除temp暫存檔table
        strSql = " Drop table " & Ft_TableTemp("t1")
        AdoConn1.objCmd.CommandText = strSql
        AdoConn1.objCmd.ExecuteNonQuery()

        If strErrMsg <> "" Then
            MsgBox_fw(strErrMsg, MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        ' An empty result stops here, before the buttons are hidden and before any workbook is
        ' built.
        If DataTablemain.Rows.Count = 0 Then
            MsgBox_fw("無相關資料", MsgBoxStyle.OkOnly, "") : Exit Sub
        End If

        Try
            ' The buttons are hidden for the duration, and the Finally block restores them whether
            ' the export succeeds or fails.
            Button1.Visible = False     '列印按鈕不出現
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            Dim st As Boolean
            Dim strAdd As String = ""
            ' TIT_AD fills strAdd from the warehouse combo, and that suffix is appended to the
            ' report title.
            st = TIT_AD(ComboWarehouse, strAdd)

            Dim strP1 As String = fw("《 銷 售 抽 費 用 表 》") & strAdd
            ' The company name is used when set; otherwise the line asks the user to enter it
            ' under settings. strNewLine separates it from the title.
            Dim strCon1 As String = "【" & IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim) & "】" & strNewLine & strP1
            Dim strConPrn As String = ""
            Dim workbook As NPOI.HSSF.UserModel.HSSFWorkbook '設定空白的excel
            workbook = New NPOI.HSSF.UserModel.HSSFWorkbook()
            Dim ms As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim sheet As NPOI.HSSF.UserModel.HSSFSheet = workbook.CreateSheet()
            Dim dataFormat As NPOI.HSSF.UserModel.HSSFDataFormat = workbook.CreateDataFormat()

            Dim format3 As NPOI.HSSF.UserModel.HSSFDataFormat = workbook.CreateDataFormat()

            ' The font names do not match the sizes passed. font14 is 16 bold, font12 is 10 bold,
            ' font12D and font16D are 12 regular, and font12M is 10 regular. font40D and font40M
            ' are 12 and set to red.
            Dim font14 As NPOI.SS.UserModel.IFont '=========》 設定字型
            font14 = workbook.CreateFont()
            Fun_Excel.fun_excel_font(font14, 16, True, 0)
            Dim font12 As NPOI.SS.UserModel.IFont '=========》 設定字型
            font12 = workbook.CreateFont()
            Fun_Excel.fun_excel_font(font12, 10, True, 0)
            Dim font12D As NPOI.SS.UserModel.IFont '=========》 設定字型
            font12D = workbook.CreateFont()
            Fun_Excel.fun_excel_font(font12D, 12, False, 0)
            Dim font12M As NPOI.SS.UserModel.IFont '=========》 設定字型
            font12M = workbook.CreateFont()
            Fun_Excel.fun_excel_font(font12M, 10, False, 0)

            Dim font16D As NPOI.SS.UserModel.IFont '=========》 設定字型
            font16D = workbook.CreateFont()
            Fun_Excel.fun_excel_font(font16D, 12, False, 0)

            Dim font10D As NPOI.SS.UserModel.IFont '=========》 設定字型
            font10D = workbook.CreateFont()
            Fun_Excel.fun_excel_fontBarcod(font10D, 10, False, 0)

            Dim font40D As NPOI.SS.UserModel.IFont '=========》 設定字型
            font40D = workbook.CreateFont()
            Fun_Excel.fun_excel_font(font40D, 12, True, 0)
            font40D.Color = NPOI.HSSF.Util.HSSFColor.RED.index
            Dim font40M As NPOI.SS.UserModel.IFont '=========》 設定字型
            font40M = workbook.CreateFont()
            Fun_Excel.fun_excel_font(font40M, 12, False, 0)
            font40M.Color = NPOI.HSSF.Util.HSSFColor.RED.index

            '-----------------》標題
            Dim StyleT1 As NPOI.HSSF.UserModel.HSSFCellStyle 'CellStyle
            ' StyleT1 is used for the title and StyleT2 for the info rows. StyleH1 is for the
            ' header row, StyleH3 for text cells and StyleDRT for numeric cells. StyleDC and
            ' StyleDRT2 are used for subtotal and total rows.
            StyleT1 = workbook.CreateCellStyle()
            StyleT1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleT1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER '水平置中
            StyleT1.SetFont(font14)


            Dim StyleT2 As NPOI.HSSF.UserModel.HSSFCellStyle 'CellStyle
            StyleT2 = workbook.CreateCellStyle()
            StyleT2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleT2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT '靠左 
            StyleT2.SetFont(font12)


            Dim StyleT2D As NPOI.HSSF.UserModel.HSSFCellStyle 'CellStyle
            StyleT2D = workbook.CreateCellStyle()
            StyleT2D.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleT2D.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
            StyleT2D.DataFormat = dataFormat.GetFormat(FormatData)
            StyleT2D.SetFont(font12)

            Dim StyleT2M As NPOI.HSSF.UserModel.HSSFCellStyle 'CellStyle
            StyleT2M = workbook.CreateCellStyle()
            StyleT2M.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleT2M.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT '靠右
            StyleT2M.SetFont(font12)


            Dim StyleT3 As NPOI.HSSF.UserModel.HSSFCellStyle 'CellStyle
            StyleT3 = workbook.CreateCellStyle()
            StyleT3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleT3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT '靠右
            StyleT3.DataFormat = dataFormat.GetFormat(FormatData)
            StyleT3.SetFont(font12)


            Dim StyleT3D As NPOI.HSSF.UserModel.HSSFCellStyle 'CellStyle
            StyleT3D = workbook.CreateCellStyle()
            StyleT3D.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleT3D.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER '水平置中
            StyleT3D.SetFont(font12)

            Dim StyleT4 As NPOI.HSSF.UserModel.HSSFCellStyle 'CellStyle
            StyleT4 = workbook.CreateCellStyle()
            StyleT4.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
            StyleT4.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
            StyleT4.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
            StyleT4.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
            StyleT4.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleT4.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER '水平置中
            StyleT4.SetFont(font14)

            '-----------------》表頭標題  

            Dim StyleH As NPOI.HSSF.UserModel.HSSFCellStyle
            StyleH = workbook.CreateCellStyle()
            StyleH.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
            StyleH.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
            StyleH.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
            StyleH.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
            StyleH.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleH.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
            StyleH.SetFont(font14)


            Dim StyleH1 As NPOI.HSSF.UserModel.HSSFCellStyle
            StyleH1 = workbook.CreateCellStyle()
            StyleH1.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
            StyleH1.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
            StyleH1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleH1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
            StyleH1.SetFont(font12)

            '-----------------》表頭-----------------畫格線、置中對齊
            Dim StyleH2 As NPOI.HSSF.UserModel.HSSFCellStyle
            StyleH2 = workbook.CreateCellStyle()
            StyleH2.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
            StyleH2.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
            StyleH2.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
            StyleH2.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
            StyleH2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleH2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
            StyleH2.SetFont(font12D)

            Dim StyleH3 As NPOI.HSSF.UserModel.HSSFCellStyle
            StyleH3 = workbook.CreateCellStyle()
            StyleH3.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
            StyleH3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleH3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
            StyleH3.SetFont(font12M)

            '-----------------》內容
            Dim StyleD As NPOI.HSSF.UserModel.HSSFCellStyle
            StyleD = workbook.CreateCellStyle()
            StyleD.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
            StyleD.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
            StyleD.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleD.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT '靠左 
            StyleD.SetFont(font16D)

            Dim StyleDC As NPOI.HSSF.UserModel.HSSFCellStyle
            StyleDC = workbook.CreateCellStyle()
            StyleDC.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
            StyleDC.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleDC.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT '靠左
            StyleDC.DataFormat = dataFormat.GetFormat(FormatData)
            StyleDC.SetFont(font12)

            Dim StyleDR As NPOI.HSSF.UserModel.HSSFCellStyle 'CellStyle
            StyleDR = workbook.CreateCellStyle()
            StyleDR.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.BOTTOM
            StyleDR.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT '靠左
            StyleDR.SetFont(font12D)

            Dim StyleDRT As NPOI.HSSF.UserModel.HSSFCellStyle 'CellStyle '靠右 
            StyleDRT = workbook.CreateCellStyle()
            StyleDRT.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
            StyleDRT.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleDRT.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT '靠右
            StyleDRT.DataFormat = dataFormat.GetFormat(FormatData)
            StyleDRT.SetFont(font12M)

            Dim StyleDRT2 As NPOI.HSSF.UserModel.HSSFCellStyle 'CellStyle '靠右 
            StyleDRT2 = workbook.CreateCellStyle()
            StyleDRT2.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
            StyleDRT2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleDRT2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT '靠右
            StyleDRT2.DataFormat = dataFormat.GetFormat(FormatData)
            StyleDRT2.SetFont(font12)

            Dim StyleDR2 As NPOI.HSSF.UserModel.HSSFCellStyle 'CellStyle '靠右 
            StyleDR2 = workbook.CreateCellStyle()
            StyleDR2.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
            StyleDR2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleDR2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT '靠右
            StyleDR2.DataFormat = dataFormat.GetFormat(FormatData)
            StyleDR2.SetFont(font12)

            Dim StyleDR3 As NPOI.HSSF.UserModel.HSSFCellStyle 'CellStyle '靠右 
            StyleDR3 = workbook.CreateCellStyle()
            StyleDR3.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
            StyleDR3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleDR3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT '靠右
            StyleDR3.DataFormat = dataFormat.GetFormat(FormatData)
            StyleDR3.SetFont(font40D)

            Dim StyleDR4 As NPOI.HSSF.UserModel.HSSFCellStyle 'CellStyle '靠右 
            StyleDR4 = workbook.CreateCellStyle()
            StyleDR4.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
            StyleDR4.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleDR4.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT '靠右
            StyleDR4.DataFormat = dataFormat.GetFormat(FormatData)
            StyleDR4.SetFont(font40M)

            Dim StyleB As NPOI.HSSF.UserModel.HSSFCellStyle
            StyleB = workbook.CreateCellStyle()
            StyleB.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
            StyleB.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
            '靠右

            StyleB.SetFont(font10D)
            '-----------------》標題
            Dim rowheader As NPOI.HSSF.UserModel.HSSFRow = sheet.CreateRow(intRow)

            '列印第一行
            Dim col1 As NPOI.HSSF.UserModel.HSSFCell
            col1 = rowheader.CreateCell(1)
            col1.CellStyle = StyleT1
            col1.SetCellValue(strCon1)
            ' setCellDataType is given this row as both start and end and columns 1 to mxnum. Each
            ' later info row does the same from column 0.
            setCellDataType(sheet, intRow, 1, intRow, mxnum)

            intRow = intRow + 1
            '列印日期、起訖日期
            Dim rowA As NPOI.HSSF.UserModel.HSSFRow
            rowA = sheet.CreateRow(intRow)
            rowA.HeightInPoints = 17

            col1 = rowA.CreateCell(0)
            col1.CellStyle = StyleT2
            col1.SetCellValue(fw("列印日期: ") & Fun_Days.Cdays)

            setCellDataType(sheet, intRow, 0, intRow, mxnum)
            intRow = intRow + 1
            rowA = sheet.CreateRow(intRow)
            rowA.HeightInPoints = 17
            col1 = rowA.CreateCell(0)
            col1.CellStyle = StyleT2
            col1.SetCellValue(fw("銷售日期區間: ") & TxtDay1.Text.Trim & "~" & TxtDay2.Text.Trim)
            setCellDataType(sheet, intRow, 0, intRow, mxnum)

            ' strConPrn adds "，" before every piece except the first. For example, a category, the
            ' voucher note and an employee give "產品分類：X，不含回數券，服務員：Y".
            If Trim(strType) <> "" Then
                strConPrn = strConPrn & fw("產品分類：") & strTypeName
            End If

            If Not CheckBox1.Checked And Trim(TxtItem.Text.Trim) = "" Then
                If strConPrn.Trim = "" Then
                    strConPrn &= fw("不含回數券")
                Else
                    strConPrn &= fw("，不含回數券")
                End If
            ElseIf strConPrn.Trim = "" Then
                strConPrn &= fw("含回數券")
            Else
                strConPrn &= fw("，含回數券")
            End If

            '服務員
            If Trim(ComboEmp.SelectedValue) <> "" Then
                Dim strps As String = ""
                ' Reads the employee's C28 note from TBA007. When it is not empty, it is shown
                ' after the name inside 【ps.…】.
                strps = Fun_Days.Fun_GetData(AdoConn1, " select C28 From TBA007 Where A01=" & SqlInsert(ComboEmp.SelectedValue, False) & "", False)

                If strConPrn.Trim = "" Then
                    strConPrn &= fw("服務員：") & ComboEmp.Text & IIf(strps <> "", "【ps." & strps & "】", "")
                Else
                    strConPrn &= fw("，服務員：") & ComboEmp.Text & IIf(strps <> "", "【ps." & strps & "】", "")
                End If
            End If

            ' The supplier is printed by its label name only, so a code typed without a lookup
            ' does not appear in this line.
            If Trim(lblC02.Text) <> "" Then
                If strConPrn.Trim = "" Then
                    strConPrn &= fw("廠商：") & lblC02.Text
                Else
                    strConPrn &= fw("，廠商：") & lblC02.Text
                End If
            End If


            ' The customer name is preferred, and the code is printed only when no name was looked
            ' up.
            If Trim(LabC.Text) <> "" Then
                If strConPrn.Trim = "" Then
                    strConPrn &= fw("顧客：") & LabC.Text
                Else
                    strConPrn &= fw("，顧客：") & LabC.Text
                End If
            ElseIf Trim(TxtC.Text) <> "" Then
                If strConPrn.Trim = "" Then
                    strConPrn &= fw("顧客：") & TxtC.Text
                Else
                    strConPrn &= fw("，顧客：") & TxtC.Text
                End If
            End If

            ' This row exists only when some criterion was written, so the header row's index
            ' shifts by one depending on the filters.
            If strConPrn <> "" Then
                intRow = intRow + 1
                rowA = sheet.CreateRow(intRow)
                rowA.HeightInPoints = 17
                col1 = rowA.CreateCell(0)
                col1.CellStyle = StyleT2
                col1.SetCellValue(strConPrn)
                setCellDataType(sheet, intRow, 0, intRow, mxnum)
            End If


            '-----------------》表頭 顯示製作表名稱
            Dim rowHead As NPOI.HSSF.UserModel.HSSFRow
            '表頭 顯示標題    
            intRow = intRow + 1
            ' The header cells 0–17 follow the order of the detail cells written in the loop, and
            ' column widths are set by the same indexes.
            rowHead = sheet.CreateRow(intRow)
            rowHead.HeightInPoints = 17
            col1 = rowHead.CreateCell(0)
            col1.CellStyle = StyleH1
            col1.SetCellValue(fw("銷售平台"))

            col1 = rowHead.CreateCell(1)
            col1.CellStyle = StyleH1
            col1.SetCellValue(fw("銷售單號"))

            col1 = rowHead.CreateCell(2)
            col1.CellStyle = StyleH1
            col1.SetCellValue(fw("日期"))

            col1 = rowHead.CreateCell(3)
            col1.CellStyle = StyleH1
            col1.SetCellValue(fw("商品名稱"))

            col1 = rowHead.CreateCell(4)
            col1.CellStyle = StyleH1
            col1.SetCellValue(fw("費用說明"))

            col1 = rowHead.CreateCell(5)
            col1.CellStyle = StyleH1
            col1.SetCellValue(fw("數量"))

            col1 = rowHead.CreateCell(6)
            col1.CellStyle = StyleH1
            col1.SetCellValue(fw("單價"))

            col1 = rowHead.CreateCell(7)
            col1.CellStyle = StyleH1
            col1.SetCellValue(fw("售出金額"))

            col1 = rowHead.CreateCell(8)
            col1.CellStyle = StyleH1
            col1.SetCellValue(fw("抽成費用"))

            col1 = rowHead.CreateCell(9)
            col1.CellStyle = StyleH1
            col1.SetCellValue(fw("業績人員"))

            col1 = rowHead.CreateCell(10)
            col1.CellStyle = StyleH1
            col1.SetCellValue(fw("顧客"))

            col1 = rowHead.CreateCell(11)
            col1.CellStyle = StyleH1
            col1.SetCellValue(fw("平均成本"))

            col1 = rowHead.CreateCell(12)
            col1.CellStyle = StyleH1
            col1.SetCellValue(fw("毛利"))

            col1 = rowHead.CreateCell(13)
            col1.CellStyle = StyleH1
            col1.SetCellValue(fw("毛利率"))

            col1 = rowHead.CreateCell(14)
            col1.CellStyle = StyleH1
            col1.SetCellValue(fw("庫存量"))


            col1 = rowHead.CreateCell(15)
            col1.CellStyle = StyleH1
            col1.SetCellValue(fw("訂單未出"))

            col1 = rowHead.CreateCell(16)
            col1.CellStyle = StyleH1
            col1.SetCellValue(fw("採購未到"))

            col1 = rowHead.CreateCell(17)
            col1.CellStyle = StyleH1
            col1.SetCellValue(fw("交易備註"))

            intRow = intRow + 1

            ' One row is always created ahead. The loop fills it with a detail line or, on a site
            ' change, turns it into the previous site's subtotal.
            Dim rrow As NPOI.HSSF.UserModel.HSSFRow = sheet.CreateRow(intRow)
            Dim temp_cit As String = ""
            Dim temp_strName As String = ""
            Dim intcount As Integer = 1
            For Each dr As DataRow In DataTablemain.Rows
                ' A change of site code (ignored before the first row) closes the previous site.
                ' Its totals are summed from the whole table filtered by that code, not kept as
                ' running sums. Example: for sites A, A, B, reaching the first B row writes A's
                ' subtotal first, then B's detail on the next row.
                If temp_cit <> "" And temp_cit <> dr("據點代碼").ToString.Trim Then
                    For x = 0 To 4
                        col1 = rrow.CreateCell(x)
                        col1.CellStyle = StyleDC
                    Next
                    For x = 5 To mxnum
                        col1 = rrow.CreateCell(x)
                        col1.CellStyle = StyleDRT2
                    Next
                    col1 = rrow.GetCell(0)
                    col1.SetCellValue(temp_strName & "小計:")
                    col1 = rrow.GetCell(5)
                    ' Only Qty, Amt, 平台費用, 平均成本 and 毛利 are totalled. Cells 6, 9, 10 and 13–17 stay
                    ' blank but styled.
                    decTotalPrice = DataTablemain.AsEnumerable().Where(Function(x) x("據點代碼") = temp_cit).Sum(Function(x) CDBL_X(x("Qty")))
                    col1.SetCellValue(FormatRound(CDBL_X(decTotalPrice), False, False))
                    col1 = rrow.GetCell(7)
                    decTotalPrice = DataTablemain.AsEnumerable().Where(Function(x) x("據點代碼") = temp_cit).Sum(Function(x) CDBL_X(x("Amt")))
                    col1.SetCellValue(FormatRound(CDBL_X(decTotalPrice), False, False))

                    col1 = rrow.GetCell(8)
                    decTotalPrice = DataTablemain.AsEnumerable().Where(Function(x) x("據點代碼") = temp_cit).Sum(Function(x) CDBL_X(x("平台費用")))
                    col1.SetCellValue(FormatRound(CDBL_X(decTotalPrice), False, False))

                    col1 = rrow.GetCell(11)
                    decTotalPrice = DataTablemain.AsEnumerable().Where(Function(x) x("據點代碼") = temp_cit).Sum(Function(x) CDBL_X(x("平均成本")))
                    col1.SetCellValue(FormatRound(CDBL_X(decTotalPrice), False, False))

                    col1 = rrow.GetCell(12)
                    decTotalPrice = DataTablemain.AsEnumerable().Where(Function(x) x("據點代碼") = temp_cit).Sum(Function(x) CDBL_X(x("毛利")))
                    col1.SetCellValue(FormatRound(CDBL_X(decTotalPrice), False, False))

                    intRow = intRow + 1
                    rrow = sheet.CreateRow(intRow)
                End If
                ' The trackers are updated after any subtotal, so the subtotal always names the
                ' site that just ended.
                temp_cit = dr("據點代碼").ToString.Trim
                temp_strName = dr("據點名稱").ToString.Trim

                col1 = rrow.CreateCell(0)
                col1.CellStyle = StyleH3
                col1.SetCellValue(dr("據點名稱").ToString.Trim)
                col1 = rrow.CreateCell(1)
                col1.CellStyle = StyleH3
                col1.SetCellValue(dr("cNO").ToString.Trim)

                col1 = rrow.CreateCell(2)
                col1.CellStyle = StyleH3
                col1.SetCellValue(dr("Days").ToString.Trim)

                col1 = rrow.CreateCell(3)
                col1.CellStyle = StyleH3
                ' The code and name are joined with no separator.
                col1.SetCellValue(dr("ItemCode").ToString.Trim & dr("ItemName").ToString.Trim)
                col1 = rrow.CreateCell(4)
                col1.CellStyle = StyleH3
                col1.SetCellValue(dr("費用說明").ToString.Trim)

                col1 = rrow.CreateCell(5)
                col1.CellStyle = StyleDRT
                col1.SetCellValue(FormatRound(CDBL_X(dr("Qty").ToString.Trim), False, False))
                col1 = rrow.CreateCell(6)
                col1.CellStyle = StyleDRT
                col1.SetCellValue(FormatRound(CDBL_X(dr("QtyAmt").ToString.Trim), False, False))
                col1 = rrow.CreateCell(7)
                col1.CellStyle = StyleDRT
                col1.SetCellValue(FormatRound(CDBL_X(dr("Amt").ToString.Trim), False, False))

                col1 = rrow.CreateCell(8)
                col1.CellStyle = StyleDRT
                col1.SetCellValue(FormatRound(CDBL_X(dr("平台費用").ToString.Trim), False, False))

                col1 = rrow.CreateCell(9)
                col1.CellStyle = StyleH3
                col1.SetCellValue(dr("Emp").ToString.Trim)

                col1 = rrow.CreateCell(10)
                col1.CellStyle = StyleH3
                col1.SetCellValue(dr("Cus").ToString.Trim)

                col1 = rrow.CreateCell(11)
                col1.CellStyle = StyleDRT
                If ckCosts.Checked Then
                    col1.SetCellValue(FormatRound(CDBL_X(dr("平均成本").ToString.Trim), False, False))
                Else
                    col1.SetCellValue(FormatRound(CDBL_X("0"), False, False))
                End If


                col1 = rrow.CreateCell(12)
                col1.CellStyle = StyleDRT
                If ckCosts.Checked Then
                    col1.SetCellValue(FormatRound(CDBL_X(dr("毛利").ToString.Trim), False, False))
                Else
                    col1.SetCellValue(FormatRound(CDBL_X("0"), False, False))
                End If


                col1 = rrow.CreateCell(13)
                col1.CellStyle = StyleH3
                If ckCosts.Checked Then
                    ' Margin rate is 毛利 / Amt × 100 followed by "%"; for example, 24 / 80 gives
                    ' 30%. A zero amount writes 0 instead of dividing.
                    If DEC_X(dr("Amt").ToString.Trim) <> 0 Then
                        col1.SetCellValue(FormatRound(CDBL_X(dr("毛利").ToString.Trim) / CDBL_X(dr("Amt").ToString.Trim) * 100, False, False).ToString & "%")
                    Else
                        col1.SetCellValue(FormatRound(CDBL_X("0"), False, False))
                    End If
                Else
                    col1.SetCellValue(FormatRound(CDBL_X("0"), False, False))
                End If


                col1 = rrow.CreateCell(14)
                col1.CellStyle = StyleDRT
                col1.SetCellValue(FormatRound(CDBL_X(dr("庫存量").ToString.Trim), False, False))

                col1 = rrow.CreateCell(15)
                col1.CellStyle = StyleDRT
                col1.SetCellValue(FormatRound(CDBL_X(dr("訂單未出").ToString.Trim), False, False))

                col1 = rrow.CreateCell(16)
                col1.CellStyle = StyleDRT
                col1.SetCellValue(FormatRound(CDBL_X(dr("採購未到").ToString.Trim), False, False))

                col1 = rrow.CreateCell(17)
                col1.CellStyle = StyleH3
                col1.SetCellValue(dr("memo1").ToString.Trim)
                ' intcount counts from 1, so it equals Rows.Count only on the last row. No later
                ' site change can close the final site, so its subtotal is written here.
                If intcount = DataTablemain.Rows.Count Then
                    intRow = intRow + 1
                    rrow = sheet.CreateRow(intRow)
                    For x = 0 To 4
                        col1 = rrow.CreateCell(x)
                        col1.CellStyle = StyleDC
                    Next
                    For x = 5 To mxnum
                        col1 = rrow.CreateCell(x)
                        col1.CellStyle = StyleDRT2
                    Next
                    col1 = rrow.GetCell(0)
                    col1.SetCellValue(temp_strName & "小計:")
                    col1 = rrow.GetCell(5)
                    decTotalPrice = DataTablemain.AsEnumerable().Where(Function(x) x("據點代碼") = temp_cit).Sum(Function(x) CDBL_X(x("Qty")))
                    col1.SetCellValue(FormatRound(CDBL_X(decTotalPrice), False, False))
                    col1 = rrow.GetCell(7)
                    decTotalPrice = DataTablemain.AsEnumerable().Where(Function(x) x("據點代碼") = temp_cit).Sum(Function(x) CDBL_X(x("Amt")))
                    col1.SetCellValue(FormatRound(CDBL_X(decTotalPrice), False, False))

                    col1 = rrow.GetCell(8)
                    decTotalPrice = DataTablemain.AsEnumerable().Where(Function(x) x("據點代碼") = temp_cit).Sum(Function(x) CDBL_X(x("平台費用")))
                    col1.SetCellValue(FormatRound(CDBL_X(decTotalPrice), False, False))

                    col1 = rrow.GetCell(11)
                    decTotalPrice = DataTablemain.AsEnumerable().Where(Function(x) x("據點代碼") = temp_cit).Sum(Function(x) CDBL_X(x("平均成本")))
                    col1.SetCellValue(FormatRound(CDBL_X(decTotalPrice), False, False))

                    col1 = rrow.GetCell(12)
                    decTotalPrice = DataTablemain.AsEnumerable().Where(Function(x) x("據點代碼") = temp_cit).Sum(Function(x) CDBL_X(x("毛利")))
                    col1.SetCellValue(FormatRound(CDBL_X(decTotalPrice), False, False))

                End If

                intcount = intcount + 1
                intRow = intRow + 1
                ' A new row is created after every record, so one blank row sits between the last
                ' subtotal and the grand total.
                rrow = sheet.CreateRow(intRow)
            Next

            ' The grand total is placed two rows further down and sums every row regardless of
            ' site.
            intRow = intRow + 2
            rrow = sheet.CreateRow(intRow)
            For x = 0 To 4
                col1 = rrow.CreateCell(x)
                col1.CellStyle = StyleDC
            Next
            For x = 5 To mxnum
                col1 = rrow.CreateCell(x)
                col1.CellStyle = StyleDRT2
            Next
            col1 = rrow.GetCell(0)
            col1.SetCellValue("合計:")
            col1 = rrow.GetCell(5)
            decTotalPrice = DataTablemain.AsEnumerable().Sum(Function(x) CDBL_X(x("Qty")))
            col1.SetCellValue(FormatRound(CDBL_X(decTotalPrice), False, False))
            col1 = rrow.GetCell(7)
            decTotalPrice = DataTablemain.AsEnumerable().Sum(Function(x) CDBL_X(x("Amt")))
            col1.SetCellValue(FormatRound(CDBL_X(decTotalPrice), False, False))

            col1 = rrow.GetCell(8)
            decTotalPrice = DataTablemain.AsEnumerable().Sum(Function(x) CDBL_X(x("平台費用")))
            col1.SetCellValue(FormatRound(CDBL_X(decTotalPrice), False, False))

            col1 = rrow.GetCell(11)
            decTotalPrice = DataTablemain.AsEnumerable().Sum(Function(x) CDBL_X(x("平均成本")))
            col1.SetCellValue(FormatRound(CDBL_X(decTotalPrice), False, False))

            col1 = rrow.GetCell(12)
            decTotalPrice = DataTablemain.AsEnumerable().Sum(Function(x) CDBL_X(x("毛利")))
            col1.SetCellValue(FormatRound(CDBL_X(decTotalPrice), False, False))

            With sheet
                '----------------列印紙張
                .PrintSetup.PaperSize = 9   'A4 
                .PrintSetup.Landscape = True '橫印 決定是否直印
                '----------------列印倍率
                .VerticallyCenter = False
                .HorizontallyCenter = True

                .PrintSetup.FitWidth = 1
                .PrintSetup.FitHeight = 1
                ' With FitToPage off, the FitWidth/FitHeight values do not apply and the 100%
                ' Scale decides the printed size.
                .FitToPage = False
                .PrintSetup.Scale = 100   '列印倍率 %
                '------------------設定行寬 符合內容--------起
                .DisplayGridlines = True
                .IsPrintGridlines = False '顯示但不印刷
                .SetMargin(NPOI.SS.UserModel.MarginType.TopMargin, 0.3) '0.3 
                .SetMargin(NPOI.SS.UserModel.MarginType.LeftMargin, 0.3)
                .SetMargin(NPOI.SS.UserModel.MarginType.RightMargin, 0.3)
                .SetMargin(NPOI.SS.UserModel.MarginType.BottomMargin, 0.3)


                '-------------------先設定單號欄 
                sheet.SetColumnWidth(0, 256 * 14)
                sheet.SetColumnWidth(1, 256 * 13)
                sheet.SetColumnWidth(2, 256 * 14)
                sheet.SetColumnWidth(3, 45 * 256)
                sheet.SetColumnWidth(4, 42 * 256)
                sheet.SetColumnWidth(5, 10 * 256)
                sheet.SetColumnWidth(6, 10 * 256)
                sheet.SetColumnWidth(7, 10 * 256)
                sheet.SetColumnWidth(8, 10 * 256)
                sheet.SetColumnWidth(9, 13 * 256)
                sheet.SetColumnWidth(10, 14 * 256)

                ' The optional groups are hidden with width 0 rather than left out. This keeps
                ' every column index fixed for the code that writes the cells.
                If ckCosts.Checked Then
                    sheet.SetColumnWidth(11, 10 * 256)
                    sheet.SetColumnWidth(12, 10 * 256)
                    sheet.SetColumnWidth(13, 10 * 256)
                Else
                    sheet.SetColumnWidth(11, 0 * 256)
                    sheet.SetColumnWidth(12, 0 * 256)
                    sheet.SetColumnWidth(13, 0 * 256)
                End If
                If CkprnTBB005.Checked Then
                    sheet.SetColumnWidth(14, 10 * 256)
                    sheet.SetColumnWidth(15, 10 * 256)
                    sheet.SetColumnWidth(16, 10 * 256)
                Else
                    sheet.SetColumnWidth(14, 0 * 256)
                    sheet.SetColumnWidth(15, 0 * 256)
                    sheet.SetColumnWidth(16, 0 * 256)
                End If
                If ckPrnPs.Checked Then
                    sheet.SetColumnWidth(17, 15 * 256)
                Else
                    sheet.SetColumnWidth(17, 0 * 256)
                End If

            End With

            ' The workbook is written to memory first, then copied to a file.
            workbook.Write(ms)
            ms.Flush()
            ms.Position = 0

            Dim data As Byte() = ms.ToArray()
            ' The name is the time down to milliseconds (17 digits) under Apppath\TEMP.
            ' FileMode.Create overwrites a file of the same name, and the TEMP folder must already
            ' exist.
            strCon = Apppath & String.Format("\TEMP\{0}.xls", Format(Now(), "yyyyMMddHHmmssfff"))
            Dim fs As New System.IO.FileStream(strCon, System.IO.FileMode.Create)
            fs.Write(data, 0, data.Length)
            fs.Flush()
            fs.Close()

            'Excel檔打開
            Dim strRunErr As String = ""
            ' If Excel cannot be opened, the error text is raised into the Catch below and shown
            ' in a message box.
            If Not pub_open_prnExcel(X1, strCon, strRunErr) Then
                Err.Description = strRunErr
                Err.Raise(1)
            End If

        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            GC.Collect()
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Replaces any single-item choice with a multi-item selection. Clearing TxtItem also blanks TL
    ''' through its TextChanged handler.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim strKeep() As String = Nothing
        Dim strArr As String = ""       '是否多選顯示key
        Dim strGetfontS As Boolean = False
        Dim strGetfontS_Select As String = ""


        Try
            TxtItem2.Text = ""
            TxtItem2.Tag = ""
            TxtItem2.BackColor = UnLockColor
            TxtItem.Text = ""

            ' strKeep is returned ByRef. If it stays Nothing, strKeep.Length throws, and the Catch
            ' hides and empties TxtItem2.
            frmItemSelectAll.gHelp(strKeep, "0", "2", "", strArr, PuWarehouse, False, "", Me, Nothing, False, "", False)

            If strKeep.Length > 0 Then
                ' A blank first key discards the whole selection. Otherwise each key is wrapped by
                ' SqlInsert, joined with commas, and the trailing comma is removed.
                If Trim(strKeep(0)) <> "" Then
                    For I As Integer = 0 To strKeep.Length - 1
                        strGetfontS_Select &= String.Format("{0},", SqlInsert(strKeep(I), False))
                        strGetfontS = True
                    Next
                End If
            End If
            If strGetfontS_Select.Length > 0 Then
                strGetfontS_Select = strGetfontS_Select.Substring(0, strGetfontS_Select.Length - 1)
            End If
            ' The same quoted list goes to Tag and Text. Button1_Click reads it back through
            ' gItemeAll_PrnfromGetvalue, and only the report header strips the quotes.
            TxtItem2.Tag = strGetfontS_Select
            TxtItem2.Text = strGetfontS_Select
            If strGetfontS Then
                ' When something was picked, TxtItem2 is placed exactly over TxtItem, so the list
                ' shows in place of the single-item box.
                TxtItem2.Visible = True
                TxtItem2.Left = TxtItem.Left
                TxtItem2.Top = TxtItem.Top
                TxtItem2.Width = TxtItem.Width
            End If
        Catch ex As Exception
            TxtItem2.Visible = False
            TxtItem2.Tag = ""
            TxtItem2.Text = ""

        End Try

    End Sub
End Class
