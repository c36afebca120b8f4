' Part of the customer item list print form. Double-click and Enter handlers fill code text boxes
' and their name labels from lookup dialogs or a direct query, and TextChanged handlers blank a
' label whenever its box is emptied. chtxt and chtxt2 turn the grouping kind picked in
' ComboBoxkind into a key caption and a name caption, several of which match column aliases
' created by compstring_item. compstring_item gathers the report rows in steps that must run in
' order: it creates temp table t1 from sales lines, may overwrite t1's cost and profit from
' component data, may append service lines, and then copies t1 plus related sales returns into
' temp table t2. The date boxes, ComboWarehouse, ComboC46, ckPrnS and TxtC02 all steer those
' queries.
Imports EzTooL.MBastIn
Imports EzTooL.MPrint

Imports System.Text
Partial Public Class prnCusomerItemList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the shared help list with permission key k1, function key k3, no extra filter and
    ''' ComboWarehouse as scope. The result is split on "|_|": the first field becomes the code in
    ''' TxtC05 and the second its label. A blank result leaves both controls untouched.
    ''' </summary>
    Private Sub TxtC04_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC04.DoubleClick

        Dim aryColsName As String
        Dim k1 As String = "1"              '權限控管
        Dim k3 As String = "1.2"             '作業認証
        Dim COrder As String = ""       '預設欄位,外部查詢
        Dim SelStr As String = ""     '預設欄位,外部查詢
        Dim WhereStr As String = "" '外部查詢條件
        Dim OrderStr As String = ""     '外部查詢之排序
        Dim AllQry As Boolean = True '新舊版本要分別處理
        Dim AryItem() As String         '儲存傳回項目
        aryColsName = ShowHelp.GetHelp(k1, k3, SelStr, COrder, WhereStr, OrderStr, AllQry, ComboWarehouse, "", "")
        If aryColsName.Trim <> "" Then
            AryItem = Split(aryColsName, "|_|")
            TxtC05.Text = AryItem(0)
            LabC05.Text = AryItem(1)
        End If


    End Sub

    ''' <summary>
    ''' Clearing ckPrnS empties the TxtC05 code and the LabC05 label; checking it changes nothing.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        '列印顧客軟刪除資料
        If ckPrnS.Checked = False Then
            TxtC05.Text = ""
            LabC05.Text = ""
        End If
    End Sub

   
    ''' <summary>
    ''' Runs the query dialog behind Fun_App.cusqryhead. When Open_Ok comes back True, aryItem(1) is
    ''' taken as the code and aryItem(2) as the name; otherwise txtC04 and LabC04 are both cleared.
    ''' </summary>
    Private Sub TextBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim strKey() As String = Nothing
        Dim strData() As Double = Nothing
        Dim aryItem() As String = Nothing
        Dim aryColWidth() As String = Nothing
        Dim dt As New DataTable
        Dim Open_Ok As Boolean = False
        Dim WhereStr As String = ""
        Dim OrderStr As String = ""
        Dim FrmS As System.Windows.Forms.Form = Nothing

        Fun_App.cusqryhead(strKey, strData, aryItem, aryColWidth, Open_Ok, WhereStr, OrderStr, FrmS, Nothing, Nothing, "", False, False, "")

        If Open_Ok = True Then
            txtC04.Text = aryItem(1)
            LabC04.Text = aryItem(2)
        Else
            txtC04.Text = ""
            LabC04.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Maps the grouping kind in ComboBoxkind to the caption of its key column. Captions such as
    ''' 顧客代碼 and 交易月份 are the same aliases that compstring_item gives to temp table columns.
    ''' SelectedValue is compared with strings, so the 'A' kind is matched as "10", and an unmatched
    ''' or empty value falls back to 顧客代碼. For example, kind "3" gives 交易日期.
    ''' </summary>
    Private Function chtxt() As String
        Select Case ComboBoxkind.SelectedValue
            Case "0" '0:顧客
                chtxt = "顧客代碼"
            Case "1" '1:員工
                chtxt = "員工代碼"
            Case "2" '2:交易
                chtxt = "銷售單號"
            Case "3" '3:交易日期
                chtxt = "交易日期"
            Case "4" '4:交易
                chtxt = "交易月份"
            Case "5" '5:廠商
                chtxt = "廠商代碼"
            Case "6" '6:分類
                chtxt = "商品分類"

            Case "7" '7:部門
                chtxt = "部門代碼"
            Case "8" '8:據點
                chtxt = "據點代碼"
            Case "9" '9:顧客類別
                chtxt = "顧客類別"
            Case "10" 'A:商品
                chtxt = "商品名稱"
            Case Else
                chtxt = "顧客代碼"
        End Select


    End Function
    ''' <summary>
    ''' Returns the name caption that pairs with chtxt's key for the same kind. Kinds 2, 3, 4 and 10
    ''' return an empty string, so those kinds have no paired name caption. The fallback is 顧客名稱,
    ''' matching chtxt's default of 顧客代碼.
    ''' </summary>
    Private Function chtxt2() As String
        Select Case ComboBoxkind.SelectedValue
            Case "0" '0:顧客
                chtxt2 = "顧客名稱"
            Case "1" '1:員工
                chtxt2 = "員工名稱"
            Case "2" '2:交易
                chtxt2 = ""
            Case "3" '3:交易日期
                chtxt2 = ""
            Case "4" '4:交易
                chtxt2 = ""
            Case "5" '5:廠商
                chtxt2 = "廠商名稱"
            Case "6" '6:分類
                chtxt2 = "分類名稱"
            Case "7" '7:部門
                chtxt2 = "部門名稱"
            Case "8" '8:據點
                chtxt2 = "據點名稱"
            Case "9" '9:顧客類別
                chtxt2 = "顧客類別名稱"
            Case "10" 'A:商品
                chtxt2 = ""
            Case Else
                chtxt2 = "顧客名稱"
        End Select


    End Function

    ''' <summary>
    ''' ckPrnPs is shown only while RadioButton1 is not selected.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            Me.ckPrnPs.Visible = False
        Else
            Me.ckPrnPs.Visible = True
        End If
    End Sub

  
    ''------廠商----------------       
    Private Sub TxtC02_DoubleClick( sender As Object,  e As System.EventArgs) Handles TxtC02.DoubleClick
        Dim strlanguageText As String = "" '語法內容
        Dim strAryHead() As String = Nothing        '儲存抬頭
        Dim aryData() As Double = Nothing           '寬度
        Dim aryItem() As String = Nothing           '傳回
        Dim ColumnsName() As String = Nothing
        Dim FindOk As Boolean = False           '是否有找到
        Dim SelStr As String = ""
        Dim AllQry As Boolean = False

        ' The text looked up by key 1298 is passed to the dialog as its first argument.
        strlanguageText = MBastIn.LanguageText("1298", "")
        ' The arrays are sized to index 3 so that slots 1 to 3 line up with the three selected
        ' columns A01, C01 and C02; slot 0 stays unused.
        ReDim strAryHead(3)
        ReDim aryData(3)
        ReDim aryItem(3)
        ReDim ColumnsName(3)
        strAryHead(1) = fw("代碼")
        ' Widths are written as the string "1" and converted to Double on assignment.
        aryData(1) = "1"
        strAryHead(2) = fw("名稱")
        aryData(2) = "1"
        strAryHead(3) = fw("簡稱")
        aryData(3) = "1"
        SelStr = " Select  a.A01,a.C01,a.C02 "
        SelStr = SelStr & " From TBA006 a Where 1=1 "
        ' Only TBA006 rows with C19 = 'A' are offered in the list, sorted by A01.
        SelStr = SelStr & " and a.C19='A' "
        SelStr = SelStr & " order by a.A01  "
        With frmSupplierQuest
            ' gHelp reports whether a row was picked and fills aryItem in column order.
            FindOk = .gHelp(strlanguageText, SelStr, strAryHead, aryData, aryItem, ColumnsName, "A", AllQry)
        End With
        If FindOk Then
            ' aryItem(3) is the third selected column, a.C02, so the label shows the same field
            ' that getC02Data writes there.
            Me.TxtC02.Text = aryItem(1)
            Me.lblC02.Text = aryItem(3)
        Else
            Me.TxtC02.Text = ""
            Me.lblC02.Text = ""
        End If
    End Sub

    Private Sub TxtC02_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC02.KeyPress
        ' Only the Enter key triggers the direct lookup; other keys type normally.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            getC02Data((Me.TxtC02.Text.Trim))
        End If
    End Sub

    ''' <summary>
    ''' Resolves a typed keyword to one TBA006 row. Ft_Like builds a condition for A01, then
    ''' conditions for C01 and C02 joined with "or", so a match on any of the three fields counts.
    ''' TOP 1 has no ORDER BY, so when several rows match, the database decides which one comes
    ''' back. Unlike the double-click list, no C19 filter is applied here.
    ''' </summary>
    Private Sub getC02Data(ByVal strKW As String)
        Dim getData As New DataTable
        Dim strSql As String = ""


        strSql = "select top 1 a.A01,a.C02 from  TBA006 a " & _
        " where " & MLogin.Ft_Like("", "a.A01", strKW) & _
        MLogin.Ft_Like("or", "a.C01", strKW) & _
        MLogin.Ft_Like("or", "a.C02", strKW)
        If Fun_GetData(AdoConn1, strSql, getData, False) = True Then
            If getData IsNot Nothing Then
                ' When nothing matches, only the label is blanked and the typed text stays in
                ' TxtC02. If the query fails or returns no table, both controls are left as they
                ' were.
                If getData.Rows.Count > 0 Then
                    Me.TxtC02.Text = getData.Rows(0).Item(0).ToString
                    Me.lblC02.Text = getData.Rows(0).Item(1).ToString
                Else
                    Me.lblC02.Text = ""
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps the label from showing a stale name once the code box is emptied; txtC04 and TxtC05
    ''' follow the same rule below.
    ''' </summary>
    Private Sub TxtC02_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC02.TextChanged
        If Me.TxtC02.Text.Trim = "" Then
            Me.lblC02.Text = ""
        End If
    End Sub


    Private Sub txtC04_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC04.TextChanged
        If txtC04.Text.Trim = "" Then
            LabC04.Text = ""
        End If
    End Sub

    Private Sub TxtC05_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC05.TextChanged
        If Me.TxtC05.Text.Trim = "" Then
            Me.LabC05.Text = ""
        End If

    End Sub

#Region "處理顧客資料的Function"

    ''' <summary>
    ''' Builds the report data as temp tables on AdoConn1. An error text from the component cost
    ''' query is turned into a raised error, which stops the remaining steps.
    ''' </summary>
    Private Sub compstring_item()
        Dim SumSql As New StringBuilder
        Dim ErrStr As String = ""
        Dim SqlStr As String = ""

        SqlStr = ""
        ' SELECT INTO creates t1 with column types taken from this select list. Each alias here
        ' becomes a column that the later update, the insert and the t2 union refer to by name.
        SqlStr = SqlStr & " select a1.* into " & Ft_Tb("t1")
        SqlStr = SqlStr & " from ("
        SqlStr = SqlStr & " select " & Ft_IIF_Isnull("b.C05", "''") & " as 員工代碼," & Ft_IIF_Isnull("e.C02", "''") & " as 員工名稱,"
        SqlStr = SqlStr & Ft_IIF_Isnull("a.C04", "''") & " as 顧客代碼," & Ft_IIF_Isnull("d.C02", "''") & " as 顧客名稱,a.A01 as 銷售單號,"
        SqlStr = SqlStr & Ft_IIF_Isnull("d.C42", "''") & " as 顧客類別," & Ft_IIF_Isnull("h.C01", "''") & " as 顧客類別名稱,"
        ' Sales lines have no return number, so twelve spaces fill 銷退單號. The literal also gives
        ' the created column a character type and width.
        SqlStr = SqlStr & " '            ' AS 銷退單號,a.C01 as 交易日期,b.C01 as 商品代碼,c.C01 as 商品名稱,b.C02 as 數量,b.C03 as 單價,b.C04 as 小計"
        ' The line remark b.C11 and the header remark a.C03 are joined with a space and cut to 255
        ' characters.
        SqlStr = SqlStr & ",b.C06 as 折扣," & Ft_IIF_Isnull("f.C01", "''") & " as 單位,left(b.C11+' '+a.C03,255) as 備註,b.C17 as 配組"
        ' The first seven characters of the date text form the month key used when grouping by
        ' 交易月份.
        SqlStr = SqlStr & ",left(a.C01,7) as 交易月份,c.C04 as 商品分類,"
        SqlStr = SqlStr & Ft_IIF_Isnull("g.C01", "''") & " as 分類名稱," & Ft_IIF_Isnull("e.C31", "''") & " as 部門代碼,a.C43 as 據點代碼,"
        ' With PuC883 "B", cost comes from the item row's c.C34; otherwise it comes from the
        ' line's own b.C27. Either way it is rounded to intRound places and multiplied by
        ' quantity. Lines whose b.C11 equals PuPOS提貨券名稱 get 0 cost and 0 profit. Example: unit
        ' cost 12.344, intRound 2, quantity 3 and subtotal 50 give 平均成本 37.02 and 毛利 12.98.
        If PuC883 = "B" Then
            SqlStr = SqlStr & Ft_IIF("b.C11='" & PuPOS提貨券名稱 & "'", "0", "(round(c.C34," & intRound & ")*b.C02)") & " as 平均成本,"
            SqlStr = SqlStr & Ft_IIF("b.C11='" & PuPOS提貨券名稱 & "'", "0", "(b.C04-(round(c.C34," & intRound & ")*b.C02))") & " as 毛利,"
        Else
            SqlStr = SqlStr & Ft_IIF("b.C11='" & PuPOS提貨券名稱 & "'", "0", "(round(b.C27," & intRound & ")*b.C02)") & " as 平均成本,"
            SqlStr = SqlStr & Ft_IIF("b.C11='" & PuPOS提貨券名稱 & "'", "0", "(b.C04-(round(b.C27," & intRound & ")*b.C02))") & " as 毛利,"
        End If
        ' 毛利率 is set to 0 here, and no statement in this method fills it.
        SqlStr = SqlStr & "0 as 毛利率,"
        SqlStr = SqlStr & "'I' as 單據類別," & Ft_IIF_Isnull("b.C18", "''") & " as 摘要"
        SqlStr = SqlStr & " from (((((((TBB009 a inner join TBB011 b on a.A01=b.A01 and a.A02=b.A02)"
        SqlStr = SqlStr & " inner join TBA011 c on b.C01=c.A01)"
        SqlStr = SqlStr & " left join TBA037 d on a.C04 = d.A01)"
        SqlStr = SqlStr & " left join TBA007 e on b.C05 = e.A01)"
        SqlStr = SqlStr & " left join TBA105 f on c.C07 = f.A01)"
        SqlStr = SqlStr & " left join TBA013 g on c.C04 = g.A01)"
        SqlStr = SqlStr & " left join TBA011PrTy h on d.C42=h.A01)"
        ' The date bounds are compared as text after any single quote in them is doubled.
        SqlStr = SqlStr & " where a.C01 between '" & TxtDay1.Text.Replace("'", "''") & "' and '" & TxtDay2.Text.Replace("'", "''") & "'"
        ' The warehouse and ComboC46 filters apply only when their selection is not blank.
        If ComboWarehouse.SelectedValue.ToString().Trim() <> "" Then
            SqlStr = SqlStr & " and a.C43=" & SqlInsert(Me.ComboWarehouse.SelectedValue, False)
        End If
        If Trim(Me.ComboC46.SelectedValue) <> "" Then _
                    SqlStr = SqlStr & " and a.C46=" & SqlInsert(ComboC46.SelectedValue, False)
        SqlStr = SqlStr & " ) as a1"

        ' Runs on AdoConn1's shared command object, so t1 exists before any of the following steps
        ' touch it.
        AdoConn1.objCmd.CommandText = SqlStr
        AdoConn1.objCmd.ExecuteNonQuery()


        ' In "B" mode, items that appear in TBA151 with C09 = 'T' have their cost replaced by the
        ' summed cost of their TBA153 component lines. This overwrites the values the first query
        ' computed.
        If PuC883 = "B" Then  '計算平均成本
            Dim codeStr As String
            '建立暫存TABLE1
            Dim tbItemCost As New DataTable
            Dim ItemCostValue As Double
            Dim ItemSumDR As DataRow
            codeStr = ""

            ' A derived table of the distinct item codes in t1 limits the component query to items
            ' that are present in t1.
            codeStr = "(select 商品代碼 from " & Ft_Tb("t1") & " group by 商品代碼)"
            '帶出品項
            SqlStr = " Select a.C03 As itemid,sum(b.C02*c.C34) As 成本 from (((TBA151 a"
            SqlStr = SqlStr & " inner join TBA153 b on a.A01=b.A01)"
            SqlStr = SqlStr & " inner join TBA011 c on b.C04=c.A01)"
            SqlStr = SqlStr & " inner join " & codeStr & " d on a.C03=d.商品代碼)"
            SqlStr = SqlStr & " where a.C09 ='T'"
            ' Grouping by a.A01 as well as a.C03 can yield several rows for one item; each row
            ' produces its own update, and the last one run stands. Example: components 2 × 5 and
            ' 1 × 3 give 成本 13.
            SqlStr = SqlStr & " group by a.A01,a.C03"
            tbItemCost = New DataTable
            tbItemCost = AdoConn1.GetDataTable(AdoConn1, SqlStr, ErrStr)
            ' A non-empty error text is raised as an error, which leaves t1 in place without the
            ' cost update.
            If ErrStr.Trim <> "" Then
                Err.Description = ErrStr
                Err.Raise(1)
            End If

            SumSql.Clear()
            For Each ItemSumDR In tbItemCost.Rows
                ' CDBL_X converts the cost text to a number, which is then written into the SQL
                ' text itself.
                ItemCostValue = CDBL_X(ItemSumDR("成本").ToString)
                '抓取品項
                SqlStr = "update " & Ft_Tb("t1") & " set "
                ' This uses the same rounding rule as the first query. With 成本 13 and 數量 4 the row
                ' gets 平均成本 52, and for 小計 80 it gets 毛利 28.
                SqlStr = SqlStr & "平均成本=(round(" & ItemCostValue & "," & intRound & ")*數量)"
                SqlStr = SqlStr & ",毛利=(小計-(round(" & ItemCostValue & "," & intRound & ")*數量)) "
                SqlStr = SqlStr & String.Format(" where 商品代碼={0}", SqlInsert(ItemSumDR("itemid").ToString, False))
                SumSql.AppendLine(SqlStr)
            Next
            ' All the updates are gathered in SumSql and sent in one Exec_SqlMSAC call.
            Exec_SqlMSAC(AdoConn1, SumSql, False, Nothing, Nothing)
            SumSql.Clear()
        End If
        '2012/10/30--------------------------
        If ckPrnS.Checked = True And TxtC02.Text.Trim = "" Then



            ' Service lines are added only when ckPrnS is checked and TxtC02 is blank. The insert
            ' maps by position to the listed columns, so aliases such as 代碼 and 服務名稱 land in 商品代碼
            ' and 商品名稱. These rows carry '[服]' before the name, zero cost and profit, and type
            ' 'S'. The employee comes from b.C04 and the quantity from b.C22.
            SqlStr = " insert into " & Ft_Tb("t1")
            SqlStr = SqlStr & " (員工代碼,員工名稱,顧客代碼,顧客名稱,銷售單號,顧客類別,顧客類別名稱"
            SqlStr = SqlStr & ",銷退單號,交易日期,商品代碼,商品名稱,數量,單價,小計,折扣,單位,備註,配組"
            SqlStr = SqlStr & ",交易月份,商品分類,分類名稱,部門代碼,據點代碼,平均成本,毛利,毛利率,單據類別,摘要"
            SqlStr = SqlStr & ")"
            SqlStr = SqlStr & " select " & Ft_IIF_Isnull("b.C04", "''") & " as 員工代碼," & Ft_IIF_Isnull("e.C02", "''") & " as 員工名稱,"
            SqlStr = SqlStr & Ft_IIF_Isnull("a.C04", "''") & " as 顧客代碼," & Ft_IIF_Isnull("d.C02", "''") & " as 顧客名稱,a.A01 as 銷售單號,"
            SqlStr = SqlStr & Ft_IIF_Isnull("d.C42", "''") & " as 顧客類別," & Ft_IIF_Isnull("h.C01", "''") & " as 顧客類別名稱,"
            SqlStr = SqlStr & " '            ' AS 銷退單號,a.C01 as 交易日期,b.C01 as 代碼,'[服]'+c.C01 as 服務名稱,b.C22 as 數量,b.C02 as 單價,b.C03 as 小計,b.C07 as 折扣,'' as 單位,left(b.C18+' '+a.C03,255) as 備註,b.C24 as 配組,left(a.C01,7) as 交易月份,c.C04 as 商品分類,"
            SqlStr = SqlStr & Ft_IIF_Isnull("g.C01", "''") & " as 分類名稱," & Ft_IIF_Isnull("e.C31", "''") & " as 部門代碼,a.C43 as 據點代碼,"
            SqlStr = SqlStr & "0 as 平均成本,"
            SqlStr = SqlStr & "0 as 毛利,"
            SqlStr = SqlStr & "0 as 毛利率,"
            SqlStr = SqlStr & "'S' as 單據類別," & Ft_IIF_Isnull("b.C14", "''") & " as 摘要"
            ' Uses the same header table TBB009 and the same filters as the first query, but the
            ' detail rows come from TBB010 and the categories from TBA014.
            SqlStr = SqlStr & " from ((((((TBB009 a inner join TBB010 b on a.A01=b.A01 and a.A02=b.A02)"
            SqlStr = SqlStr & " inner join TBA015 c on b.C01= c.A01) "
            SqlStr = SqlStr & " left join TBA037 d on a.C04 = d.A01)"
            SqlStr = SqlStr & " left join TBA007 e on b.C04 = e.A01)"
            SqlStr = SqlStr & " left join TBA014 g on c.C04 = g.A01)"
            SqlStr = SqlStr & " left join TBA011PrTy h on d.C42=h.A01)"
            SqlStr = SqlStr & " where a.C01 between '" & TxtDay1.Text.Replace("'", "''") & "' and '" & TxtDay2.Text.Replace("'", "''") & "'"
            If ComboWarehouse.SelectedValue.ToString().Trim() <> "" Then
                SqlStr = SqlStr & " and a.C43=" & SqlInsert(Me.ComboWarehouse.SelectedValue, False)
            End If
            If Trim(Me.ComboC46.SelectedValue) <> "" Then _
                        SqlStr = SqlStr & " and a.C46=" & SqlInsert(ComboC46.SelectedValue, False)
            AdoConn1.objCmd.CommandText = SqlStr
            AdoConn1.objCmd.ExecuteNonQuery()
        End If
        '------------------------------

        '23.收集資料
        SqlStr = ""
        ' t2 is the final row set: all t1 rows, then return lines tied to a sale in t1, then the
        ' other return lines in the date range. The t1 branch lists its columns explicitly so the
        ' union lines up by position.
        SqlStr = SqlStr & " select a1.* into " & Ft_TableTemp("t2")
        SqlStr = SqlStr & " from ("
        SqlStr = SqlStr & " select a.員工代碼,a.員工名稱,a.顧客代碼,a.顧客名稱,a.銷售單號,a.顧客類別,a.顧客類別名稱,a.銷退單號,"
        SqlStr = SqlStr & " a.交易日期,a.商品代碼,a.商品名稱,a.數量,a.單價,a.小計,a.折扣,a.單位,a.備註,"
        SqlStr = SqlStr & " a.配組,a.交易月份,a.商品分類,a.分類名稱,a.部門代碼,a.據點代碼,"
        SqlStr = SqlStr & " a.平均成本,a.毛利,a.毛利率,a.單據類別,a.摘要 from " & Ft_TableTemp("t1") & " a"
        SqlStr = SqlStr & " union all"
        SqlStr = SqlStr & " select " & Ft_IIF_Isnull("b.C05", "''") & " as 員工代碼," & Ft_IIF_Isnull("e.C02", "''") & " as 員工名稱,"
        SqlStr = SqlStr & Ft_IIF_Isnull("a.C04", "''") & " as 顧客代碼," & Ft_IIF_Isnull("d.C02", "''") & " as 顧客名稱,"
        ' A return's original sale number a.C33 fills 銷售單號, which keeps the return next to that
        ' sale; the return's own number goes to 銷退單號.
        SqlStr = SqlStr & Ft_IIF_Isnull("a.C33", "''") & " as 銷售單號,"
        SqlStr = SqlStr & Ft_IIF_Isnull("d.C42", "''") & " as 顧客類別," & Ft_IIF_Isnull("h.C01", "''") & " as 顧客類別名稱,"
        ' Quantity and subtotal are negated so that returns subtract from totals. Example: 2 units
        ' returned for 100 at a rounded cost of 30 give 數量 -2, 小計 -100, 平均成本 -60 and 毛利 -40.
        SqlStr = SqlStr & " a.A01 as 銷退單號,a.C01 as 交易日期,b.C01 as 商品代碼,c.C01 as 商品名稱,(b.C02 * -1) as 數量,b.C03  as 單價,(b.C04 * -1) as 小計,b.C06 as 折扣," & Ft_IIF_Isnull("f.C01", "''") & " as 單位,a.C03 as 備註,b.C17 as 配組,left(a.C01,7) as 交易月份,c.C04 as 商品分類,"
        SqlStr = SqlStr & Ft_IIF_Isnull("g.C01", "''") & " as 分類名稱," & Ft_IIF_Isnull("e.C31", "''") & " as 部門代碼,a.C43 as 據點代碼,"
        ' Cost comes from the same source as in the sales query, but without the PuPOS提貨券名稱
        ' exception.
        If PuC883 = "B" Then
            SqlStr = SqlStr & "(round(c.C34," & intRound & ")*(b.C02 *-1)) as 平均成本,"
            SqlStr = SqlStr & "((b.C04 * -1)-(round(c.C34," & intRound & ")*(b.C02 *-1))) as 毛利,"
        Else
            SqlStr = SqlStr & "(round(b.C27," & intRound & ")*(b.C02 *-1)) as 平均成本,"
            SqlStr = SqlStr & "((b.C04 * -1)-(round(b.C27," & intRound & ")*(b.C02 *-1))) as 毛利,"
        End If
        SqlStr = SqlStr & "0 as 毛利率,"
        SqlStr = SqlStr & "'I' as 單據類別,'' as 摘要"
        SqlStr = SqlStr & " from (((((((TBB009R a  inner join TBB011R b on a.A01=b.A01 and a.A02=b.A02)"
        SqlStr = SqlStr & " inner  join TBA011 c on b.C01=c.A01)"
        SqlStr = SqlStr & " left join TBA037 d on a.C04 = d.A01)"
        SqlStr = SqlStr & " left join TBA007 e on b.C05 = e.A01)"
        SqlStr = SqlStr & " left join TBA105 f on c.C07 = f.A01)"
        SqlStr = SqlStr & " left join TBA013 g on c.C04 = g.A01)"
        SqlStr = SqlStr & " left join TBA011PrTy h on d.C42=h.A01)"
        ' This branch keeps returns whose original sale is in t1, whatever their own warehouse or
        ' ComboC46 value. Ft_IIF_Isnull turns a missing a.C33 into an empty string, so the IN and
        ' NOT IN tests give a definite result.
        SqlStr = SqlStr & " where " & Ft_IIF_Isnull("a.C33", "''") & " in (select distinct 銷售單號 from " & Ft_TableTemp("t1") & ") and a.C01 between '" & TxtDay1.Text.Replace("'", "''") & "' and '" & TxtDay2.Text.Replace("'", "''") & "'"
        SqlStr = SqlStr & " union all"
        SqlStr = SqlStr & " select " & Ft_IIF_Isnull("b.C05", "''") & " as 員工代碼," & Ft_IIF_Isnull("e.C02", "''") & " as 員工名稱,"
        SqlStr = SqlStr & Ft_IIF_Isnull("a.C04", "''") & " as 顧客代碼," & Ft_IIF_Isnull("d.C02", "''") & " as 顧客名稱,"
        SqlStr = SqlStr & Ft_IIF_Isnull("a.C33", "''") & " as 銷售單號,"
        SqlStr = SqlStr & Ft_IIF_Isnull("d.C42", "''") & " as 顧客類別," & Ft_IIF_Isnull("h.C01", "''") & " as 顧客類別名稱,"
        SqlStr = SqlStr & " a.A01 as 銷退單號,a.C01 as 交易日期,b.C01 as 商品代碼,c.C01 as 商品名稱,(b.C02 * -1) as 數量,b.C03 as 單價,(b.C04 * -1) as 小計,b.C06 as 折扣," & Ft_IIF_Isnull("f.C01", "''") & " as 單位,a.C03 as 備註,b.C17 as 配組,left(a.C01,7) as 交易月份,c.C04 as 商品分類,"
        SqlStr = SqlStr & Ft_IIF_Isnull("g.C01", "''") & " as 分類名稱," & Ft_IIF_Isnull("e.C31", "''") & " as 部門代碼,a.C43 as 據點代碼,"
        If PuC883 = "B" Then
            SqlStr = SqlStr & "(round(c.C34," & intRound & ")*(b.C02 *-1)) as 平均成本,"
            SqlStr = SqlStr & "((b.C04 * -1)-(round(c.C34," & intRound & ")*(b.C02*-1 ))) as 毛利,"
        Else
            SqlStr = SqlStr & "(round(b.C27," & intRound & ")*(b.C02 *-1)) as 平均成本,"
            SqlStr = SqlStr & "((b.C04 * -1)-(round(b.C27," & intRound & ")*(b.C02*-1 ))) as 毛利,"
        End If
        SqlStr = SqlStr & "0 as 毛利率,"
        SqlStr = SqlStr & "'I' as 單據類別,'' as 摘要"
        SqlStr = SqlStr & " from (((((((TBB009R a  inner join TBB011R b on a.A01=b.A01 and a.A02=b.A02)"
        SqlStr = SqlStr & " inner join TBA011 c on b.C01= c.A01)"
        SqlStr = SqlStr & " left join TBA037 d on a.C04 = d.A01)"
        SqlStr = SqlStr & " left join TBA007 e on b.C05 = e.A01)"
        SqlStr = SqlStr & " left join TBA105 f on c.C07 = f.A01) "
        SqlStr = SqlStr & " left join TBA013 g on c.C04 = g.A01)"
        SqlStr = SqlStr & " left join TBA011PrTy h on d.C42=h.A01)"
        ' Returns not tied to a t1 sale, including those with no original number, are taken when
        ' they fall in the date range.
        SqlStr = SqlStr & " where " & Ft_IIF_Isnull("a.C33", "''") & " not in (select distinct 銷售單號 from " & Ft_TableTemp("t1") & ") and a.C01 between '" & TxtDay1.Text.Replace("'", "''") & "' and '" & TxtDay2.Text.Replace("'", "''") & "'"
        ' These filters are appended after the last branch, so they limit only the unmatched
        ' returns; the t1 rows were already filtered when t1 was built.
        If ComboWarehouse.SelectedValue.ToString().Trim() <> "" Then
            SqlStr = SqlStr & " and a.C43=" & SqlInsert(Me.ComboWarehouse.SelectedValue, False)
        End If
        If Trim(Me.ComboC46.SelectedValue) <> "" Then _
                    SqlStr = SqlStr & " and a.C46=" & SqlInsert(ComboC46.SelectedValue, False)
        SqlStr = SqlStr & " ) as a1"
        AdoConn1.objCmd.CommandText = SqlStr
        AdoConn1.objCmd.ExecuteNonQuery()

    End Sub

#End Region
End Class
