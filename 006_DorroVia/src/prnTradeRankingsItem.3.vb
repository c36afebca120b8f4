' Builds an Excel (.xls) sheet that ranks products over a date range by net quantity or by net
' subtotal. The top-N list sits on the left and the bottom-N list on the right. subPrn2 first
' records the chosen filters as a parameter string. It then fills three temporary tables in order:
' t1 holds raw sale and return lines, t2 holds per-product net totals, and t3 holds every active
' product joined with those totals and its stock. Two sorted reads of t3 are capped at the txtNo
' count. Overall totals from t2 give the share columns. NPOI then writes both lists into shared
' rows, and the file is saved under TEMP and opened.
Imports EZTSlogic
Imports EZTDLL.Fun_App
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports System.IO

Partial Public Class prnTradeRankingsItem
    Inherits System.Windows.Forms.Form

#Region "Excel"
    ''' <summary>
    ''' Runs the whole export on the UI thread and reports every failure through ShowMsg in the
    ''' outer Catch. The later database and sheet steps depend on each other in sequence: t1 must
    ''' exist before t2, t2 before the totals and t3, and t3 before both ranked reads. The top
    ''' list's rows must exist before the bottom list writes into them.
    ''' </summary>
    Sub subPrn2()
        Dim tt As Integer
        Dim sqlA As String = ""
        Dim Std1, Std As String
        Dim sqlI As String = ""
        Dim dr, dr2, dr3 As DataTable
        dr = New DataTable
        dr2 = New DataTable
        dr3 = New DataTable
        Dim t(8) As Double
        Dim i As Integer
        Dim sT1 As String
        Dim vMnuTitle, GetData As String
        Dim vMnuTitle_itemT As String = ""
        Dim vMnuTitle_itemI As String = ""
        Dim vMnuTitle_SinvT As String = ""
        Dim vMnuTitle_SinvI As String = ""
        ' txtNo sets how many rows each ranked list keeps. Text that is not numeric resets it to
        ' 30, for example "abc" becomes "30". A value above 500000 also resets it to 30, for
        ' example "600000" becomes "30". This check runs before the Try, so a failure here is not
        ' caught by ShowMsg.
        If (Not IsNumeric(txtNo.Text.Trim())) Then
            txtNo.Text = "30"
        Else
            If (Convert.ToInt32(txtNo.Text.Trim()) > 500000) Then
                txtNo.Text = "30"
            End If
        End If
        ' The buttons are hidden so the export cannot be started twice while it runs. The Finally
        ' block shows them again and hides the progress bar, whether the export succeeds or fails.
        Try
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            cPrnNum = FormatData()

            Dim mPara As String
            ' vMnuTitle starts empty and is passed to TIT_AD together with the warehouse combo.
            ' Whatever text it holds afterwards is appended to both report titles below.
            vMnuTitle = ""
            Dim t1 As Boolean = TIT_AD(ComboWarehouse, vMnuTitle)

            ' Both calls fill their last two arguments. The itemT and itemI strings are later
            ' pasted straight into SQL "in (...)" lists, so they must already be formatted as list
            ' contents. The SinvT form appears only in the sheet header.
            Fun_App10.gItemTypeAll_PrnfromGetvalue(ComboType, TxtType, vMnuTitle_itemT, vMnuTitle_SinvT)
            Fun_App10.gItemeAll_PrnfromGetvalue(TxtItem, Txtitem2, vMnuTitle_itemI, vMnuTitle_SinvI)


            ' mPara becomes a "label:value" summary of the filters, with each entry ending in "|".
            ' For example, a visible warehouse and a date range give "據點:W|日期區間:d1~d2|…". It is
            ' passed to ReportSearch, and the form title is handed over with its "[Name]" tag
            ' removed.
            mPara = ""
            If ComboWarehouse.Visible Then
                mPara += "據點:" & ComboWarehouse.Text & "|"
            End If
            mPara = mPara & "日期區間:" & TxtDay1.Text & "~" & TxtDay2.Text & "|"
            If ComboEmp.Text.Trim() <> "" Then
                mPara += "服務員:" & ComboEmp.Text & "|"
            End If
            If txtNo.Text.Trim() <> "" Then
                mPara += "排行名次:" & txtNo.Text & "|"
            End If
            If TxtC.Text.Trim() <> "" Then
                mPara += "顧客:" & TxtC.Text & " " & LabC.Text & "|"
            End If
            ' When a type list was resolved, it is recorded. Otherwise the combo's display text is
            ' recorded, so the category entry is always present.
            If vMnuTitle_itemT <> "" Then
                mPara = mPara & "商品分類:" & vMnuTitle_itemT & "|"
            Else
                mPara = mPara & "商品分類:" & ComboType.Text & "|"
            End If

            ' Txtitem2 takes priority over TxtItem. Single quotes are stripped from it before it
            ' is recorded.
            If Txtitem2.Text.Trim() <> "" Then
                mPara += "商品:" & Txtitem2.Text.Replace("'", "") & "|"
            Else
                If (Me.TxtItem.Text.Trim() <> "") Then
                    mPara += "商品:" & TxtItem.Text & " " & TL.Text & "|"
                End If

            End If

            If TxtC02.Text.Trim() <> "" Then
                mPara += "廠商:" & TxtC02.Text & " " & lblC02.Text & "|"
            End If

            mPara += "排行方式:" & ComboLIST.Text & "|"
            ' The ranking basis and the optional exclusion modes are appended. Exclusion entries
            ' end with "," instead of "|", so the string may end with either separator.
            If (rb1.Checked) Then
                mPara += "排行依據:銷售量|"
                If (Me.CkRevomeZero.Checked Or Me.CkRevomeZero1.Checked) Then
                    mPara += "列印模式:"
                    If (Me.CkRevomeZero.Checked) Then
                        mPara += "排除銷售量為0,"
                    End If
                    If (Me.CkRevomeZero1.Checked) Then
                        mPara += "排除庫存為0,"
                    End If
                End If
            End If
            If (rb2.Checked) Then
                mPara += "排行依據:銷售額|"
                If (Me.CkRevomeZero.Checked Or Me.CkRevomeZero1.Checked) Then
                    mPara += "列印模式:"
                    If (Me.CkRevomeZero.Checked) Then
                        mPara += "排除銷售額為0,"
                    End If
                    If (Me.CkRevomeZero1.Checked) Then
                        mPara += "排除庫存為0,"
                    End If
                End If

            End If
            ' Drops the final separator character. For example, "...排行方式:X|" loses its last "|",
            ' and "...排除庫存為0," loses its last ",".
            If (CStr(mPara.Trim()) <> "") Then
                mPara = mPara.Substring(0, mPara.Length - 1)
            End If
            ReportSearch(Me.Name, Me.Text.Replace("[" & Me.Name & "]", ""), mPara)
            ' Std is the title of the bottom list (right block) and Std1 is the title of the top
            ' list (left block).
            Std = fw("《 滯 銷 商 品 排 行 榜 》") & vMnuTitle
            Std1 = fw("《 暢 銷 商 品 排 行 榜 》") & vMnuTitle
            GetData = ""

            ' GetData collects the filters applied to the four source queries. Alias a is the
            ' document header, b is the line and c is the TBA011 product row. Employee and
            ' warehouse values go through SqlInsert. The customer filter is built by
            ' MLogin.Ft_Like.
            If (Me.ComboWarehouse.SelectedValue.ToString().Trim() <> "") Then
                GetData = GetData & " and a.C43=" & SqlInsert(Me.ComboWarehouse.SelectedValue, False)
            End If
            If (Trim(Me.ComboEmp.SelectedValue) <> "") Then
                GetData = GetData + String.Format(" and a.C05={0}", SqlInsert(Me.ComboEmp.SelectedValue, False))
            End If
            If (Trim(TxtC.Text.Trim()) <> "") Then
                GetData = GetData + MLogin.Ft_Like("and", "a.C04", TxtC.Text)
            End If
            ' vMnuTitle_itemI and vMnuTitle_itemT are inserted without SqlInsert, because they are
            ' already complete list contents for "in (...)".
            If (Trim(vMnuTitle_itemI) <> "") Then
                GetData = GetData + String.Format(" and b.C01 in ({0})", vMnuTitle_itemI)
            End If
            If (Trim(vMnuTitle_itemT) <> "") Then
                GetData = GetData + String.Format(" and c.C04 in ({0})", vMnuTitle_itemT)
            End If
            ' Keeps only lines whose product has at least one TBA006Item row that links it (A02)
            ' to the code in TxtC02 (A01).
            If (Trim(TxtC02.Text.Trim()) <> "") Then
                GetData = GetData + String.Format(" and (select count(*) from TBA006Item x where x.A02 = b.C01 and x.A01={0}) <> 0 ", SqlInsert(TxtC02.Text.Trim(), False))
            End If
            ' Any leftover t1, t2 or t3 tables are dropped first, because the SELECT ... INTO
            ' statements below create these tables and cannot target a table that already exists.
            Exec_Sql(AdoConn1, "Drop table " + Ft_Tb("t1") + "", 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " + Ft_Tb("t2") + "", 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " + Ft_Tb("t3") + "", 0, False, "")

            sqlA = ""
            ' t1 is the union of four line sources. Each one carries the same 13 columns in the
            ' same order, as UNION ALL requires. Sale lines fill 數量, 訂價 and 小計; return lines fill
            ' the 退 columns. Non-applicable columns are zero-filled, so every row can be summed in
            ' a uniform way.
            sqlA = sqlA & " select a.* into " & Ft_Tb("t1")
            sqlA = sqlA & " from( "

            sqlA = sqlA & " select "
            sqlA = sqlA & Ft_IIF_Isnull("a.C04", "''") & " as 顧客,"
            sqlA = sqlA & Ft_IIF_Isnull("a.C05", "''") & " as 服務員,"

            sqlA = sqlA & " b.C01 as 商品代碼,"
            sqlA = sqlA & " c.C01 as 商品名稱,"

            sqlA = sqlA & " b.C02 as 數量,b.C03 as 訂價,b.C04 as 小計,"
            sqlA = sqlA & " 0     as 退數量,  0 as 退訂價,  0 as 退小計,"

            ' Cost is the product's C34 rounded to intRound places, multiplied by the line
            ' quantity. Profit is the line subtotal minus that cost. For example, with C34 rounded
            ' to 12.35, a quantity of 4 and a subtotal of 60, the cost is 49.4 and the profit is
            ' 10.6.
            sqlA = sqlA & "(round(c.C34," & intRound & ")*b.C02) as 平均成本,"
            sqlA = sqlA & "(b.C04-(round(c.C34," & intRound & ")*b.C02)) as 毛利,"
            sqlA = sqlA & " b.C04 as 銷售額"
            sqlA = sqlA & " from ((TBB009 a inner join TBB011 b on a.A01 = b.A01) "
            sqlA = sqlA & " inner join TBA011 c on b.C01 = c.A01) "
            ' Only rows whose C17 is empty on both the product and the line are used. The date
            ' filter is inclusive at both ends, through BETWEEN on the header's C01.
            sqlA = sqlA & " where c.C17='' and b.C17='' "
            sqlA = sqlA & String.Format(" and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
            sqlA = sqlA & GetData
            sqlA = sqlA & " union all "
            sqlA = sqlA & " select "
            sqlA = sqlA & Ft_IIF_Isnull("a.C04", "''") & " as 顧客,"
            sqlA = sqlA & Ft_IIF_Isnull("a.C05", "''") & " as 服務員,"

            sqlA = sqlA & " b.C01 as 商品代碼,c.C01 as 商品名稱,"
            sqlA = sqlA & " b.C02 as 數量,b.C03 as 訂價,b.C04 as 小計,"
            sqlA = sqlA & "     0 as 退數量,  0 as 退訂價,  0 as 退小計,"

            sqlA = sqlA & " 0 as 平均成本,"
            sqlA = sqlA & " 0 as 毛利,"
            sqlA = sqlA & " 0 as 銷售額"
            ' The TBB011GR lines add to quantity and subtotal only. Their cost, profit and 銷售額 are
            ' fixed at 0, so they affect the ranking and shares but not the margin figures. Here
            ' only the product's C17 is checked.
            sqlA = sqlA & " from ((TBB009 a inner join TBB011GR b on a.A01 = b.A01) inner join TBA011 c on b.C01 = c.A01) "
            sqlA = sqlA & " where c.C17='' "
            sqlA = sqlA & String.Format(" and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
            sqlA = sqlA & GetData
            sqlA = sqlA & " union all "
            sqlA = sqlA & " select "
            sqlA = sqlA & Ft_IIF_Isnull("a.C04", "''") & " as 顧客,"
            sqlA = sqlA & Ft_IIF_Isnull("a.C05", "''") & " as 服務員,"

            sqlA = sqlA & " b.C01 as 商品代碼,c.C01 as 商品名稱,"
            sqlA = sqlA & "     0 as 數量,      0 as 訂價,      0 as 小計,"
            sqlA = sqlA & " b.C02 as 退數量,b.C03 as 退訂價,b.C04 as 退小計,"

            ' Return lines negate cost, profit and 銷售額, so plain sums in t2 net them out. For
            ' example, returning the same 4 units from the example above adds -49.4 cost and -10.6
            ' profit, which gives a net of 0.
            sqlA = sqlA & "-(round(c.C34," & intRound & ")*b.C02) as 平均成本,"
            sqlA = sqlA & "-(b.C04-(round(c.C34," & intRound & ")*b.C02)) as 毛利,"
            sqlA = sqlA & "-b.C04 as 銷售額"

            sqlA = sqlA & " from ((TBB009R a inner join TBB011R b on a.A01 = b.A01) inner join TBA011 c on b.C01 = c.A01) "
            sqlA = sqlA & " where c.C17=''  and b.C17='' "
            sqlA = sqlA & String.Format(" and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
            sqlA = sqlA & GetData
            sqlA = sqlA & " union all "
            sqlA = sqlA & " select "
            sqlA = sqlA & Ft_IIF_Isnull("a.C04", "''") & " as 顧客,"
            sqlA = sqlA & Ft_IIF_Isnull("a.C05", "''") & " as 服務員,"

            sqlA = sqlA & " b.C01 as 商品代碼,c.C01 as 商品名稱,"
            sqlA = sqlA & "     0 as 數量,      0 as 訂價,      0 as 小計,"
            sqlA = sqlA & " b.C02 as 退數量,b.C03 as 退訂價,b.C04 as 退小計,"

            sqlA = sqlA & " 0 as 平均成本,"
            sqlA = sqlA & " 0 as 毛利,"
            sqlA = sqlA & " 0 as 銷售額"
            ' The TBB011RGR return lines fill only the 退 columns, with zero cost, profit and 銷售額,
            ' mirroring the TBB011GR branch.
            sqlA = sqlA & " from ((TBB009R a inner join TBB011RGR b on a.A01 = b.A01) inner join TBA011 c on b.C01 = c.A01) "
            sqlA = sqlA & " where c.C17='' "
            sqlA = sqlA & String.Format(" and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
            sqlA = sqlA & GetData
            ' The outer "select a.* ... as a" wraps the union so that SELECT INTO receives a
            ' single derived table.
            sqlA = sqlA & " ) as a "

            AdoConn1.objCmd.CommandText = sqlA
            AdoConn1.objCmd.ExecuteNonQuery()

            ' t2 holds one row per product code. Net quantity is summed 數量 minus summed 退數量; for
            ' example, 10 sold and 3 returned gives 7. Net 小計 is built the same way. Cost, profit
            ' and 銷售額 are already sign-adjusted, so they are plain sums. MAX picks a single name,
            ' price, customer and employee per product.
            sqlA = " select a.商品代碼, "
            sqlA = sqlA & Ft_IIF_ISnull_MAX("a.商品名稱", "''") & " as 商品名稱, "
            sqlA = sqlA & Ft_IIF_ISnull_Sum("a.數量") & "-" & Ft_IIF_ISnull_Sum("a.退數量") & " as 數量, "
            sqlA = sqlA & Ft_IIF_ISnull_MAX("a.訂價", "0") & " as 訂價, "
            sqlA = sqlA & Ft_IIF_ISnull_MAX("a.顧客", "0") & " as 顧客, "
            sqlA = sqlA & Ft_IIF_ISnull_MAX("a.服務員", "0") & " as 服務員, "
            sqlA = sqlA & Ft_IIF_ISnull_Sum("a.小計") & "-" & Ft_IIF_ISnull_Sum("a.退小計") & " as 小計,"

            sqlA = sqlA & Ft_IIF_ISnull_Sum("a.平均成本") & " as 平均成本, "
            sqlA = sqlA & Ft_IIF_ISnull_Sum("a.毛利") & " as 毛利,"
            sqlA = sqlA & Ft_IIF_ISnull_Sum("a.銷售額") & " as 銷售額 "
            sqlA = sqlA & " into  " & Ft_Tb("t2")
            sqlA = sqlA & " from  " & Ft_Tb("t1") & " a "
            sqlA = sqlA & " group by a.商品代碼 "

            AdoConn1.objCmd.CommandText = sqlA
            AdoConn1.objCmd.ExecuteNonQuery()

            ' The totals over t2 cover every product that had lines in the filtered range, not
            ' only the ones that reach the lists. The share columns are therefore fractions of the
            ' whole range. dr3 always has exactly one row because this is an ungrouped aggregate.
            sqlA = " select " & Ft_IIF_ISnull_Sum("a.數量") & " as 總數量, "
            sqlA = sqlA & Ft_IIF_ISnull_Sum("a.小計") & " as 總小計 "
            sqlA = sqlA & " from  " & Ft_TableTemp("t2") & " a "


            AdoConn1.objCmd.CommandText = sqlA

            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dr3)

            ' t3 starts from TBA011, so it lists every product with an empty C17, including those
            ' that never sold. The left joins and the null defaults give unsold products 0
            ' quantity and 0 subtotal, which is how they can appear in the bottom list. Stock
            ' comes from b.C01.
            sqlA = " select "
            sqlA = sqlA & " x.A01 AS 商品代碼,"
            sqlA = sqlA & " x.C01 as 商品名稱,"
            sqlA = sqlA & Ft_IIF_Isnull("b.C01", "0") & " as 庫存量,"
            sqlA = sqlA & Ft_IIF_Isnull("a.數量", "0") & " as 數量,"
            sqlA = sqlA & " 0 as 數量佔比, "
            sqlA = sqlA & " " & Ft_IIF_Isnull("a.小計", "0") & " as 小計,"
            sqlA = sqlA & " " & Ft_IIF_Isnull("a.顧客", "''") & " as 顧客,"
            sqlA = sqlA & " " & Ft_IIF_Isnull("a.服務員", "''") & " as 服務員,"
            sqlA = sqlA & " 0 as 小計佔比,x.C04 as 商品分類代碼,"

            sqlA = sqlA & Ft_IIF_Isnull("c.C01", "''") & " as 單位,"
            sqlA = sqlA & Ft_IIF_Isnull("a.平均成本", "0") & " as 平均成本, "
            sqlA = sqlA & Ft_IIF_Isnull("a.毛利", "0") & " as 毛利,"
            sqlA = sqlA & Ft_IIF_Isnull("a.銷售額", "0") & " as 銷售額,"
            sqlA = sqlA & Ft_Cdbl("0") & " as 毛利率"

            sqlA = sqlA & " into " & Ft_TableTemp("t3")
            ' The three left joins are nested in parentheses, which some database engines require
            ' when several joins are chained.
            sqlA = sqlA & " from (((TBA011 x left join " & Ft_Tb("t2") & " a on x.A01 = a.商品代碼) "
            sqlA = sqlA & " left join " & Ft_TBB5Sum(False) & " b on x.A01 = b.A01 )"
            sqlA = sqlA & " left join TBA105 c on x.C07=c.A01)"
            sqlA = sqlA & " where x.C17=''"
            ' This pass covers products with an empty C51 and uses Ft_TBB5Sum(False) for stock.
            ' The INSERT below adds products with a non-empty C51 using Ft_TBB5Sum(True), so
            ' together the two passes cover every product with an empty C17.
            sqlA = sqlA & " and x.C51=''"


            AdoConn1.objCmd.CommandText = sqlA
            AdoConn1.objCmd.ExecuteNonQuery()
            ' The column list and order must match the SELECT INTO above exactly, because the
            ' INSERT names no target columns.
            sqlA = " Insert into " & Ft_TableTemp("t3")
            sqlA = sqlA & " select "
            sqlA = sqlA & " x.A01 AS 商品代碼,"
            sqlA = sqlA & " x.C01 as 商品名稱,"
            sqlA = sqlA & Ft_IIF_Isnull("b.C01", "0") & " as 庫存量,"
            sqlA = sqlA & Ft_IIF_Isnull("a.數量", "0") & " as 數量,"
            sqlA = sqlA & " 0 as 數量佔比, "
            sqlA = sqlA & " " & Ft_IIF_Isnull("a.小計", "0") & " as 小計,"
            sqlA = sqlA & " " & Ft_IIF_Isnull("a.顧客", "''") & " as 顧客,"
            sqlA = sqlA & " " & Ft_IIF_Isnull("a.服務員", "''") & " as 服務員,"
            sqlA = sqlA & " 0 as 小計佔比,x.C04 as 商品分類代碼,"

            sqlA = sqlA & Ft_IIF_Isnull("c.C01", "''") & " as 單位 ,"
            sqlA = sqlA & Ft_IIF_Isnull("a.平均成本", "0") & " as 平均成本, "
            sqlA = sqlA & Ft_IIF_Isnull("a.毛利", "0") & " as 毛利 ,"
            sqlA = sqlA & Ft_IIF_Isnull("a.銷售額", "0") & " as 銷售額,"
            sqlA = sqlA & Ft_Cdbl("0") & " as 毛利率"

            sqlA = sqlA & " from (((TBA011 x left join " & Ft_Tb("t2") & " a on x.A01 = a.商品代碼) "
            sqlA = sqlA & " left join " & Ft_TBB5Sum(True) & " b on x.A01 = b.A01 )"
            sqlA = sqlA & " left join TBA105 c on x.C07=c.A01)"
            sqlA = sqlA & " where x.C17=''"
            sqlA = sqlA & " and x.C51<>''"


            AdoConn1.objCmd.CommandText = sqlA
            AdoConn1.objCmd.ExecuteNonQuery()

            ' The margin is a percentage rounded to two decimals. For example, a profit of 30 on
            ' 銷售額 of 120 gives round(0.25,4)*100 = 25. Rows with 銷售額 = 0 are skipped, which avoids
            ' division by zero and leaves their 毛利率 at its initial value.
            sqlA = " update " & Ft_TableTemp("t3") & " set 毛利率 =round(毛利/銷售額,4)*100 where 銷售額<>0"
            AdoConn1.objCmd.CommandText = sqlA
            AdoConn1.objCmd.ExecuteNonQuery()

            ' '' as 商品全名 adds the column that the "B" list mode prints instead of 商品名稱, so every
            ' row has it before fix_tb runs.
            sqlA = " select "
            sqlA = sqlA & " a.商品代碼,a.商品名稱,a.庫存量,a.數量,a.數量佔比,a.小計,a.小計佔比,"
            sqlA = sqlA & " a.商品分類代碼,a.單位,'' as 商品全名,"
            sqlA = sqlA & " a.平均成本,a.毛利,a.銷售額,a.毛利率"
            sqlA = sqlA & " from " & Ft_TableTemp("t3") & " a where 1=1"
            ' The filters are applied again here because t3 also contains products that GetData
            ' never saw. Products without matching lines carry '' for the employee and customer,
            ' so setting either filter removes them. The product, type and vendor filters limit
            ' the unsold products to the chosen set.
            If (Trim(Me.ComboEmp.SelectedValue) <> "") Then
                sqlA = sqlA + String.Format(" and a.服務員={0}", SqlInsert(Me.ComboEmp.SelectedValue, False))
            End If
            If (Trim(TxtC.Text.Trim()) <> "") Then
                sqlA = sqlA + MLogin.Ft_Like("and", "a.顧客", TxtC.Text)
            End If
            If (Trim(vMnuTitle_itemI) <> "") Then
                sqlA = sqlA + String.Format(" and a.商品代碼 in ({0})", vMnuTitle_itemI)
            End If
            If (Trim(vMnuTitle_itemT) <> "") Then
                sqlA = sqlA + String.Format(" and a.商品分類代碼 in ({0})", vMnuTitle_itemT)
            End If
            If (Trim(TxtC02.Text.Trim()) <> "") Then
                sqlA = sqlA + String.Format(" and (select count(*) from TBA006Item x where x.A02 = a.商品代碼 and x.A01={0}) <> 0 ", SqlInsert(TxtC02.Text.Trim(), False))
            End If
            ' With quantity ranking (rb1), the first zero filter tests 數量; otherwise it tests 小計.
            ' The stock filter is independent of the ranking basis.
            If (Me.rb1.Checked = True) Then
                If (CkRevomeZero.Checked) Then
                    sqlA = sqlA + String.Format(" and a.數量<>{0}", SqlInsert(0, True))
                End If
            Else
                If (CkRevomeZero.Checked) Then
                    sqlA = sqlA + String.Format(" and a.小計<>{0}", SqlInsert(0, True))
                End If
            End If
            If (CkRevomeZero1.Checked) Then
                sqlA = sqlA + String.Format(" and a.庫存量<>{0}", SqlInsert(0, True))
            End If
            ' Sorting in descending order puts the largest values first, which makes this the top
            ' list.
            If (Me.rb1.Checked = True) Then
                sqlA = sqlA & " order by a.數量 desc"
            Else
                sqlA = sqlA & " order by a.小計 desc"
            End If


            AdoConn1.objCmd.CommandText = sqlA

            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dr)

            Dim CK3 As Integer = 0

            ' The list is capped only when the query returned rows. An empty dr stays empty, and
            ' the export later stops with the no-data message.
            If (dr.Rows.Count > 0) Then
                ' fix_tb runs before the in-memory re-sort, so the order below follows the table
                ' after fix_tb has changed it.
                If (ComboLIST.SelectedValue.ToString().Trim() = "B") Then
                    fix_tb(dr)
                End If

                ' Clone copies only the schema, giving an empty table that the capped rows are
                ' imported into.
                Dim drF As DataTable = dr.Clone()
                Dim drR As DataRow()
                If (Me.rb1.Checked = True) Then
                    ' DataTable.Select with an empty filter returns all rows, sorted on the same
                    ' key and direction as the SQL query.
                    drR = dr.Select("", "數量 desc")
                Else
                    drR = dr.Select("", "小計 desc")
                End If

                ' Rows are copied until the txtNo count is reached or the rows run out. For
                ' example, with a count of 30 and 12 sorted rows, UBound is 11, so rows 0 to 11
                ' are imported and the loop exits when CK3 reaches 12.
                While (CK3 < CDBL_X(txtNo.Text))
                    If (UBound(drR) < CK3) Then Exit While
                    drF.ImportRow(drR(CK3))
                    CK3 = CK3 + 1
                End While
                dr = drF.Copy()
                ' The MSSQL case does nothing. The ACCESS case removes rows from the end until the
                ' count equals txtNo. For example, with a count of 30 and 32 rows, rows 31 and 30
                ' are removed.
                Select Case PubDBType
                    Case "MSSQL"
                    Case "ACCESS"
                        If (dr.Rows.Count > Convert.ToInt32(txtNo.Text.Trim())) Then
                            For i = dr.Rows.Count - 1 To Convert.ToInt32(txtNo.Text.Trim()) Step -1
                                dr.Rows.RemoveAt(i)
                            Next
                        End If
                End Select
            End If

            ' Same filters as the query above, but sorted in ascending order, so the smallest
            ' quantities or subtotals (including unsold zeros) come first. This is the bottom
            ' list.
            sqlI = " select "
            sqlI = sqlI & " a.商品代碼,a.商品名稱,a.庫存量,a.數量,a.數量佔比,a.小計,a.小計佔比,a.商品分類代碼,a.單位,'' as 商品全名,"
            sqlI = sqlI & " a.平均成本,a.毛利,a.銷售額,a.毛利率"
            sqlI = sqlI & " from " & Ft_TableTemp("t3") & " a where 1=1"

            If (Trim(Me.ComboEmp.SelectedValue) <> "") Then
                sqlI = sqlI + String.Format(" and a.服務員={0}", SqlInsert(Me.ComboEmp.SelectedValue, False))
            End If
            If (Trim(TxtC.Text.Trim()) <> "") Then
                sqlI = sqlI + MLogin.Ft_Like("and", "a.顧客", TxtC.Text)
            End If
            If (Trim(vMnuTitle_itemI) <> "") Then
                sqlI = sqlI + String.Format(" and a.商品代碼 in ({0})", vMnuTitle_itemI)
            End If
            If (Trim(vMnuTitle_itemT) <> "") Then
                sqlI = sqlI + String.Format(" and a.商品分類代碼 in ({0})", vMnuTitle_itemT)
            End If
            If (Trim(TxtC02.Text.Trim()) <> "") Then
                sqlI = sqlI + String.Format(" and (select count(*) from TBA006Item x where x.A02 = a.商品代碼 and x.A01={0}) <> 0 ", SqlInsert(TxtC02.Text.Trim(), False))
            End If
            If (Me.rb1.Checked = True) Then
                If (CkRevomeZero.Checked) Then
                    sqlI = sqlI + String.Format(" and a.數量<>{0}", SqlInsert(0, True))
                End If
            Else
                If (CkRevomeZero.Checked) Then
                    sqlI = sqlI + String.Format(" and a.小計<>{0}", SqlInsert(0, True))
                End If
            End If
            If (CkRevomeZero1.Checked) Then
                sqlI = sqlI + String.Format(" and a.庫存量<>{0}", SqlInsert(0, True))
            End If
            If (Me.rb1.Checked = True) Then
                sqlI = sqlI & " order by a.數量 "
            Else
                sqlI = sqlI & " order by a.小計 "
            End If


            AdoConn1.objCmd.CommandText = sqlI

            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dr2)

            ' The bottom list is capped in the same way as the top list, but the in-memory sort is
            ' ascending to match the query.
            If (dr2.Rows.Count > 0) Then
                If (ComboLIST.SelectedValue.ToString().Trim() = "B") Then
                    fix_tb(dr2)
                End If

                Dim drF As DataTable = dr2.Clone()
                Dim drR As DataRow()
                If (Me.rb1.Checked = True) Then
                    drR = dr2.Select("", "數量")
                Else
                    drR = dr2.Select("", "小計")
                End If

                CK3 = 0
                While (CK3 < CDBL_X(txtNo.Text))
                    If (UBound(drR) < CK3) Then Exit While
                    drF.ImportRow(drR(CK3))
                    CK3 = CK3 + 1
                End While

                dr2 = drF.Copy()
                Select Case PubDBType
                    Case "MSSQL"
                    Case "ACCESS"
                        If (dr2.Rows.Count > Convert.ToInt32(txtNo.Text.Trim())) Then
                            For i = dr2.Rows.Count - 1 To Convert.ToInt32(txtNo.Text.Trim()) Step -1
                                dr2.Rows.RemoveAt(i)
                            Next
                        End If
                End Select
            End If
            ' All figures are in the DataTables by this point, so the temporary tables are dropped
            ' before the sheet is built.
            Exec_Sql(AdoConn1, "Drop table " + Ft_TableTemp("t1") + "", 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " + Ft_TableTemp("t2") + "", 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " + Ft_TableTemp("t3") + "", 0, False, "")

            ' The sheet is built only when the top list has rows. If the top list is empty,
            ' Err.Raise triggers the no-data message even when the bottom list has rows.
            If (dr.Rows.Count > 0) Then
                ' The bar advances by one for each data row in either list. The extra 1 means the
                ' bar never reaches its maximum before the file is written.
                ProgressBar1.Maximum = dr.Rows.Count + dr2.Rows.Count + 1
                ProgressBar1.Value = 0

                Try
                    Dim numbers As Double() = New Double(22) {
                    }
                    Dim col As Integer = 1
                    Dim row As Integer = 0
                    Dim columnCount As Integer = 6
                    Dim first As Boolean = True

                    Dim columnList As String = Chr((64 + columnCount))

                    ' HSSFWorkbook produces the binary .xls format. The whole workbook is built in
                    ' memory and written out only once at the end.
                    Dim hssfworkbook = New HSSFWorkbook()
                    Dim outputStream = New MemoryStream()
                    Dim sheet As HSSFSheet = CType(hssfworkbook.CreateSheet(), HSSFSheet)
                    Dim format As HSSFDataFormat = CType(hssfworkbook.CreateDataFormat(), HSSFDataFormat)
                    Dim number As HSSFDataFormat = CType(hssfworkbook.CreateDataFormat(), HSSFDataFormat)

                    Dim j As Integer
                    ' Column widths are in 1/256 of a character. Columns 0 to 13 start at 2048,
                    ' which is 8 characters. Column 7 keeps this width and stays empty as a gap
                    ' between the two lists.
                    For j = 0 To (columnCount + 7)
                        sheet.SetColumnWidth(j, 2048)
                    Next

                    ' The two blocks get mirrored widths. The code columns (0 and 8) are 14
                    ' characters, the name columns (1 and 9) are 20 characters, and columns 4/6
                    ' and 12/14 are 10 characters.
                    sheet.SetColumnWidth(0, 3584)
                    sheet.SetColumnWidth(1, 5120)
                    sheet.SetColumnWidth(4, 2560)
                    sheet.SetColumnWidth(6, 2560)

                    sheet.SetColumnWidth(8, 3584)
                    sheet.SetColumnWidth(9, 5120)
                    sheet.SetColumnWidth(12, 2560)
                    sheet.SetColumnWidth(14, 2560)

                    'fun_excel_font(font_L , 標題字型大小,粗體      , 字型顏色(0未設定))
                    Dim font_L As IFont = hssfworkbook.CreateFont()
                    fun_excel_font(font_L, 14, True, 0)
                    'fun_excel_font(font_L , 統計欄字型大小,粗體      , 字型顏色(0未設定())
                    Dim font_S As IFont = hssfworkbook.CreateFont()
                    fun_excel_font(font_S, 12, True, 0)
                    'fun_excel_font(font_L , 欄位名稱字型,大小,粗體  , 字型顏色(0未設定())
                    Dim font_N As IFont = hssfworkbook.CreateFont()
                    fun_excel_font(font_N, 10, True, 0)
                    'fun_excel_font(font_L , 明細欄字型,大小,粗體    , 字型顏色(0未設定())
                    Dim font_D As IFont = hssfworkbook.CreateFont()
                    fun_excel_font(font_D, 10, False, 0)

                    ' Each style object is created once and shared by many cells. Creating a new
                    ' style for every cell would add one style per cell to the workbook.
                    Dim T1_style__center__center As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)

                    T1_style__center__center.VerticalAlignment = VerticalAlignment.CENTER
                    T1_style__center__center.Alignment = HorizontalAlignment.CENTER
                    T1_style__center__center.SetFont(font_L)

                    Dim T2_style__center__center As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)

                    T2_style__center__center.VerticalAlignment = VerticalAlignment.CENTER
                    T2_style__center__center.Alignment = HorizontalAlignment.LEFT
                    T2_style__center__center.SetFont(font_S)

                    Dim H_style__center__center As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)

                    H_style__center__center.BorderTop = BorderStyle.MEDIUM
                    H_style__center__center.BorderBottom = BorderStyle.MEDIUM
                    H_style__center__center.VerticalAlignment = VerticalAlignment.CENTER
                    H_style__center__center.Alignment = HorizontalAlignment.LEFT
                    H_style__center__center.SetFont(font_N)

                    ' Despite its name, H_style__center__left aligns right. It is used for the
                    ' numeric column headers, so they line up with the right-aligned values below
                    ' them.
                    Dim H_style__center__left As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)
                    H_style__center__left.BorderTop = BorderStyle.MEDIUM
                    H_style__center__left.BorderBottom = BorderStyle.MEDIUM
                    H_style__center__left.VerticalAlignment = VerticalAlignment.CENTER
                    H_style__center__left.Alignment = HorizontalAlignment.RIGHT
                    H_style__center__left.SetFont(font_N)

                    Dim D_style__center__right As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)
                    D_style__center__right.BorderBottom = BorderStyle.DASHED
                    D_style__center__right.VerticalAlignment = VerticalAlignment.CENTER
                    D_style__center__right.Alignment = HorizontalAlignment.LEFT
                    D_style__center__right.SetFont(font_D)

                    Dim D_style__center__right__n As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)
                    D_style__center__right__n.BorderBottom = BorderStyle.DASHED
                    D_style__center__right__n.VerticalAlignment = VerticalAlignment.CENTER
                    D_style__center__right__n.Alignment = HorizontalAlignment.RIGHT
                    D_style__center__right__n.SetFont(font_D)

                    ' The percent style's "0.00%" format displays a stored fraction. For example,
                    ' 0.25 displays as 25.00%, so the share cells must hold raw ratios, not
                    ' percentages.
                    Dim D_style__center__right__p As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)
                    D_style__center__right__p.BorderBottom = BorderStyle.DASHED
                    D_style__center__right__p.VerticalAlignment = VerticalAlignment.CENTER
                    D_style__center__right__p.Alignment = HorizontalAlignment.RIGHT
                    D_style__center__right__p.DataFormat = format.GetFormat("0.00%")
                    D_style__center__right__p.SetFont(font_D)

                    ' The closing style draws only a top border. It is applied to a row of empty
                    ' cells under each list to rule off the table.
                    Dim S_style__center__right As HSSFCellStyle = CType(hssfworkbook.CreateCellStyle(), HSSFCellStyle)
                    S_style__center__right.BorderTop = BorderStyle.MEDIUM

                    S_style__center__right.VerticalAlignment = VerticalAlignment.CENTER
                    S_style__center__right.Alignment = HorizontalAlignment.CENTER


                    S_style__center__right.SetFont(font_D)

                    ' Row 0 is created here and reused by the first header cell. Later rows are
                    ' created one at a time as the top list advances.
                    Dim row_1 As HSSFRow = CType(sheet.CreateRow(row), HSSFRow)
                    Dim art As String = ""
                    ' art is looked up from TBA007 C28 for the selected employee. When it is not
                    ' empty, it is shown in brackets after the employee name in both headers.
                    art = Fun_GetData(AdoConn1, " select C28 From TBA007 Where A01=" & SqlInsert(ComboEmp.SelectedValue, False) & "", False)

                    Dim k As Integer
                    For k = 0 To dr.Rows.Count - 1
                        ' The header section is written only once, before the first data row. The
                        ' first flag then stays False for the rest of the top list.
                        If first = True Then
                            Dim cell_Store As HSSFCell = CType(row_1.CreateCell(0), HSSFCell)
                            cell_Store.CellStyle = T1_style__center__center
                            cell_Store.SetCellValue(IIf(PuStoreName.Trim() = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim()))
                            setCellDataType(sheet, row, 0, row, columnCount) '設定單元格格式為[一般]
                            row = row + 1
                            row_1 = CType(sheet.CreateRow(row), HSSFRow)

                            Dim cell_Title As HSSFCell = CType(row_1.CreateCell(0), HSSFCell)
                            cell_Title.CellStyle = T1_style__center__center
                            cell_Title.SetCellValue(Std1)
                            setCellDataType(sheet, row, 0, row, columnCount) '設定單元格格式為[一般]
                            row = row + 1
                            row_1 = CType(sheet.CreateRow(row), HSSFRow)

                            sT1 = fw("日期區間: ") & TxtDay1.Text & "~" & TxtDay2.Text
                            Dim cell_sday As HSSFCell = CType(row_1.CreateCell(0), HSSFCell)
                            cell_sday.CellStyle = T2_style__center__center
                            cell_sday.SetCellValue(sT1)
                            setCellDataType(sheet, row, 0, row, columnCount) '設定單元格格式為[一般]

                            sT1 = ""
                            If Trim(Me.ComboEmp.SelectedValue) <> "" Then
                                sT1 = fw("服務員：") & ComboEmp.Text & IIf(art <> "", "【ps." & art & "】", "")
                            End If
                            ' The customer line prefers LabC's text and falls back to the TxtC
                            ' code when LabC is blank. A leading "，" is added only when the
                            ' employee text is already present.
                            If Trim(LabC.Text) <> "" Then
                                If sT1.Trim() = "" Then
                                    sT1 = sT1 & fw("顧客：") & LabC.Text
                                Else
                                    sT1 = sT1 & fw("，顧客：") & LabC.Text
                                End If
                            Else
                                If Trim(TxtC.Text) <> "" Then
                                    If sT1.Trim() = "" Then
                                        sT1 = sT1 & fw("顧客：") & TxtC.Text
                                    Else
                                        sT1 = sT1 & fw("，顧客：") & TxtC.Text
                                    End If
                                End If
                            End If
                            ' This header row is added only when there is text for it. The bottom
                            ' block uses the same conditions, so both headers take the same number
                            ' of rows and their column titles fall on the same row.
                            If (sT1.Trim() <> "") Then
                                row = row + 1
                                row_1 = CType(sheet.CreateRow(row), HSSFRow)
                                Dim cell_SEMP As HSSFCell = CType(row_1.CreateCell(0), HSSFCell)
                                cell_SEMP.CellStyle = T2_style__center__center
                                cell_SEMP.SetCellValue(sT1)
                                setCellDataType(sheet, row, 0, row, columnCount) '設定單元格格式為[一般]
                            End If

                            sT1 = ""
                            If Trim(vMnuTitle_itemT) <> "" Then
                                sT1 = fw("商品類別：") & vMnuTitle_SinvT
                            End If
                            If Trim(lblC02.Text) <> "" Then
                                If sT1.Trim() = "" Then
                                    sT1 = sT1 & fw("廠商：") & lblC02.Text
                                Else
                                    sT1 = sT1 & fw("，廠商：") & lblC02.Text
                                End If
                            End If
                            If (sT1.Trim() <> "") Then
                                row = row + 1
                                row_1 = CType(sheet.CreateRow(row), HSSFRow)
                                Dim cell_itemT As HSSFCell = CType(row_1.CreateCell(0), HSSFCell)
                                cell_itemT.CellStyle = T2_style__center__center
                                cell_itemT.SetCellValue(sT1)
                                setCellDataType(sheet, row, 0, row, columnCount) '設定單元格格式為[一般]
                            End If

                            ' The column-title row follows. Data rows start on the next row after
                            ' it.
                            row = row + 1
                            row_1 = CType(sheet.CreateRow(row), HSSFRow)

                            Dim cells_TitleItem As HSSFCell = CType(row_1.CreateCell(0), HSSFCell)
                            cells_TitleItem.CellStyle = H_style__center__center
                            cells_TitleItem.SetCellValue(fw("商品代碼"))
                            Dim cells_TitleName2 As HSSFCell = CType(row_1.CreateCell(1), HSSFCell)
                            cells_TitleName2.CellStyle = H_style__center__center
                            cells_TitleName2.SetCellValue(fw("暢銷商品"))
                            Dim cells_Title3 As HSSFCell = CType(row_1.CreateCell(2), HSSFCell)
                            cells_Title3.CellStyle = H_style__center__left
                            cells_Title3.SetCellValue(fw("庫存量"))
                            Dim cells_Title4 As HSSFCell = CType(row_1.CreateCell(3), HSSFCell)
                            cells_Title4.CellStyle = H_style__center__left
                            cells_Title4.SetCellValue(fw("銷售量"))

                            Dim cells_Title40 As HSSFCell = CType(row_1.CreateCell(4), HSSFCell)
                            cells_Title40.CellStyle = H_style__center__left
                            cells_Title40.SetCellValue(fw("銷售量比"))

                            Dim cells_Title5 As HSSFCell = CType(row_1.CreateCell(5), HSSFCell)
                            cells_Title5.CellStyle = H_style__center__left
                            cells_Title5.SetCellValue(fw("銷售額"))

                            Dim cells_Title6 As HSSFCell = CType(row_1.CreateCell(6), HSSFCell)
                            cells_Title6.CellStyle = H_style__center__left
                            cells_Title6.SetCellValue(fw("銷售額比"))

                            row = row + 1
                            row_1 = CType(sheet.CreateRow(row), HSSFRow)
                            col = col + 1
                            tt = 5
                            first = False
                        End If

                        Dim cell_ToatlData As HSSFCell = CType(row_1.CreateCell(0), HSSFCell)
                        cell_ToatlData.CellStyle = D_style__center__right
                        cell_ToatlData.SetCellValue(dr.Rows(k)("商品代碼"))

                        ' In list mode "B", the name column shows 商品全名; otherwise it shows 商品名稱.
                        If (Me.ComboLIST.SelectedValue.ToString().Trim() = "B") Then
                            Dim cells_TitleName3 As HSSFCell = CType(row_1.CreateCell(1), HSSFCell)
                            cells_TitleName3.CellStyle = D_style__center__right
                            cells_TitleName3.SetCellValue(dr.Rows(k)("商品全名"))
                        Else
                            Dim cells_TitleName3 As HSSFCell = CType(row_1.CreateCell(1), HSSFCell)
                            cells_TitleName3.CellStyle = D_style__center__right
                            cells_TitleName3.SetCellValue(dr.Rows(k)("商品名稱"))
                        End If

                        Dim vtext As String = ""
                        ' When PuC101 is "A", the stock and quantity cells become text with the
                        ' unit appended, for example "12 PCS". The subtotal cell never gets the
                        ' unit.
                        If (PuC101 = "A") Then
                            vtext = " " & dr.Rows(k)("單位")
                        Else
                            vtext = ""
                        End If

                        Dim Cells_2 As HSSFCell = CType(row_1.CreateCell(2), HSSFCell)
                        Cells_2.CellStyle = D_style__center__right__n
                        Cells_2.SetCellValue(FormatRound(dr.Rows(k)("庫存量"), False, False) + vtext)

                        Dim Cells_3 As HSSFCell = CType(row_1.CreateCell(3), HSSFCell)
                        Cells_3.CellStyle = D_style__center__right__n
                        Cells_3.SetCellValue(FormatRound(dr.Rows(k)("數量"), False, False) + vtext)

                        ' The quantity share is the row's net quantity divided by the range total
                        ' from dr3. For example, 20 of 80 gives 0.25, which displays as 25.00%. A
                        ' zero total writes 0 to avoid division by zero.
                        If Convert.ToDouble(dr3.Rows(0)("總數量")) = 0 Then
                            Dim Cells_30 As HSSFCell = CType(row_1.CreateCell(4), HSSFCell)
                            Cells_30.CellStyle = D_style__center__right__p
                            Cells_30.SetCellValue(0)
                        Else
                            Dim Cells_30 As HSSFCell = CType(row_1.CreateCell(4), HSSFCell)
                            Cells_30.CellStyle = D_style__center__right__p
                            Cells_30.SetCellValue(Convert.ToDouble(dr.Rows(k)("數量")) / Convert.ToDouble(dr3.Rows(0)("總數量")))
                        End If

                        Dim Cells_4 As HSSFCell = CType(row_1.CreateCell(5), HSSFCell)
                        Cells_4.CellStyle = D_style__center__right__n
                        Cells_4.SetCellValue(FormatRound(dr.Rows(k)("小計"), False, False))

                        ' The subtotal share works the same way against 總小計.
                        If Convert.ToDouble(dr3.Rows(0)("總小計")) = 0 Then
                            Dim Cells_50 As HSSFCell = CType(row_1.CreateCell(6), HSSFCell)
                            Cells_50.CellStyle = D_style__center__right__p
                            Cells_50.SetCellValue(0)
                        Else
                            Dim Cells_50 As HSSFCell = CType(row_1.CreateCell(6), HSSFCell)
                            Cells_50.CellStyle = D_style__center__right__p
                            Cells_50.SetCellValue(Convert.ToDouble(dr.Rows(k)("小計")) / Convert.ToDouble(dr3.Rows(0)("總小計")))
                        End If

                        ' The next row is created before checking whether the list has ended.
                        ' After the last data row, a fresh row is therefore ready for the closing
                        ' border.
                        tt = tt + 1
                        row = row + 1
                        row_1 = CType(sheet.CreateRow(row), HSSFRow)
                        ProgressBar1.Value += 1


                        ' After the last top-list row, empty cells in columns 0 to 6 get the
                        ' top-border style, which closes the table.
                        If (k = (dr.Rows.Count - 1)) Then
                            Dim Cells_0 As HSSFCell = CType(row_1.CreateCell(0), HSSFCell)
                            Cells_0.CellStyle = S_style__center__right
                            Cells_0.SetCellValue("")
                            Dim Cells_1 As HSSFCell = CType(row_1.CreateCell(1), HSSFCell)
                            Cells_1.CellStyle = S_style__center__right
                            Cells_1.SetCellValue("")
                            Dim Cells_2b As HSSFCell = CType(row_1.CreateCell(2), HSSFCell)
                            Cells_2b.CellStyle = S_style__center__right
                            Cells_2b.SetCellValue("")
                            Dim Cells_3b As HSSFCell = CType(row_1.CreateCell(3), HSSFCell)
                            Cells_3b.CellStyle = S_style__center__right
                            Cells_3b.SetCellValue("")
                            Dim Cells_30 As HSSFCell = CType(row_1.CreateCell(4), HSSFCell)
                            Cells_30.CellStyle = S_style__center__right
                            Cells_30.SetCellValue("")
                            Dim Cells_4b As HSSFCell = CType(row_1.CreateCell(5), HSSFCell)
                            Cells_4b.CellStyle = S_style__center__right
                            Cells_4b.SetCellValue("")
                            Dim Cells_50 As HSSFCell = CType(row_1.CreateCell(6), HSSFCell)
                            Cells_50.CellStyle = S_style__center__right
                            Cells_50.SetCellValue("")

                            tt = tt + 2
                            row = row + 2
                            col = 1
                            ' row is reset to 0 and the existing row 0 is fetched, so the bottom
                            ' list starts at the top of the sheet beside the top list. first is
                            ' set back to True so the bottom list writes its own header.
                            row = 0
                            row_1 = CType(sheet.GetRow(row), HSSFRow)

                            columnCount = 6
                            first = True
                        End If
                    Next

                    ' The bottom list writes to columns 8 to 14 on the same rows. It uses GetRow
                    ' instead of CreateRow, so cells are added to the rows the top list already
                    ' built and are not placed on replacement rows.
                    For k = 0 To dr2.Rows.Count - 1
                        If first = True Then
                            ' The bottom header repeats the top header's store name, date range,
                            ' employee, customer, category and vendor lines. Only the title
                            ' differs (Std instead of Std1) and the name column heading.
                            Dim cell_Store As HSSFCell = CType(row_1.CreateCell(8), HSSFCell)
                            cell_Store.CellStyle = T1_style__center__center
                            cell_Store.SetCellValue(IIf(PuStoreName.Trim() = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim()))
                            setCellDataType(sheet, row, 8, row, 14) '設定單元格格式為[一般]
                            row = row + 1
                            row_1 = CType(sheet.GetRow(row), HSSFRow)

                            Dim cell_Title As HSSFCell = CType(row_1.CreateCell(8), HSSFCell)
                            cell_Title.CellStyle = T1_style__center__center
                            cell_Title.SetCellValue(Std)
                            setCellDataType(sheet, row, 8, row, 14) '設定單元格格式為[一般]
                            row = row + 1
                            row_1 = CType(sheet.GetRow(row), HSSFRow)

                            sT1 = fw("日期區間: ") & TxtDay1.Text & "~" & TxtDay2.Text
                            Dim cell_sday As HSSFCell = CType(row_1.CreateCell(8), HSSFCell)
                            cell_sday.CellStyle = T2_style__center__center
                            cell_sday.SetCellValue(sT1)
                            setCellDataType(sheet, row, 8, row, 14) '設定單元格格式為[一般]

                            sT1 = ""
                            If Trim(Me.ComboEmp.SelectedValue) <> "" Then
                                sT1 = fw("服務員：") & ComboEmp.Text & IIf(art <> "", "【ps." & art & "】", "")
                            End If
                            If Trim(LabC.Text) <> "" Then
                                If sT1.Trim() = "" Then
                                    sT1 = sT1 & fw("顧客：") & LabC.Text
                                Else
                                    sT1 = sT1 & fw("，顧客：") & LabC.Text
                                End If
                            Else
                                If Trim(TxtC.Text) <> "" Then
                                    If sT1.Trim() = "" Then
                                        sT1 = sT1 & fw("顧客：") & TxtC.Text
                                    Else
                                        sT1 = sT1 & fw("，顧客：") & TxtC.Text
                                    End If
                                End If
                            End If
                            If (sT1.Trim() <> "") Then
                                row = row + 1
                                row_1 = CType(sheet.GetRow(row), HSSFRow)
                                Dim cell_SEMP As HSSFCell = CType(row_1.CreateCell(8), HSSFCell)
                                cell_SEMP.CellStyle = T2_style__center__center
                                cell_SEMP.SetCellValue(sT1)
                                setCellDataType(sheet, row, 8, row, 14) '設定單元格格式為[一般]
                            End If

                            sT1 = ""
                            If Trim(vMnuTitle_itemT) <> "" Then
                                sT1 = fw("商品類別：") & vMnuTitle_SinvT
                            End If
                            If Trim(lblC02.Text) <> "" Then
                                If sT1.Trim() = "" Then
                                    sT1 = sT1 & fw("廠商：") & lblC02.Text
                                Else
                                    sT1 = sT1 & fw("，廠商：") & lblC02.Text
                                End If
                            End If
                            If (sT1.Trim() <> "") Then
                                row = row + 1
                                row_1 = CType(sheet.GetRow(row), HSSFRow)
                                Dim cell_itemT As HSSFCell = CType(row_1.CreateCell(8), HSSFCell)
                                cell_itemT.CellStyle = T2_style__center__center
                                cell_itemT.SetCellValue(sT1)
                                setCellDataType(sheet, row, 8, row, 14) '設定單元格格式為[一般]
                            End If

                            row = row + 1
                            row_1 = CType(sheet.GetRow(row), HSSFRow)

                            Dim cells_TitleItem As HSSFCell = CType(row_1.CreateCell(8), HSSFCell)
                            cells_TitleItem.CellStyle = H_style__center__center
                            cells_TitleItem.SetCellValue(fw("商品代碼"))
                            Dim cells_TitleName2 As HSSFCell = CType(row_1.CreateCell(9), HSSFCell)
                            cells_TitleName2.CellStyle = H_style__center__center
                            cells_TitleName2.SetCellValue(fw("滯銷商品"))
                            Dim cells_Title3 As HSSFCell = CType(row_1.CreateCell(10), HSSFCell)
                            cells_Title3.CellStyle = H_style__center__left
                            cells_Title3.SetCellValue(fw("庫存量"))
                            Dim cells_Title4 As HSSFCell = CType(row_1.CreateCell(11), HSSFCell)
                            cells_Title4.CellStyle = H_style__center__left
                            cells_Title4.SetCellValue(fw("銷售量"))

                            Dim cells_Title40 As HSSFCell = CType(row_1.CreateCell(12), HSSFCell)
                            cells_Title40.CellStyle = H_style__center__left
                            cells_Title40.SetCellValue(fw("銷售量比"))

                            Dim cells_Title5 As HSSFCell = CType(row_1.CreateCell(13), HSSFCell)
                            cells_Title5.CellStyle = H_style__center__left
                            cells_Title5.SetCellValue(fw("銷售額"))

                            Dim cells_Title6 As HSSFCell = CType(row_1.CreateCell(14), HSSFCell)
                            cells_Title6.CellStyle = H_style__center__left
                            cells_Title6.SetCellValue(fw("銷售額比"))

                            row = row + 1
                            row_1 = CType(sheet.GetRow(row), HSSFRow)
                            col = col + 1
                            tt = 5
                            first = False
                        End If

                        ' Each data row mirrors the top list's cells, shifted by eight columns.
                        ' The same dr3 totals are used as share denominators, so both lists show
                        ' fractions of the same whole.
                        Dim cell_ToatlData As HSSFCell = CType(row_1.CreateCell(8), HSSFCell)
                        cell_ToatlData.CellStyle = D_style__center__right
                        cell_ToatlData.SetCellValue(dr2.Rows(k)("商品代碼"))

                        If (Me.ComboLIST.SelectedValue.ToString().Trim() = "B") Then
                            Dim cells_TitleName3 As HSSFCell = CType(row_1.CreateCell(9), HSSFCell)
                            cells_TitleName3.CellStyle = D_style__center__right
                            cells_TitleName3.SetCellValue(dr2.Rows(k)("商品全名"))
                        Else
                            Dim cells_TitleName3 As HSSFCell = CType(row_1.CreateCell(9), HSSFCell)
                            cells_TitleName3.CellStyle = D_style__center__right
                            cells_TitleName3.SetCellValue(dr2.Rows(k)("商品名稱"))
                        End If
                        Dim vtext As String = ""
                        If (PuC101 = "A") Then
                            vtext = " " & dr2.Rows(k)("單位")
                        Else
                            vtext = ""
                        End If

                        Dim Cells_2 As HSSFCell = CType(row_1.CreateCell(10), HSSFCell)
                        Cells_2.CellStyle = D_style__center__right__n
                        Cells_2.SetCellValue(FormatRound(dr2.Rows(k)("庫存量"), False, False) + vtext)

                        Dim Cells_3 As HSSFCell = CType(row_1.CreateCell(11), HSSFCell)
                        Cells_3.CellStyle = D_style__center__right__n
                        Cells_3.SetCellValue(FormatRound(dr2.Rows(k)("數量"), False, False) + vtext)

                        ' A zero total in dr3 writes 0 instead of dividing.
                        If Convert.ToDouble(dr3.Rows(0)("總數量")) = 0 Then
                            Dim Cells_30 As HSSFCell = CType(row_1.CreateCell(12), HSSFCell)
                            Cells_30.CellStyle = D_style__center__right__p
                            Cells_30.SetCellValue(0)
                        Else
                            Dim Cells_30 As HSSFCell = CType(row_1.CreateCell(12), HSSFCell)
                            Cells_30.CellStyle = D_style__center__right__p
                            Cells_30.SetCellValue(Convert.ToDouble(dr2.Rows(k)("數量")) / Convert.ToDouble(dr3.Rows(0)("總數量")))
                        End If

                        Dim Cells_4 As HSSFCell = CType(row_1.CreateCell(13), HSSFCell)
                        Cells_4.CellStyle = D_style__center__right__n
                        Cells_4.SetCellValue(FormatRound(dr2.Rows(k)("小計"), False, False))

                        If Convert.ToDouble(dr3.Rows(0)("總小計")) = 0 Then
                            Dim Cells_50 As HSSFCell = CType(row_1.CreateCell(14), HSSFCell)
                            Cells_50.CellStyle = D_style__center__right__p
                            Cells_50.SetCellValue(0)
                        Else
                            Dim Cells_50 As HSSFCell = CType(row_1.CreateCell(14), HSSFCell)
                            Cells_50.CellStyle = D_style__center__right__p
                            Cells_50.SetCellValue(Convert.ToDouble(dr2.Rows(k)("小計")) / Convert.ToDouble(dr3.Rows(0)("總小計")))
                        End If

                        tt = tt + 1
                        row = row + 1
                        row_1 = CType(sheet.GetRow(row), HSSFRow)
                        ProgressBar1.Value += 1


                        ' After the last bottom-list row, empty cells in columns 8 to 14 get the
                        ' top-border closing style.
                        If (k = (dr2.Rows.Count - 1)) Then
                            Dim Cells_0 As HSSFCell = CType(row_1.CreateCell(8), HSSFCell)
                            Cells_0.CellStyle = S_style__center__right
                            Cells_0.SetCellValue("")
                            Dim Cells_1 As HSSFCell = CType(row_1.CreateCell(9), HSSFCell)
                            Cells_1.CellStyle = S_style__center__right
                            Cells_1.SetCellValue("")
                            Dim Cells_2b As HSSFCell = CType(row_1.CreateCell(10), HSSFCell)
                            Cells_2b.CellStyle = S_style__center__right
                            Cells_2b.SetCellValue("")
                            Dim Cells_3b As HSSFCell = CType(row_1.CreateCell(11), HSSFCell)
                            Cells_3b.CellStyle = S_style__center__right
                            Cells_3b.SetCellValue("")
                            Dim Cells_30 As HSSFCell = CType(row_1.CreateCell(12), HSSFCell)
                            Cells_30.CellStyle = S_style__center__right
                            Cells_30.SetCellValue("")
                            Dim Cells_4b As HSSFCell = CType(row_1.CreateCell(13), HSSFCell)
                            Cells_4b.CellStyle = S_style__center__right
                            Cells_4b.SetCellValue("")
                            Dim Cells_50 As HSSFCell = CType(row_1.CreateCell(14), HSSFCell)
                            Cells_50.CellStyle = S_style__center__right
                            Cells_50.SetCellValue("")

                            tt = tt + 2
                            row = row + 2
                        End If
                    Next

                    ' Landscape layout suits the two seven-column blocks, which span columns 0 to
                    ' 14 side by side. Because FitToPage is False, the 100% scale governs printing
                    ' rather than the fit-to-page counts.
                    sheet.PrintSetup.PaperSize = 9   'A4
                    sheet.PrintSetup.Landscape = True '列印排列形式 0: 縱向 1: 橫向 
                    sheet.VerticallyCenter = False                             '垂直方向數據是否要放中
                    sheet.HorizontallyCenter = True                            '水平方向數據是否要放中
                    sheet.PrintSetup.FitWidth = 1   '設定列印內容橫向寬度為1頁 (需設定 fitPage 為 true)
                    sheet.PrintSetup.FitHeight = 1 '設定列印內容直向寬度為1頁 (需設定 fitPage 為 true)
                    sheet.FitToPage = False    '設定為符合頁面功能
                    sheet.PrintSetup.Scale = 100   '設計為正常列印 (需設定 fitPage 為 false)
                    sheet.DisplayGridlines = True
                    sheet.IsPrintGridlines = False   '設定是否列印格線
                    sheet.SetMargin(MarginType.TopMargin, 0.3)
                    sheet.SetMargin(MarginType.LeftMargin, 0.3)
                    sheet.SetMargin(MarginType.RightMargin, 0.3)
                    sheet.SetMargin(MarginType.BottomMargin, 0.3)

                    ' Position is reset after Flush. ToArray below copies the whole buffer
                    ' regardless of the stream position.
                    hssfworkbook.Write(outputStream)
                    outputStream.Flush()
                    outputStream.Position = 0

                    Dim mFil As String = ""
                    Dim content = outputStream.ToArray()
                    ' The file name is a timestamp down to milliseconds, so each export creates a
                    ' new file under Apppath\TEMP and does not overwrite an earlier one.
                    mFil = Apppath + String.Format("\TEMP\{0}.xls", Strings.Format(Now(), "yyyyMMddHHmmssfff"))

                    Dim _FileStream As New FileStream(mFil, FileMode.Create)
                    _FileStream.Write(content, 0, content.Length)
                    _FileStream.Flush()
                    _FileStream.Close()

                    Dim PRN_info As String = ""
                    ' If pub_open_prnExcel reports failure, its message is raised as an error, so
                    ' the outer handler shows it.
                    If pub_open_prnExcel(X1, mFil, PRN_info) = False Then
                        Err.Description = PRN_info
                        Err.Raise(1)
                    End If

                Catch ex As Exception
                    ' Any failure while building or saving the workbook is raised again through
                    ' Err, so the outer Catch shows it through ShowMsg.
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try
            Else
                ' The no-data message is raised as an error, so it reaches the user through the
                ' same ShowMsg path as real failures.
                Err.Description = ("無符合資料 !!")
                Err.Raise(1)
            End If

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", True)

        Finally
            ' These steps run after success or failure, so the form always returns to a usable
            ' state.
            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            ' Only the top-list table is disposed here. GC.Collect is then called after the large
            ' in-memory workbook and tables are no longer needed.
            dr.Dispose()
            GC.Collect()
        End Try
    End Sub
#End Region 'EXCEL

End Class
