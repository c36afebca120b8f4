' Builds a sales-detail spreadsheet from the form's filter controls in one run of subPrn2. The
' filters become a search summary passed to ReportSearch and a WHERE fragment shared by several
' queries. A scratch table t1 is created by SELECT INTO from sales lines, then receives negated
' return lines and, optionally, service lines, and its stock columns are filled from TBB005
' aggregates. The rows are read back joined to TBA106, sorted by ComboBoxkind, and written by NPOI
' as title rows, a two-row header, detail rows and a totals row into an .xls file that
' pub_open_prnExcel opens. The t1 steps must keep this order, because later inserts and updates
' depend on the columns and cNo values the first query creates.
Imports EZTSlogic.ClassNormal
Imports EzTooL.Fun_Excel
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel

Partial Public Class prnSaleItemList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole report. Each failure, including an empty result, is raised through Err and
    ''' reported by ShowMsg in the outer Catch. The Finally block brings back the buttons and hides
    ''' the progress bar on every path.
    ''' </summary>
    Private Sub subPrn2()

        Dim cmdTmp, strWhere, Str, strA1 As String
        Dim tmp1 As String = ""
        Dim k, Buy As Integer
        strA1 = "" : Str = "" : strWhere = ""
        ' PR collects totals. PR(6) and PR(8) sum quantity and amount over all rows. PR(12) and
        ' PR(13) sum cost and 毛利, but only while ckCosts is checked. PR01/PR03 hold quantity and
        ' amount of ordinary rows and PR02/PR04 those of return rows; they feed the bracketed
        ' summary under the totals row.
        Dim dt1 As New DataTable, PR(14) As Double, PR01 As Double = 0, PR02 As Double = 0, PR03 As Double = 0, PR04 As Double = 0
        Dim sbSql As New System.Text.StringBuilder
        Dim tit01 As String = "", tit011 As String = "", itemTypeName As String = "", itemName As String = ""

        Try

            ' Both buttons stay hidden while the report runs and are shown again in Finally, so
            ' the export cannot be started a second time before this run ends.
            Button1.Visible = False
            Button2.Visible = False

            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            ' cPrnNum is set from FormatData before any query is built.
            cPrnNum = FormatData()

            Dim WarehouseName As String = ""
            ' These lookups fill their arguments. tit01 and itemTypeName come back as lists that
            ' go straight inside SQL IN clauses, and tit011 as display text for the sheet heading.
            TIT_AD(ComboWarehouse, WarehouseName)
            gItemTypeAll_PrnfromGetvalue(ComboType, TxtType, tit01, tit011)
            gItemeAll_PrnfromGetvalue(TxtItem, Txtitem2, itemTypeName, itemName)

            Dim itemTypeName2 As String = ""

            Dim strStock As String = ""
            ' The warehouse lookup fills itemTypeName2 with the comma-separated site list that
            ' later drives the a.C43 filters and the per-site stock loops, and fills strStock with
            ' the text used in titles.
            gItemTypeAll_PrnfromGetvalue(ComboWarehouse, TxtWH, itemTypeName2, strStock)
            ' When PuC109 is B the category text is left out of the sheet heading; the same flag
            ' hides the site column (column 11) further down.
            If PuC109 = "B" Then tit011 = ""
            ' The value TIT_AD put in WarehouseName is replaced by strStock, and this text is
            ' appended to the sheet title in Str.
            WarehouseName = strStock

            '區間
            Dim strTit As String = ""
            ' strTit collects "label:value|" segments describing the active filters. A site
            ' segment is added only when the warehouse combo is visible, and it falls back to the
            ' combo text when the lookup gave no strStock.
            If ComboWarehouse.Visible Then
                If strStock.Trim <> "" Then strTit = strTit + "據點:" + strStock + "|"
                If strStock.Trim = "" Then strTit = strTit + "據點:" + ComboWarehouse.Text + "|"
            End If
            strTit = strTit + "日期區間:" + TxtDay1.Text + "~" + TxtDay2.Text + "|"
            If tit01 <> "" Then strTit = strTit + "商品分類:" + tit01 + "|"
            If tit01 = "" Then strTit = strTit + "商品分類:" + ComboType.Text + "|"
            If ComboEmp.Text.Trim <> "" Then strTit = strTit + "服務員:" + ComboEmp.Text + "|"
            If TxtC.Text.Trim <> "" Then strTit = strTit + "顧客:" + TxtC.Text + " " + LabC.Text + "|"
            If TxtSupplier.Text.Trim <> "" Then strTit = strTit + "廠商:" + TxtSupplier.Text + " " + lblC02.Text + "|"
            ' Single quotes are removed from the item text before it goes into the summary; the
            ' item code plus the TL label are used only when Txtitem2 is empty.
            If Txtitem2.Text.Trim <> "" Then strTit = strTit + "商品:" + Txtitem2.Text.Replace("'", "") + "|"
            If Txtitem2.Text.Trim = "" Then
                If TxtItem.Text.Trim <> "" Then
                    strTit = strTit + "商品:" + TxtItem.Text + " " + TL.Text + "|"
                End If
            End If
            If Comboinv.Visible = True Then strTit = strTit + "庫存狀態:" + Comboinv.Text + "|"
            strTit += "商品列印:" + CombobarCode.Text + "|"

            ' The print-mode segment lists each checked option, and each option ends in a comma
            ' rather than a pipe.
            If ckCosts.Checked Or CkprnTBB005.Checked Or ckPrnPs.Checked Or CkMemo.Checked Or ckPrnS.Checked Or CheckBox1.Checked Then
                strTit = strTit + "列印模式:"
                If ckCosts.Checked Then strTit = strTit + "列印成本相關,"
                If CkprnTBB005.Checked Then strTit = strTit + "列印庫存相關,"
                If ckPrnPs.Checked Then strTit = strTit + "列印交易備註,"
                If CkMemo.Checked Then strTit = strTit + "列印明細摘要,"
                If ckPrnS.Checked Then strTit = strTit + "列印服務類,"
                If CheckBox1.Checked Then strTit = strTit + "含出售回數券,"
            End If

            ' Drops the final separator, whichever one it is. For example "…|商品列印:X|列印模式:列印成本相關,"
            ' loses its trailing comma, and a summary with no print mode loses its trailing "|".
            If strTit.Trim <> "" Then strTit = strTit.Substring(0, strTit.Length - 1)
            ' Logs the search under the form name, with the "[Name]" tag removed from the window
            ' caption.
            ReportSearch(Me.Name, Me.Text.Replace("[" + Me.Name + "]", ""), strTit)


            Try
                ' Removes any t1 left from an earlier run so that the SELECT INTO below can create
                ' it again. If the table does not exist, the drop fails and the empty Catch
                ' ignores the error.
                cmdTmp = " Drop table " + Ft_TableTemp("t1")
                AdoConn1.objCmd.CommandText = cmdTmp
                AdoConn1.objCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' Str becomes the sheet title row and strA1 the company row above it; a blank
            ' PuStoreName is replaced by a prompt text.
            Str = fw("《 銷 售 明 細 表 》") + WarehouseName
            strA1 = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            ' strWhere relies on alias roles: a is the document header, b the line and c the
            ' TBA011 item. It is reused by both return inserts, which keep those same roles, but
            ' not by the service insert, whose b and c are other tables.
            If Trim(tit01) <> "" Then strWhere = strWhere + String.Format(" and c.C04 in ({0})", tit01)
            ' The staff filter is applied to the line's b.C05, so on one document, lines booked to
            ' different staff are filtered one by one.
            If Trim(ComboEmp.SelectedValue) <> "" Then strWhere = strWhere + String.Format(" and b.C05={0}", SqlInsert(ComboEmp.SelectedValue))
            If Trim(itemTypeName) <> "" Then strWhere = strWhere + String.Format(" and b.C01 in ({0})", itemTypeName)
            If Trim(TxtC.Text.Trim) <> "" Then strWhere = strWhere + Ft_Like("and", "a.C04", TxtC.Text)
            ' Keeps only lines whose item has at least one TBA006Item row linking it (x.A02) to
            ' the entered supplier (x.A01).
            If Trim(TxtSupplier.Text.Trim) <> "" Then strWhere = strWhere + String.Format(" and (select count(*) from TBA006Item x where x.A02 = b.C01 and x.A01={0}) <> 0 ", SqlInsert(TxtSupplier.Text.Trim))

            sbSql.Clear()

            ' This SELECT INTO defines t1. The later INSERTs give no column list, so each one must
            ' return the same columns in exactly this order: cNo, NoUn, Days, ItemCode,
            ' ItemCode11, BarCode … 據點代碼, 摘要, EmpID, CusID.
            cmdTmp = " select a.A01 as cNo ,"
            ' Sales lines get a 12-space NoUn, which trims to empty, so the red return styling in
            ' the export never matches them.
            cmdTmp = cmdTmp + "'" + Space(12) + "' as NoUn,"
            ' Days joins a.C01 (the date filtered below) and a.C02 with a space. The export later
            ' takes its first ten characters as the date key, and ItemCode11 prefixes the item
            ' code with the category's C01.
            cmdTmp = cmdTmp + " a.C01+' ' + a.C02 as Days,b.C01 as ItemCode,g.C01 + '_' + b.C01 as ItemCode11,c.C30 as BarCode,"
            cmdTmp = cmdTmp + " c.C01 as ItemName,b.C02 as Qty,b.C03 as QtyAmt,b.C04 as Amt,b.C06 as SD,d.C02 as Emp,"
            cmdTmp = cmdTmp + "rtrim(e.A01)+' '+e.c02 as Cus,b.c11 as memo1," + Ft_IIF_Isnull("f.C01", "''") + " as 單位,"
            If PuC883 = "B" Then
                ' When PuC883 is B, cost comes from the item master c.C34; otherwise it comes from
                ' the line's b.C27. Lines whose b.C11 equals PuPOS提貨券名稱 get 0 for both cost and
                ' 毛利. Example: Amt 300, Qty 2, cost 80.456 with intRound 2 gives 80.46×2 = 160.92
                ' cost and 139.08 毛利.
                cmdTmp = cmdTmp + Ft_IIF("b.C11='" + PuPOS提貨券名稱 + "'", "0", "(round(c.C34," & intRound & ")*b.C02)") + " as 平均成本,"
                cmdTmp = cmdTmp + Ft_IIF("b.C11='" + PuPOS提貨券名稱 + "'", "0", "(b.C04-(round(c.C34," & intRound & ")*b.C02)) ") + "as 毛利,"
            Else
                cmdTmp = cmdTmp + Ft_IIF("b.C11='" + PuPOS提貨券名稱 + "'", "0", "(round(b.C27," & intRound & ")*b.C02)") + " as 平均成本,"
                cmdTmp = cmdTmp + Ft_IIF("b.C11='" + PuPOS提貨券名稱 + "'", "0", "(b.C04-(round(b.C27," & intRound & ")*b.C02)) ") + " as 毛利,"
            End If
            ' 毛利率 is stored as 0 and is never updated in SQL. The percentage is worked out per row
            ' during the export.
            cmdTmp = cmdTmp + "0 as 毛利率,a.C03 as Ps,b.C17 as 配組,"
            ' Placeholder columns. They are filled later by the TBB005 updates and stay 0 for rows
            ' those updates don't reach, such as service rows or items with no TBB005 entry.
            cmdTmp = cmdTmp + Ft_Cdbl("0") + " as 庫存量,"
            cmdTmp = cmdTmp + Ft_Cdbl("0") + " as 訂單未出,"
            cmdTmp = cmdTmp + Ft_Cdbl("0") + " as 採購未到,"
            ' 'I' marks item rows. Only rows with this 單據類別 receive the stock figures; service
            ' rows get 'S'.
            cmdTmp = cmdTmp + "'I' as 單據類別,"
            cmdTmp = cmdTmp + " a.C43 as 據點代碼," + Ft_IIF_Isnull("b.C18", "''") + " as 摘要,d.A01 as EmpID,e.A01 as CusID"
            cmdTmp = cmdTmp + " into " + Ft_Tb("t1")
            ' Apart from the header-to-line inner join, every join is a left join. A sales line
            ' whose item, staff, customer, unit or category record is missing is still kept, with
            ' those fields null.
            cmdTmp = cmdTmp + " from ((((((TBB009 a "
            cmdTmp = cmdTmp + " inner join TBB011 b on a.A01=b.A01 and a.A02=b.A02)"
            cmdTmp = cmdTmp + " left  join TBA011 c on b.C01=c.A01)"
            cmdTmp = cmdTmp + " left  join TBA007 d on b.C05=d.A01)"
            cmdTmp = cmdTmp + " left  join TBA037 e on a.C04=e.A01)"
            cmdTmp = cmdTmp + " left join TBA105 f on c.C07=f.A01)"
            cmdTmp = cmdTmp + " left join TBA013 g on c.C04=g.A01)"
            ' The date range uses the raw text of TxtDay1 and TxtDay2, so the comparison depends
            ' on a.C01 and the text boxes using the same date format.
            cmdTmp = cmdTmp + String.Format(" where a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text), SqlInsert(TxtDay2.Text))
            ' Unless CheckBox1 is checked or a specific item is entered, only items with an empty
            ' c.C17 are included. The 含/不含回數券 note in the sheet heading tests this same condition.
            If CheckBox1.Checked = False And Trim(TxtItem.Text.Trim) = "" Then
                cmdTmp = cmdTmp + " and c.C17='' "
            End If
            ' itemTypeName2 is inserted as-is into the IN list; the per-site loops further down
            ' split this same string on commas.
            If itemTypeName2.Trim <> "" Then
                cmdTmp = cmdTmp + String.Format(" and a.C43 in ({0})", itemTypeName2)
            End If
            cmdTmp = cmdTmp + strWhere
            sbSql.AppendLine(cmdTmp)
            ' Runs the SELECT INTO so t1 exists before the cost pass and the return inserts refer
            ' to it.
            Exec_SqlMSAC(AdoConn1, sbSql)

            '金額、成本(拆分)
            If PuC883 = "B" Then '依拆分
                Dim strInTB As String = ""
                strInTB = "(select ItemCode from " + Ft_Tb("t1") + " group by ItemCode)"
                cmdTmp = " Select a.C03 As itemid,sum(b.C02*c.C34) As 成本 from (((TBA151 a"
                cmdTmp = cmdTmp + " inner join TBA153 b on a.A01=b.A01)"
                cmdTmp = cmdTmp + " inner join TBA011 c on b.C04=c.A01)"
                cmdTmp = cmdTmp + " inner join " + strInTB + " d on a.C03=d.ItemCode)"
                cmdTmp = cmdTmp + " where a.C09 ='T'"
                ' The grouping includes a.A01, so one item can come back in several groups. Each
                ' group issues its own UPDATE, and whichever runs last decides the stored cost.
                cmdTmp = cmdTmp + " group by a.A01,a.C03"
                Dim tDataTable3 As New DataTable
                tDataTable3 = AdoConn1.GetDataTable(AdoConn1, cmdTmp, tmp1)
                ' GetDataTable reports problems through tmp1. A non-empty message is raised
                ' through Err and the report stops.
                If tmp1.Trim <> "" Then Err.Description = tmp1 : Err.Raise(1)
                sbSql.Clear()
                Dim 成本 As Double = 0

                ' Builds one UPDATE per row and sends them all as a single batch after the loop.
                For Each dr1 As DataRow In tDataTable3.Rows
                    成本 = CDBL_X(dr1("成本").ToString)

                    cmdTmp = "update " + Ft_Tb("t1") + " set "
                    ' The summed cost is rounded to intRound places and multiplied by each line's
                    ' Qty. Example: a cost of 45.678 with intRound 2 and Qty 3 gives 平均成本 137.04,
                    ' and 毛利 = Amt − 137.04.
                    cmdTmp = cmdTmp + "平均成本=(round(" & 成本 & "," & intRound & ")*Qty)"
                    cmdTmp = cmdTmp + ",毛利=(Amt-(round(" & 成本 & "," & intRound & ")*Qty)) "
                    cmdTmp = cmdTmp + String.Format(" where ItemCode={0}", SqlInsert(dr1("itemid").ToString))
                    sbSql.AppendLine(cmdTmp)
                Next
                Exec_SqlMSAC(AdoConn1, sbSql)

                sbSql.Clear()
            End If

            sbSql.Clear()
            '加退貨
            cmdTmp = " insert into " + Ft_TableTemp("t1")
            ' A return line takes cNo from a.C33, so with the default sort it lands next to the
            ' sale it refers to, and its own number goes into NoUn.
            cmdTmp = cmdTmp + " Select a.C33 As cNo , " + Ft_IIF_Isnull("b.A01", "''") + " as NoUn,a.C01+' ' + a.C02 as Days,b.C01 as ItemCode,h.C01 + '_' + b.C01 as ItemCode11,c.C30 as BarCode,"
            ' Quantity, amount, cost and 毛利 are all negated, so returns subtract in the totals.
            ' Example: returning 2 units worth 300 gives Qty −2 and Amt −300; at a cost of 80.46
            ' that gives 平均成本 −160.92 and 毛利 −139.08.
            cmdTmp = cmdTmp + " c.C01 as ItemName,(b.C02 * -1) as Qty,b.C03 as QtyAmt, (b.C04 * -1) as Amt,b.C06 as SD,d.C02 as Emp,"
            cmdTmp = cmdTmp + "rtrim(f.A01)+' '+f.c02 as Cus,'' as memo1," + Ft_IIF_Isnull("g.C01", "''") + " as 單位,"
            If PuC883 = "B" Then
                cmdTmp = cmdTmp + "(round(c.C34," & intRound & ")*(b.C02 *-1)) as 平均成本,"
                cmdTmp = cmdTmp + "((b.C04 * -1)-(round(c.C34," & intRound & ")*(b.C02 *-1))) as 毛利,"
            Else
                cmdTmp = cmdTmp + "(round(b.C27," & intRound & ")*(b.C02 *-1)) as 平均成本,"
                cmdTmp = cmdTmp + "((b.C04 * -1)-(round(b.C27," & intRound & ")*(b.C02 *-1))) as 毛利,"
            End If

            cmdTmp = cmdTmp + "0 as 毛利率,a.C03 as Ps,b.C17 as 配組,"
            cmdTmp = cmdTmp + Ft_Cdbl("0") + " as 庫存量,"
            cmdTmp = cmdTmp + Ft_Cdbl("0") + " as 訂單未出,"
            cmdTmp = cmdTmp + Ft_Cdbl("0") + " as 採購未到,"
            cmdTmp = cmdTmp + "'I' as 單據類別,"
            cmdTmp = cmdTmp + " a.C43 as 據點代碼,'' as 摘要,d.A01 as EmpID,f.A01 as CusID"
            cmdTmp = cmdTmp + " from (((((((TBB009R a "
            cmdTmp = cmdTmp + " inner join TBB011R b on a.A01=b.A01 and a.A02=b.A02)"
            cmdTmp = cmdTmp + " left  join TBA011 c on b.C01=c.A01)"
            cmdTmp = cmdTmp + " left  join TBA007 d on b.C05=d.A01)"
            cmdTmp = cmdTmp + " left  join TBB009 e on a.C33=e.A01)"
            cmdTmp = cmdTmp + " left  join TBA037 f on a.C04=f.A01)"
            cmdTmp = cmdTmp + " left join TBA105 g on c.C07=g.A01)"
            cmdTmp = cmdTmp + " left join TBA013 h on c.C04=h.A01)"
            ' This insert takes returns whose C33 matches a cNo already in t1. The second insert
            ' below takes the rest with NOT IN, so each return line is inserted exactly once.
            cmdTmp = cmdTmp + " where " + Ft_IIF_Isnull("a.C33", "''") + " in (select distinct cNo from " + Ft_TableTemp("t1") + ")"
            cmdTmp = cmdTmp + String.Format(" and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text), SqlInsert(TxtDay2.Text))
            If itemTypeName2.Trim <> "" Then
                cmdTmp = cmdTmp + String.Format(" and a.C43 in ({0})", itemTypeName2)
            End If
            cmdTmp = cmdTmp + strWhere
            sbSql.AppendLine(cmdTmp)

            '加退貨(其他)
            cmdTmp = " insert into " + Ft_TableTemp("t1")
            cmdTmp = cmdTmp + " select a.C33 as cNo ,a.A01 as NoUn,a.C01+' ' + a.C02 as Days,b.C01 as ItemCode,h.C01 + '_' + b.C01 as ItemCode11,c.C30 as BarCode,"
            cmdTmp = cmdTmp + " c.C01 as ItemName,(b.C02 * -1) as Qty,b.C03 as QtyAmt,(b.C04 * -1) as Amt,b.C06 as SD,e.C02 as Emp,"
            cmdTmp = cmdTmp + "rtrim(d.A01)+' '+d.c02 as Cus,'' as memo1," + Ft_IIF_Isnull("g.C01", "''") + " as 單位,"
            If PuC883 = "B" Then
                cmdTmp = cmdTmp + "(round(c.C34," & intRound & ")*(b.C02 *-1)) as 平均成本,"
                cmdTmp = cmdTmp + "((b.C04 * -1)-(round(c.C34," & intRound & ")*(b.C02*-1 ))) as 毛利,"
            Else
                cmdTmp = cmdTmp + "(round(b.C27," & intRound & ")*(b.C02 *-1)) as 平均成本,"
                cmdTmp = cmdTmp + "((b.C04 * -1)-(round(b.C27," & intRound & ")*(b.C02*-1 ))) as 毛利,"
            End If

            cmdTmp = cmdTmp + "0 as 毛利率,a.C03 as Ps,b.C17 as 配組,"
            cmdTmp = cmdTmp + Ft_Cdbl("0") + " as 庫存量,"
            cmdTmp = cmdTmp + Ft_Cdbl("0") + " as 訂單未出,"
            cmdTmp = cmdTmp + Ft_Cdbl("0") + " as 採購未到,"
            cmdTmp = cmdTmp + "'I' as 單據類別,"
            cmdTmp = cmdTmp + " a.C43 as 據點代碼,'' as 摘要,e.A01 as EmpID,d.A01 as CusID"
            cmdTmp = cmdTmp + " from ((((((TBB009R a " + " inner join TBB011R b on a.A01=b.A01 and a.A02=b.A02)"
            cmdTmp = cmdTmp + " left  join TBA011 c on b.C01=c.A01)"
            cmdTmp = cmdTmp + " left  join TBA037 d on a.C04=d.A01)"
            cmdTmp = cmdTmp + " left join TBA007 e on b.C05 = e.A01)"
            cmdTmp = cmdTmp + " left join TBA105 g on c.C07=g.A01)"
            cmdTmp = cmdTmp + " left join TBA013 h on c.C04=h.A01)"
            ' Inserting rows in the first return pass adds no new cNo values, because those rows
            ' reuse existing ones. So when both statements run in one batch, this NOT IN still
            ' sees the same set.
            cmdTmp = cmdTmp + " where " + Ft_IIF_Isnull("a.C33", "''") + " not in (select distinct cNo from " + Ft_TableTemp("t1") + ")"
            cmdTmp = cmdTmp + String.Format(" and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text), SqlInsert(TxtDay2.Text))
            If itemTypeName2.Trim <> "" Then
                cmdTmp = cmdTmp + String.Format(" and a.C43 in ({0})", itemTypeName2)
            End If
            cmdTmp = cmdTmp + strWhere
            sbSql.AppendLine(cmdTmp)

            '服務資料要出現
            If ckPrnS.Checked And TxtSupplier.Text.Trim = "" Then
                cmdTmp = " insert into " + Ft_TableTemp("t1")
                cmdTmp = cmdTmp + " select a.A01 as cNo ,' ' as NoUn,a.C01+' ' + a.C02 as Days,b.C01 as ItemCode,c.C01 + '_' + b.C01 as ItemCode11,'' as BarCode,"
                ' A service row carries zero cost and 毛利, a single-space NoUn (blank after
                ' trimming) and an item name tagged 【服務】. Its ItemCode11 joins the service name,
                ' not a category, with the code.
                cmdTmp = cmdTmp + " c.C01+ '【服務】'as ItemName,b.C22 as qty,b.C02 as QtyAmt,b.C03 as Amt,b.C07 as SD,d.C02 as Emp,rtrim(e.A01)+' '+e.c02 as Cus,b.C18 as memo1,''as 單位,0 as 平均成本,0 as 毛利,"
                cmdTmp = cmdTmp + " 0 as 毛利率,a.C03 as Ps,b.C24 as 配組,"
                cmdTmp = cmdTmp + Ft_Cdbl("0") + " as 庫存量,"
                cmdTmp = cmdTmp + Ft_Cdbl("0") + " as 訂單未出,"
                cmdTmp = cmdTmp + Ft_Cdbl("0") + " as 採購未到,"
                cmdTmp = cmdTmp + "'S' as 單據類別,"
                cmdTmp = cmdTmp + " a.C43 as 據點代碼," + Ft_IIF_Isnull("b.C14", "''") + " as 摘要,d.A01 as EmpID,e.A01 as CusID"
                cmdTmp = cmdTmp + " from (((TBB009 a "
                cmdTmp = cmdTmp + " inner join TBB010 b on a.A01=b.A01 and a.A02=b.A02)"
                cmdTmp = cmdTmp + " left  join TBA015 c on b.C01=c.A01)"
                cmdTmp = cmdTmp + " left  join TBA007 d on b.C04=d.A01)"
                cmdTmp = cmdTmp + " left  join TBA037 e on a.C04=e.A01"
                cmdTmp = cmdTmp + String.Format(" where a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text), SqlInsert(TxtDay2.Text))
                If itemTypeName2.Trim <> "" Then
                    cmdTmp = cmdTmp + String.Format(" and a.C43 in ({0})", itemTypeName2)
                End If
                ' strWhere doesn't fit these aliases (staff is b.C04 here, not b.C05), so the
                ' staff, item and customer filters are rebuilt for service lines; category and
                ' supplier filters are not applied.
                If Trim(ComboEmp.SelectedValue) <> "" Then cmdTmp = cmdTmp + String.Format(" and b.C04={0}", SqlInsert(ComboEmp.SelectedValue))
                If Trim(TxtItem.Text.Trim) <> "" Then cmdTmp = cmdTmp + String.Format(" and b.C01={0}", SqlInsert(TxtItem.Text.Trim))
                If Trim(TxtC.Text.Trim) <> "" Then cmdTmp = cmdTmp + Ft_Like("and", "a.C04", TxtC.Text)
                sbSql.AppendLine(cmdTmp)
            End If

            ' Runs both return inserts and the optional service insert together, after the cost
            ' pass has already updated the sales rows.
            Exec_SqlMSAC(AdoConn1, sbSql)

            ' Clears any aggregate tables left from a previous run so that the SELECT INTO
            ' statements below can create them.
            Exec_Sql(AdoConn1, "Drop table " + Ft_Tb("TBB005_order_181228") + "")
            Exec_Sql(AdoConn1, "Drop table " + Ft_Tb("TBB005_Out_181228") + "")

            '訂單未出
            If itemTypeName2.Trim = "" Then

                cmdTmp = " select A01,sum(C03) as C03 into " + Ft_Tb("TBB005_order_181228") + " from TBB005"
                cmdTmp = cmdTmp + " group by A01"
                AdoConn1.objCmd.CommandText = cmdTmp
                AdoConn1.objCmd.ExecuteNonQuery()

                ' Ft_Update_Join copies b.C03 into 訂單未出 where ItemCode matches A01, and only for
                ' 'I' rows.
                cmdTmp = Ft_Update_Join(Ft_Tb("t1"), Ft_Tb("TBB005_order_181228"), "a.訂單未出=b.C03", "a.ItemCode=b.A01", "a.單據類別='I'")
                AdoConn1.objCmd.CommandText = cmdTmp
                AdoConn1.objCmd.ExecuteNonQuery()

            Else '有分據點

                ' One pass per site in itemTypeName2. Each element is used as-is in SQL, in the
                ' same form it had inside the IN list.
                Dim cmSplit() As String = Split(itemTypeName2, ","), iCount As Integer
                For iCount = 0 To cmSplit.Length - 1

                    cmdTmp = " select A01,sum(C03) as C03 into " + Ft_Tb("TBB005_order_181228") + " from TBB005"
                    cmdTmp = cmdTmp + String.Format(" where A03={0}", cmSplit(iCount))
                    cmdTmp = cmdTmp + " group by A01"
                    AdoConn1.objCmd.CommandText = cmdTmp
                    AdoConn1.objCmd.ExecuteNonQuery()

                    ' The extra 據點代碼 condition means each site's totals update only the rows from
                    ' that site.
                    cmdTmp = Ft_Update_Join(Ft_Tb("t1"), Ft_Tb("TBB005_order_181228"), "a.訂單未出=b.C03", "a.ItemCode=b.A01", "a.單據類別='I' AND a.據點代碼=" + cmSplit(iCount))
                    AdoConn1.objCmd.CommandText = cmdTmp
                    AdoConn1.objCmd.ExecuteNonQuery()

                    ' The aggregate table is dropped inside the loop so that the next site's
                    ' SELECT INTO can create it again.
                    Exec_Sql(AdoConn1, "Drop table " + Ft_TableTemp("TBB005_order_181228") + "")

                Next
            End If

            '庫存量 & 採購未到
            Dim strWHTemp As String = ""
            ' Stock (C01) and pending purchases (C04) come from TBB005 in the same two ways: one
            ' total per item, or one pass per site.
            If itemTypeName2.Trim = "" Then

                cmdTmp = " select A01,sum(C01) as C01,sum(C04) as C04 into " + Ft_Tb("TBB005_Out_181228") + " from TBB005"
                cmdTmp = cmdTmp + " group by A01"
                AdoConn1.objCmd.CommandText = cmdTmp
                AdoConn1.objCmd.ExecuteNonQuery()

                cmdTmp = Ft_Update_Join(Ft_Tb("t1"), Ft_Tb("TBB005_Out_181228"), "a.庫存量=b.C01,a.採購未到=b.C04", "a.ItemCode=b.A01", "a.單據類別='I'")
                AdoConn1.objCmd.CommandText = cmdTmp
                AdoConn1.objCmd.ExecuteNonQuery()

            Else

                Dim strWH As String = "", cmSplit() As String = Split(itemTypeName2, ","), iCount As Integer
                For iCount = 0 To cmSplit.Length - 1

                    cmdTmp = " select A01,sum(C01) as C01,sum(C04) as C04 into " + Ft_Tb("TBB005_Out_181228") + " from TBB005"

                    '增加針對全部出庫單撈出已被重新轉過的庫存
                    If Not pub_get_OrderOutWH_Whid_no_sql(AdoConn1, cmSplit(iCount), strWH, strWHTemp) Then strWH = cmSplit(iCount)
                    cmdTmp = cmdTmp + " where A03=" & SqlInsert(strWH)

                    cmdTmp = cmdTmp + " group by A01"
                    AdoConn1.objCmd.CommandText = cmdTmp
                    AdoConn1.objCmd.ExecuteNonQuery()

                    ' The update is still keyed on the original site (cmSplit), even when stock
                    ' was read for the substituted strWH.
                    cmdTmp = Ft_Update_Join(Ft_Tb("t1"), Ft_Tb("TBB005_Out_181228"), "a.庫存量=b.C01,a.採購未到=b.C04", "a.ItemCode=b.A01", "a.單據類別='I' AND a.據點代碼=" + cmSplit(iCount))
                    AdoConn1.objCmd.CommandText = cmdTmp
                    AdoConn1.objCmd.ExecuteNonQuery()

                    Exec_Sql(AdoConn1, "Drop table " + Ft_TableTemp("TBB005_Out_181228") + "")

                Next
            End If

            ' Final cleanup of both aggregate tables.
            Exec_Sql(AdoConn1, "Drop table " + Ft_TableTemp("TBB005_order_181228") + "")
            Exec_Sql(AdoConn1, "Drop table " + Ft_TableTemp("TBB005_Out_181228") + "")

            ' Reads every t1 row with its site name. The left join keeps rows whose 據點代碼 has no
            ' TBA106 entry, with a null name.
            cmdTmp = " select a.*,b.C01 as 據點名稱 " + _
            " from ( " + Ft_TableTemp("t1") + " as a left join TBA106 as b on a.據點代碼=b.A01) "

            ' The stock-state filter applies only when stock printing is on: B keeps rows with
            ' non-zero stock, C keeps rows with zero stock, and any other value keeps all rows.
            If CkprnTBB005.Checked Then
                If Comboinv.SelectedValue = "B" Then
                    cmdTmp = cmdTmp + " where a.庫存量<>0"
                ElseIf Comboinv.SelectedValue = "C" Then
                    cmdTmp = cmdTmp + " where a.庫存量=0"
                End If
            End If

            ' Each sort option puts its key first, and the export uses that same key to detect
            ' group breaks. Values outside 0–6 add no ORDER BY and produce no group breaks.
            Select Case ComboBoxkind.SelectedValue
                Case "0" '銷售單號
                    cmdTmp = cmdTmp + " order by a.cNo,a.配組,a.ItemCode,a.NoUn"
                Case "1" '銷售日期
                    cmdTmp = cmdTmp + " order by a.Days,a.cNo ,a.配組,a.ItemCode,a.NoUn"
                Case "2" '商品代碼
                    cmdTmp = cmdTmp + " order by a.ItemCode,a.cNo ,a.配組,a.NoUn"
                Case "3" '據點代碼
                    cmdTmp = cmdTmp + " order by a.據點代碼,a.cNo ,a.配組,a.ItemCode,a.NoUn"
                Case "4" '服務員代碼
                    ' Staff and customer sorts run in descending order; the remaining keys keep
                    ' rows of one document and its combo lines together.
                    cmdTmp = cmdTmp + " order by a.EmpID desc,a.cNo ,a.配組,a.ItemCode,a.NoUn"
                Case "5" '顧客
                    cmdTmp = cmdTmp + " order by a.CusID desc,a.cNo ,a.配組,a.ItemCode,a.NoUn"
                Case "6" '商品名稱
                    cmdTmp = cmdTmp + " order by a.ItemName,a.cNo ,a.配組,a.ItemCode,a.NoUn"
            End Select

            AdoConn1.objCmd.CommandText = cmdTmp
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt1)

            ' fun_ExlRowMaxCk checks the row count before the sheet is built; a rejection raises
            ' its message in tmp1.
            If fun_ExlRowMaxCk(dt1.Rows.Count, tmp1) = False Then Err.Description = tmp1 : Err.Raise(1)

            ' t1 is dropped only after its rows are held in dt1, so everything below works from
            ' memory.
            cmdTmp = " Drop table " + Ft_TableTemp("t1")
            AdoConn1.objCmd.CommandText = cmdTmp
            AdoConn1.objCmd.ExecuteNonQuery()

            ' With no rows, the Else branch raises the "no matching data" message instead of
            ' writing a file.
            If dt1.Rows.Count > 0 Then

                ' The progress bar advances once per data row. Its Value also serves as the "not
                ' the first row" test in the group-break logic.
                ProgressBar1.Maximum = dt1.Rows.Count + 1
                ProgressBar1.Value = 0

                Try

                    Dim bolP As Integer
                    Dim rowNo As Integer = 0
                    ' Columns 0 through ColMaxI (20) form the report grid; ColMax (21) is the
                    ' column just past it, used for the 交易備註 text.
                    Dim ColMaxI As Integer = 20
                    Dim ColMax As Short = 21
                    Dim fist As Boolean = True
                    ' Chr(64 + 20) gives the letter "T".
                    Dim colT As String = Chr(64 + ColMaxI)
                    bolP = 1
                    With New HSSFWorkbook
                        Dim mss As New IO.MemoryStream()
                        Dim sheet As HSSFSheet = .CreateSheet
                        Dim dataformat As HSSFDataFormat = .CreateDataFormat
                        Dim dataformat0 As HSSFDataFormat = .CreateDataFormat
                        Dim ifonta, ifonta1, ifontF, ifontF1, iFontR, iFontR2 As IFont
                        Dim StyleTIT, styleTR1 As HSSFCellStyle
                        Dim styleF1, styleF2, styleF3, styleF4, styleF5, styleF5R As HSSFCellStyle
                        Dim styleR1, styleR2, styleR4, styleR5, styleR5R As HSSFCellStyle
                        Dim styleF32, styleF33, styleFB33, styleF33R, styleFB33R, styleF32R As HSSFCellStyle

                        ' NPOI widths are in 1/256 of a character, so 2048 is about 8 characters
                        ' and 1024*3 about 12. A width of 0 hides the column while keeping its
                        ' cells.
                        For k = 0 To ColMaxI
                            sheet.SetColumnWidth(k, 2048)
                        Next

                        sheet.SetColumnWidth(0, 1024 * 3)
                        sheet.SetColumnWidth(1, 1024 * 3)

                        sheet.SetColumnWidth(2, 1024 * 3 + 512)
                        sheet.SetColumnWidth(3, 1024 * 4)
                        sheet.SetColumnWidth(4, 1024 * 6 + 768)
                        sheet.SetColumnWidth(5, 1024 * 8)
                        sheet.SetColumnWidth(13, 1024 * 3 + 256)

                        ' Column 11 (site) is hidden when PuC109 is B.
                        If PuC109 = "B" Then
                            sheet.SetColumnWidth(11, 0)
                        Else
                            sheet.SetColumnWidth(11, 2048)
                        End If

                        ' Columns 14–16 hold cost, 毛利 and margin; they are hidden unless ckCosts
                        ' is checked.
                        If ckCosts.Checked Then
                            sheet.SetColumnWidth(14, 1024 * 2 + 512)
                            sheet.SetColumnWidth(15, 1024 * 2 + 512)
                            sheet.SetColumnWidth(16, 2560)

                        Else
                            sheet.SetColumnWidth(14, 0)
                            sheet.SetColumnWidth(15, 0)
                            sheet.SetColumnWidth(16, 0)
                        End If

                        ' Columns 17–20 hold stock, 訂單未出, 採購未到 and stock minus orders; they are
                        ' hidden unless CkprnTBB005 is checked.
                        If CkprnTBB005.Checked Then
                            sheet.SetColumnWidth(17, 1024 * 2 + 512)
                            sheet.SetColumnWidth(18, 1024 * 2 + 512)
                            sheet.SetColumnWidth(19, 1024 * 2 + 512)
                            sheet.SetColumnWidth(20, 1024 * 2 + 512)
                        Else
                            sheet.SetColumnWidth(17, 0)
                            sheet.SetColumnWidth(18, 0)
                            sheet.SetColumnWidth(19, 0)
                            sheet.SetColumnWidth(20, 0)
                        End If

                        ' Unchecking CKMessage hides columns 5 and 10 after the widths above are
                        ' set, so this overrides them.
                        If CKMessage.Checked = False Then '不列印單別單號
                            sheet.SetColumnWidth(5, 0) '摘要
                            sheet.SetColumnWidth(10, 0)
                        End If

                        ' fun_excel_font is called with a size and a bold flag: 14 for the title,
                        ' 12 for the company and info rows, 10 bold for headers and 10 regular for
                        ' body rows.
                        ifonta = .CreateFont
                        fun_excel_font(ifonta, 14, True)

                        ifonta1 = .CreateFont
                        fun_excel_font(ifonta1, 12, True)

                        ifontF = .CreateFont
                        fun_excel_font(ifontF, 10, True)

                        ifontF1 = .CreateFont
                        fun_excel_font(ifontF1, 10, False)

                        ' The red font is used for return rows and for stock of zero or below.
                        ' iFontR2 goes only into styleR5R.
                        iFontR = .CreateFont : iFontR.Color = HSSFColor.RED.index
                        fun_excel_font(iFontR, 10)

                        iFontR2 = .CreateFont
                        fun_excel_fontBarcod(iFontR2, 10)
                        '----------------------------------------

                        StyleTIT = .CreateCellStyle
                        ' StyleTIT and styleTR1 center the title and company rows, and styleR4
                        ' left-aligns the date and filter rows beneath them.
                        StyleTIT.VerticalAlignment = VerticalAlignment.Center
                        StyleTIT.Alignment = HorizontalAlignment.Center
                        StyleTIT.SetFont(ifonta)


                        styleTR1 = .CreateCellStyle
                        styleTR1.VerticalAlignment = VerticalAlignment.Center
                        styleTR1.Alignment = HorizontalAlignment.Center
                        styleTR1.SetFont(ifonta1)

                        styleR4 = .CreateCellStyle
                        styleR4.VerticalAlignment = VerticalAlignment.Center
                        styleR4.Alignment = HorizontalAlignment.Left
                        styleR4.SetFont(ifonta1)

                        ' styleF5 (left) and styleF5R (centered) are the header styles, with
                        ' medium borders top and bottom. WrapText lets the vbCrLf inside labels
                        ' such as 售出/金額 show on two lines.
                        styleF5 = .CreateCellStyle
                        styleF5.BorderTop = BorderStyle.Medium
                        styleF5.BorderBottom = BorderStyle.Medium
                        styleF5.VerticalAlignment = VerticalAlignment.Center
                        styleF5.Alignment = HorizontalAlignment.Left
                        styleF5.WrapText = True
                        styleF5.SetFont(ifontF)

                        styleF5R = .CreateCellStyle
                        styleF5R.BorderTop = BorderStyle.Medium
                        styleF5R.BorderBottom = BorderStyle.Medium
                        styleF5R.VerticalAlignment = VerticalAlignment.Center
                        styleF5R.Alignment = HorizontalAlignment.Center
                        styleF5R.WrapText = True
                        styleF5R.SetFont(ifontF)

                        ' Body styles: F1 left and F2 centered with a dashed bottom edge. F3/F4
                        ' add a thick top edge to mark the first row of a new group.
                        styleF1 = .CreateCellStyle
                        styleF1.BorderBottom = BorderStyle.Dashed
                        styleF1.VerticalAlignment = VerticalAlignment.Center
                        styleF1.Alignment = HorizontalAlignment.Left
                        styleF1.SetFont(ifontF1)

                        styleF2 = .CreateCellStyle
                        styleF2.BorderBottom = BorderStyle.Dashed
                        styleF2.VerticalAlignment = VerticalAlignment.Center
                        styleF2.Alignment = HorizontalAlignment.Center
                        styleF2.SetFont(ifontF1)

                        styleF3 = .CreateCellStyle
                        styleF3.BorderTop = BorderStyle.Thick
                        styleF3.BorderBottom = BorderStyle.Dashed
                        styleF3.VerticalAlignment = VerticalAlignment.Center
                        styleF3.Alignment = HorizontalAlignment.Left
                        styleF3.SetFont(ifontF1)

                        styleF4 = .CreateCellStyle
                        styleF4.BorderTop = BorderStyle.Thick
                        styleF4.BorderBottom = BorderStyle.Dashed
                        styleF4.VerticalAlignment = VerticalAlignment.Center
                        styleF4.Alignment = HorizontalAlignment.Center
                        styleF4.SetFont(ifontF1)

                        styleF32 = .CreateCellStyle
                        styleF32.BorderBottom = BorderStyle.Dashed
                        styleF32.VerticalAlignment = VerticalAlignment.Center
                        styleF32.Alignment = HorizontalAlignment.Center
                        styleF32.DataFormat = dataformat.GetFormat("0.00%")
                        styleF32.SetFont(ifontF1)


                        ' Red versions of the body styles for return rows. FB33/FB33R add the
                        ' thick group-start edge, and F32/F32R carry a 0.00% number format.
                        styleF33 = .CreateCellStyle
                        styleF33.BorderBottom = BorderStyle.Dashed
                        styleF33.VerticalAlignment = VerticalAlignment.Center
                        styleF33.Alignment = HorizontalAlignment.Left   '靠左
                        styleF33.SetFont(iFontR)

                        styleFB33 = .CreateCellStyle
                        styleFB33.BorderTop = BorderStyle.Thick
                        styleFB33.BorderBottom = BorderStyle.Dashed
                        styleFB33.VerticalAlignment = VerticalAlignment.Center
                        styleFB33.Alignment = HorizontalAlignment.Left   '靠左
                        styleFB33.SetFont(iFontR)

                        styleF33R = .CreateCellStyle
                        styleF33R.BorderBottom = BorderStyle.Dashed
                        styleF33R.VerticalAlignment = VerticalAlignment.Center
                        styleF33R.Alignment = HorizontalAlignment.Center
                        styleF33R.SetFont(iFontR)

                        styleFB33R = .CreateCellStyle
                        styleFB33R.BorderTop = BorderStyle.Thick
                        styleFB33R.BorderBottom = BorderStyle.Dashed
                        styleFB33R.VerticalAlignment = VerticalAlignment.Center
                        styleFB33R.Alignment = HorizontalAlignment.Center
                        styleFB33R.SetFont(iFontR)

                        styleF32R = .CreateCellStyle
                        styleF32R.BorderBottom = BorderStyle.Dashed
                        styleF32R.VerticalAlignment = VerticalAlignment.Center
                        styleF32R.Alignment = HorizontalAlignment.Center
                        styleF32R.DataFormat = dataformat.GetFormat("0.00%")
                        styleF32R.SetFont(iFontR)

                        ' styleR1/styleR2 give the totals row a thin top border; styleR5 is
                        ' unbordered text for the 交易備註 cells and the summary line.
                        styleR1 = .CreateCellStyle
                        styleR1.BorderTop = BorderStyle.Thin
                        styleR1.VerticalAlignment = VerticalAlignment.Center
                        styleR1.Alignment = HorizontalAlignment.Left
                        styleR1.SetFont(ifontF1)

                        styleR2 = .CreateCellStyle
                        styleR2.BorderTop = BorderStyle.Thin
                        styleR2.VerticalAlignment = VerticalAlignment.Center
                        styleR2.Alignment = HorizontalAlignment.Center
                        styleR2.SetFont(ifontF1)

                        styleR5 = .CreateCellStyle
                        styleR5.VerticalAlignment = VerticalAlignment.Center
                        styleR5.Alignment = HorizontalAlignment.Left
                        styleR5.SetFont(ifontF1)

                        styleR5R = .CreateCellStyle
                        styleR5R.BorderBottom = BorderStyle.Dashed
                        styleR5R.VerticalAlignment = VerticalAlignment.Center
                        styleR5R.Alignment = HorizontalAlignment.Right
                        styleR5R.SetFont(iFontR2)

                        ' Row 0 is created before the loop; the first pass fills it with the
                        ' company name.
                        Dim sR As HSSFRow = sheet.CreateRow(rowNo)

                        Dim nTmp As String = ""
                        Dim Cc02 As String = ""
                        Dim cC021 As String = "", dtb As Boolean = False
                        For k = 0 To dt1.Rows.Count - 1

                            ' This block runs once, on the first data row. It writes rows 0–4
                            ' (company, title, print date, date range, filters) and the two header
                            ' rows, then leaves sR on row 7.
                            If fist Then
                                '標題與地址
                                Dim cell As HSSFCell = sR.CreateCell(0)
                                cell.CellStyle = styleTR1
                                cell.SetCellValue(strA1)
                                ' Each heading line is passed to setCellDataType over columns 0
                                ' through ColMaxI.
                                setCellDataType(sheet, rowNo, 0, rowNo, ColMaxI)

                                rowNo = rowNo + 1
                                sR = sheet.CreateRow(rowNo)
                                Dim cell2 As HSSFCell = sR.CreateCell(0)
                                cell2.CellStyle = StyleTIT
                                cell2.SetCellValue(Str)
                                setCellDataType(sheet, rowNo, 0, rowNo, ColMaxI)

                                rowNo = rowNo + 1
                                sR = sheet.CreateRow(rowNo)
                                Dim cell3 As HSSFCell = sR.CreateCell(0)
                                cell3.CellStyle = styleR4
                                cell3.SetCellValue(fw("列印日期:") + Cdays())
                                setCellDataType(sheet, rowNo, 0, rowNo, ColMaxI)

                                rowNo = rowNo + 1
                                sR = sheet.CreateRow(rowNo)
                                Dim cell37 As HSSFCell = sR.CreateCell(0)
                                cell37.CellStyle = styleR4
                                cell37.SetCellValue(fw("銷售/銷退日期:") + TxtDay1.Text + "～" + TxtDay2.Text)
                                setCellDataType(sheet, rowNo, 0, rowNo, ColMaxI)

                                ' cC021 collects the filter notes, separated by full-width commas.
                                ' The first note added has no leading comma; each later one starts
                                ' with "，".
                                rowNo = rowNo + 1
                                sR = sheet.CreateRow(rowNo)
                                If Trim(tit01) <> "" Then
                                    cC021 = cC021 + fw("產品分類：") + tit011
                                End If
                                ' When PuC141 is B, the note reads 不含回數券 under the same condition
                                ' that added the c.C17 = '' filter to the SQL, and reads 含回數券
                                ' otherwise.
                                If PuC141 = "B" Then
                                    If CheckBox1.Checked = False And Trim(TxtItem.Text.Trim) = "" Then
                                        If cC021.Trim = "" Then
                                            cC021 = cC021 + fw("不含回數券")
                                        Else
                                            cC021 = cC021 + fw("，不含回數券")
                                        End If
                                    Else
                                        If cC021.Trim = "" Then
                                            cC021 = cC021 + fw("含回數券")
                                        Else
                                            cC021 = cC021 + fw("，含回數券")
                                        End If
                                    End If
                                End If

                                ' Looks up the selected staff member's C28 and appends it as
                                ' 【ps.…】 only when it is not empty.
                                If Trim(ComboEmp.SelectedValue) <> "" Then
                                    nTmp = ""
                                    nTmp = Fun_GetData(AdoConn1, " select C28 From TBA007 Where A01=" & SqlInsert(ComboEmp.SelectedValue) & "")
                                    If cC021.Trim = "" Then
                                        cC021 = cC021 & fw("服務員：") + ComboEmp.Text & IIf(nTmp <> "", "【ps." + nTmp + "】", "")
                                    Else
                                        cC021 = cC021 & fw("，服務員：") + ComboEmp.Text & IIf(nTmp <> "", "【ps." + nTmp + "】", "")
                                    End If
                                End If

                                If Trim(lblC02.Text) <> "" Then
                                    If cC021.Trim = "" Then
                                        cC021 = cC021 + fw("廠商：") + lblC02.Text
                                    Else
                                        cC021 = cC021 + fw("，廠商：") + lblC02.Text
                                    End If
                                End If
                                ' The customer label LabC is preferred; the raw TxtC code is shown
                                ' only when the label is blank.
                                If Trim(LabC.Text) <> "" Then
                                    If cC021.Trim = "" Then
                                        cC021 = cC021 + fw("顧客：") + LabC.Text
                                    Else
                                        cC021 = cC021 + fw("，顧客：") + LabC.Text
                                    End If
                                Else
                                    If Trim(TxtC.Text) <> "" Then
                                        If cC021.Trim = "" Then
                                            cC021 = cC021 + fw("顧客：") + TxtC.Text
                                        Else
                                            cC021 = cC021 + fw("，顧客：") + TxtC.Text
                                        End If
                                    End If
                                End If

                                Dim cell41 As HSSFCell = sR.CreateCell(0)
                                cell41.CellStyle = styleR4
                                cell41.SetCellValue(cC021)
                                setCellDataType(sheet, rowNo, 0, rowNo, ColMaxI)
                                '---

                                rowNo = rowNo + 1
                                sR = sheet.CreateRow(rowNo)
                                sR.Height = 300
                                ' All 21 cells of the first header row are created up front, so
                                ' the GetCell calls below never return Nothing.
                                For j2 As Integer = 0 To ColMaxI
                                    Dim cellz = sR.CreateCell(j2)
                                Next

                                Dim cell4 As HSSFCell = sR.GetCell(0)
                                cell4.CellStyle = styleF5
                                cell4.SetCellValue(fw("銷售單號"))
                                ' Each header column is passed to setCellDataType over rowNo to
                                ' rowNo + 1, pairing each label with the styled cell in the second
                                ' header row.
                                setCellDataType(sheet, rowNo, 0, rowNo + 1, 0)
                                Dim cell5 As HSSFCell = sR.GetCell(1)
                                cell5.CellStyle = styleF5
                                cell5.SetCellValue(fw("銷退單號"))
                                setCellDataType(sheet, rowNo, 1, rowNo + 1, 1)
                                Dim cell6 As HSSFCell = sR.GetCell(2)
                                cell6.CellStyle = styleF5
                                cell6.SetCellValue(fw("日期"))
                                setCellDataType(sheet, rowNo, 2, rowNo + 1, 2)

                                ' The header reads 商品條碼 or 商品代碼 depending on CombobarCode,
                                ' matching what the detail rows print in column 3. With ckPrnS
                                ' checked, column 4's label also names services.
                                If ckPrnS.Checked Then
                                    If CombobarCode.SelectedValue = "B" Then
                                        Dim cell7 As HSSFCell = sR.GetCell(3)
                                        cell7.CellStyle = styleF5
                                        cell7.SetCellValue(fw("商品條碼"))
                                        setCellDataType(sheet, rowNo, 3, rowNo + 1, 3)
                                    Else '商品代碼
                                        Dim cell7 As HSSFCell = sR.GetCell(3)
                                        cell7.CellStyle = styleF5
                                        cell7.SetCellValue(fw("商品代碼"))
                                        setCellDataType(sheet, rowNo, 3, rowNo + 1, 3)
                                    End If

                                    Dim cell8 As HSSFCell = sR.GetCell(4)
                                    cell8.CellStyle = styleF5
                                    cell8.SetCellValue(fw("商品(服務)名稱"))
                                    setCellDataType(sheet, rowNo, 4, rowNo + 1, 4)
                                Else
                                    If CombobarCode.SelectedValue = "B" Then
                                        Dim cell7 As HSSFCell = sR.GetCell(3)
                                        cell7.CellStyle = styleF5
                                        cell7.SetCellValue(fw("商品條碼"))
                                        setCellDataType(sheet, rowNo, 3, rowNo + 1, 3)
                                    Else '商品代碼
                                        Dim cell7 As HSSFCell = sR.GetCell(3)
                                        cell7.CellStyle = styleF5
                                        cell7.SetCellValue(fw("商品代碼"))
                                        setCellDataType(sheet, rowNo, 3, rowNo + 1, 3)
                                    End If

                                    Dim cell8 As HSSFCell = sR.GetCell(4)
                                    cell8.CellStyle = styleF5
                                    cell8.SetCellValue(fw("商品名稱"))
                                    setCellDataType(sheet, rowNo, 4, rowNo + 1, 4)
                                End If

                                Dim cell9 As HSSFCell = sR.GetCell(5)
                                cell9.CellStyle = styleF5
                                cell9.SetCellValue(fw("折扣說明"))
                                setCellDataType(sheet, rowNo, 5, rowNo + 1, 5)

                                Dim cell10 As HSSFCell = sR.GetCell(6)
                                cell10.CellStyle = styleF5R
                                cell10.SetCellValue(fw("數量"))
                                setCellDataType(sheet, rowNo, 6, rowNo + 1, 6)

                                Dim cell1011 As HSSFCell = sR.GetCell(7)
                                cell1011.CellStyle = styleF5R
                                cell1011.SetCellValue(fw("單位"))
                                setCellDataType(sheet, rowNo, 7, rowNo + 1, 7)

                                Dim cell10r As HSSFCell = sR.GetCell(8)
                                cell10r.CellStyle = styleF5R
                                cell10r.SetCellValue(fw("單價"))
                                setCellDataType(sheet, rowNo, 8, rowNo + 1, 8)

                                Dim cell11 As HSSFCell = sR.GetCell(9)
                                cell11.CellStyle = styleF5R
                                cell11.SetCellValue(fw("售出") + vbCrLf + fw("金額"))
                                setCellDataType(sheet, rowNo, 9, rowNo + 1, 9)

                                Dim cell13 As HSSFCell = sR.GetCell(10)
                                cell13.CellStyle = styleF5R
                                cell13.SetCellValue(fw("折扣"))
                                setCellDataType(sheet, rowNo, 10, rowNo + 1, 10)

                                ''共兩行

                                Dim cell41a As HSSFCell = sR.GetCell(11)
                                cell41a.CellStyle = styleF5R
                                cell41a.SetCellValue(fw("據點"))
                                setCellDataType(sheet, rowNo, 11, rowNo + 1, 11)

                                Dim cell42 As HSSFCell = sR.GetCell(12)
                                cell42.CellStyle = styleF5R
                                cell42.SetCellValue(fw("業績") + vbCrLf + fw("人員"))
                                setCellDataType(sheet, rowNo, 12, rowNo + 1, 12)

                                Dim cell43 As HSSFCell = sR.GetCell(13)
                                cell43.CellStyle = styleF5R
                                cell43.SetCellValue(fw("顧客"))
                                setCellDataType(sheet, rowNo, 13, rowNo + 1, 13)

                                If ckCosts.Checked Then
                                    Dim cell44 As HSSFCell = sR.GetCell(14)
                                    cell44.CellStyle = styleF5R
                                    cell44.SetCellValue(fw("平均成本"))
                                    setCellDataType(sheet, rowNo, 14, rowNo + 1, 14)

                                    Dim cell45 As HSSFCell = sR.GetCell(15)
                                    cell45.CellStyle = styleF5R
                                    cell45.SetCellValue(fw("毛利"))
                                    setCellDataType(sheet, rowNo, 15, rowNo + 1, 15)

                                    Dim cell46 As HSSFCell = sR.GetCell(16)
                                    cell46.CellStyle = styleF5R
                                    cell46.SetCellValue(fw("毛利率"))
                                    setCellDataType(sheet, rowNo, 16, rowNo + 1, 16)
                                Else
                                    ' With costs hidden, columns 14–16 still receive the header
                                    ' style and the two-row span, but no labels.
                                    sR.GetCell(14).CellStyle = styleF5R
                                    setCellDataType(sheet, rowNo, 14, rowNo + 1, 14)

                                    sR.GetCell(15).CellStyle = styleF5R
                                    setCellDataType(sheet, rowNo, 15, rowNo + 1, 15)

                                    sR.GetCell(16).CellStyle = styleF5R
                                    setCellDataType(sheet, rowNo, 16, rowNo + 1, 16)
                                End If

                                If CkprnTBB005.Checked Then
                                    Dim cell461 As HSSFCell = sR.GetCell(17)
                                    cell461.CellStyle = styleF5R
                                    cell461.SetCellValue(fw("庫存量"))
                                    setCellDataType(sheet, rowNo, 17, rowNo + 1, 17)

                                    Dim cell462 As HSSFCell = sR.GetCell(18)
                                    cell462.CellStyle = styleF5R
                                    cell462.SetCellValue(fw("訂單未出"))
                                    setCellDataType(sheet, rowNo, 18, rowNo + 1, 18)

                                    Dim cell463 As HSSFCell = sR.GetCell(19)
                                    cell463.CellStyle = styleF5R
                                    cell463.SetCellValue(fw("採購未到"))
                                    setCellDataType(sheet, rowNo, 19, rowNo + 1, 19)

                                    Dim cell463_1 As HSSFCell = sR.GetCell(20)
                                    cell463_1.CellStyle = styleF5R
                                    cell463_1.SetCellValue(fw("庫存-訂單量"))
                                    setCellDataType(sheet, rowNo, 20, rowNo + 1, 20)
                                Else
                                    sR.GetCell(17).CellStyle = styleF5R
                                    setCellDataType(sheet, rowNo, 17, rowNo + 1, 17)

                                    sR.GetCell(18).CellStyle = styleF5R
                                    setCellDataType(sheet, rowNo, 18, rowNo + 1, 18)

                                    sR.GetCell(19).CellStyle = styleF5R
                                    setCellDataType(sheet, rowNo, 19, rowNo + 1, 19)

                                    sR.GetCell(20).CellStyle = styleF5R
                                    setCellDataType(sheet, rowNo, 20, rowNo + 1, 20)

                                End If

                                ' The second header row carries only styles so that the borders of
                                ' the two-row header line up.
                                rowNo = rowNo + 1 ''換行

                                '''------------------ 第二列
                                sR = sheet.CreateRow(rowNo)
                                sR.Height = 300

                                sR.CreateCell(0).CellStyle = styleF5
                                sR.CreateCell(1).CellStyle = styleF5
                                sR.CreateCell(2).CellStyle = styleF5

                                '二
                                If ckPrnS.Checked Then
                                    sR.CreateCell(3).CellStyle = styleF5
                                    sR.CreateCell(4).CellStyle = styleF5
                                Else
                                    sR.CreateCell(3).CellStyle = styleF5
                                    sR.CreateCell(4).CellStyle = styleF5
                                End If

                                sR.CreateCell(5).CellStyle = styleF5

                                sR.CreateCell(6).CellStyle = styleF5R

                                ''共兩行
                                sR.CreateCell(7).CellStyle = styleF5R

                                sR.CreateCell(8).CellStyle = styleF5R

                                sR.CreateCell(9).CellStyle = styleF5R

                                sR.CreateCell(10).CellStyle = styleF5R

                                '''共兩行
                                sR.CreateCell(11).CellStyle = styleF5R
                                sR.CreateCell(12).CellStyle = styleF5R
                                sR.CreateCell(13).CellStyle = styleF5R
                                ' Cost and stock cells of the second header row are created only
                                ' when their columns are shown.
                                If ckCosts.Checked Then
                                    sR.CreateCell(14).CellStyle = styleF5R
                                    sR.CreateCell(15).CellStyle = styleF5R
                                    sR.CreateCell(16).CellStyle = styleF5R
                                End If

                                If CkprnTBB005.Checked Then '庫存
                                    sR.CreateCell(17).CellStyle = styleF5R
                                    sR.CreateCell(18).CellStyle = styleF5R
                                    sR.CreateCell(19).CellStyle = styleF5R
                                    sR.CreateCell(20).CellStyle = styleF5R
                                End If

                                '-----第二列

                                rowNo = rowNo + 1 ''換行

                                ' Row 7 is the first detail row; the freeze pane at the end keeps
                                ' rows 0–6 visible while scrolling.
                                sR = sheet.CreateRow(rowNo)

                                bolP = bolP + 1
                                Buy = 5
                                fist = False

                            End If

                            Dim j As Integer
                            ' All 21 cells are created before filling, so the later restyling of
                            ' columns 0–16 can use GetCell without null checks.
                            For j = 0 To ColMaxI
                                Dim cell = sR.CreateCell(j)
                            Next

                            Dim cell_ As HSSFCell
                            cell_ = sR.GetCell(0)
                            cell_.CellStyle = styleF1
                            cell_.SetCellValue(dt1.Rows(k)("cNo"))
                            cell_ = sR.GetCell(1)
                            cell_.CellStyle = styleF1
                            cell_.SetCellValue(dt1.Rows(k)("NoUn"))
                            cell_ = sR.GetCell(2)
                            cell_.CellStyle = styleF1
                            cell_.SetCellValue(dt1.Rows(k)("Days"))

                            ' Column 3 shows the barcode when CombobarCode is B and ItemCode11
                            ' (category_code) otherwise.
                            If CombobarCode.SelectedValue = "B" Then
                                cell_ = sR.GetCell(3)
                                cell_.CellStyle = styleF1
                                cell_.SetCellValue(dt1.Rows(k)("BarCode").ToString.Trim)
                            Else
                                cell_ = sR.GetCell(3)
                                cell_.CellStyle = styleF1
                                cell_.SetCellValue(dt1.Rows(k)("ItemCode11").ToString.Trim)
                            End If

                            cell_ = sR.GetCell(4)
                            cell_.CellStyle = styleF1
                            cell_.SetCellValue(dt1.Rows(k)("ItemName"))

                            Dim s1 As String = ""
                            ' Rows carrying a 配組 code look up that combo item's name, one query
                            ' per such row, and put it in front of the memo.
                            If Trim(dt1.Rows(k)("配組") & "") <> "" Then
                                s1 = Fun_GetData(AdoConn1, " select C01 From TBA011 Where A01=" & SqlInsert(Trim(dt1.Rows(k)("配組") & "")), 0)
                                s1 = fw("組合商品：") + s1 + "　"
                            End If
                            cell_ = sR.GetCell(5)
                            cell_.CellStyle = styleF1
                            ' The item name is removed from memo1 so it is not shown twice.
                            ' Example: memo1 "Tea Set sale" with ItemName "Tea Set" prints "
                            ' sale". Return rows have an empty memo1.
                            cell_.SetCellValue(s1 + (dt1.Rows(k)("memo1").ToString.Replace(dt1.Rows(k)("ItemName").ToString.Trim, "")))

                            Dim su As String = ""
                            ' The unit text is shown only when PuC101 is A; otherwise column 7 is
                            ' blank.
                            If PuC101 = "A" Then
                                su = " " & dt1.Rows(k)("單位")
                            Else
                                su = ""
                            End If
                            cell_ = sR.GetCell(6)
                            cell_.CellStyle = styleF2
                            cell_.SetCellValue(FormatRound(dt1.Rows(k)("Qty"), False))
                            cell_ = sR.GetCell(7)
                            cell_.CellStyle = styleF2
                            cell_.SetCellValue(su)
                            cell_ = sR.GetCell(8)
                            cell_.CellStyle = styleF2
                            cell_.SetCellValue(FormatRound(dt1.Rows(k)("QtyAmt"), False))
                            cell_ = sR.GetCell(9)
                            cell_.CellStyle = styleF2
                            cell_.SetCellValue(FormatRound(dt1.Rows(k)("amt"), False))
                            cell_ = sR.GetCell(10)
                            cell_.CellStyle = styleF2
                            ' The discount column shows SD through ZeroSpace with 100 and "%".
                            cell_.SetCellValue(ZeroSpace(CDBL_X(dt1.Rows(k)("SD")), 100, "%"))

                            '''第二個欄位值------------
                            '----據點名稱
                            cell_ = sR.GetCell(11)
                            cell_.CellStyle = styleF2
                            cell_.SetCellValue(dt1.Rows(k)("據點名稱") & "")
                            '---業績人員
                            cell_ = sR.GetCell(12)
                            cell_.CellStyle = styleF2
                            cell_.SetCellValue(dt1.Rows(k)("Emp") & "")
                            '---客戶代碼 客戶名稱
                            cell_ = sR.GetCell(13)
                            cell_.CellStyle = styleF2
                            cell_.SetCellValue(dt1.Rows(k)("Cus") & "")
                            '---第二個欄位值------------

                            If ckCosts.Checked Then
                                ' Cost, 毛利, margin and the 交易備註 text are written only in this
                                ' branch, and the cost totals add up only here.
                                cell_ = sR.GetCell(14)
                                cell_.CellStyle = styleF2
                                cell_.SetCellValue(FormatRound(dt1.Rows(k)("平均成本"), False))
                                cell_ = sR.GetCell(15)
                                cell_.CellStyle = styleF2
                                cell_.SetCellValue(FormatRound(dt1.Rows(k)("毛利"), False))
                                ' A zero amount would give a division by zero, so margin is
                                ' printed as "0%" instead.
                                If CDBL_X(dt1.Rows(k)("amt") & "") = 0 Then
                                    cell_ = sR.GetCell(16)
                                    cell_.CellStyle = styleF2
                                    cell_.SetCellValue("0%")
                                Else
                                    cell_ = sR.GetCell(16)
                                    cell_.CellStyle = styleF2
                                    ' 毛利/amt is rounded to two places and scaled to percent.
                                    ' Example: 139.08 / 300 = 0.4636, which rounds to 0.46, which
                                    ' prints as "46%". Return rows have both values negative, so
                                    ' they show positive margins.
                                    Dim cmpp As Double = RoundS(CDBL_X(dt1.Rows(k)("毛利") & "") / CDBL_X(dt1.Rows(k)("amt") & ""), 2) * 100
                                    cell_.SetCellValue(cmpp.ToString.Trim + "%")
                                End If

                                If CkprnTBB005.Checked Then
                                    cell_ = sR.GetCell(17)
                                    cell_.CellStyle = styleF2
                                    cell_.SetCellValue(FormatRound(dt1.Rows(k)("庫存量"), False))
                                    ' Stock of zero or below is shown in red.
                                    If dt1.Rows(k)("庫存量") <= 0 Then
                                        sR.GetCell(17).CellStyle = styleF33R
                                    End If
                                    cell_ = sR.GetCell(18)
                                    cell_.CellStyle = styleF2
                                    cell_.SetCellValue(FormatRound(dt1.Rows(k)("訂單未出"), False))
                                    cell_ = sR.GetCell(19)
                                    cell_.CellStyle = styleF2
                                    cell_.SetCellValue(FormatRound(dt1.Rows(k)("採購未到"), False))
                                    cell_ = sR.GetCell(20)
                                    cell_.CellStyle = styleF2
                                    ' Column 20 is stock minus 訂單未出. Example: stock 10 with 3 on
                                    ' open orders prints 7.
                                    cell_.SetCellValue(FormatRound(CDBL_X(dt1.Rows(k)("庫存量")) - CDBL_X(dt1.Rows(k)("訂單未出")), False))
                                End If

                                If ckPrnPs.Checked Then
                                    ' The 交易備註 text goes into column 21, outside the 21-column
                                    ' grid; its width is never set and it gets no border.
                                    Dim Cell17 As HSSFCell = sR.CreateCell(ColMax)
                                    Cell17.CellStyle = styleR5
                                    Cell17.SetCellValue(dt1.Rows(k)("Ps"))
                                End If

                                ' Only rows printed while ckCosts is checked add to the cost and
                                ' 毛利 totals, so with costs hidden PR(12) and PR(13) stay 0.
                                PR(12) += CDBL_X(dt1.Rows(k)("平均成本"))
                                PR(13) += CDBL_X(dt1.Rows(k)("毛利"))

                            Else

                                ' Stock columns and 交易備註 are printed the same way when costs are
                                ' hidden, but here the stock value is written without FormatRound.
                                If CkprnTBB005.Checked Then
                                    cell_ = sR.GetCell(17)
                                    cell_.CellStyle = styleF2
                                    cell_.SetCellValue(dt1.Rows(k)("庫存量"))
                                    If CDBL_X(dt1.Rows(k)("庫存量")) <= 0 Then
                                        sR.GetCell(17).CellStyle = styleF33R
                                    End If
                                    cell_ = sR.GetCell(18)
                                    cell_.CellStyle = styleF2
                                    cell_.SetCellValue(FormatRound(dt1.Rows(k)("訂單未出"), False))
                                    cell_ = sR.GetCell(19)
                                    cell_.CellStyle = styleF2
                                    cell_.SetCellValue(FormatRound(dt1.Rows(k)("採購未到"), False))
                                    cell_ = sR.GetCell(20)
                                    cell_.CellStyle = styleF2
                                    cell_.SetCellValue(FormatRound(CDBL_X(dt1.Rows(k)("庫存量")) - CDBL_X(dt1.Rows(k)("訂單未出")), False))
                                End If

                                If ckPrnPs.Checked Then
                                    Dim Cell17 As HSSFCell = sR.CreateCell(ColMax)
                                    Cell17.CellStyle = styleR5
                                    Cell17.SetCellValue(dt1.Rows(k)("Ps"))
                                End If
                            End If

                            ' With CkMemo checked, each non-blank line of 摘要 becomes its own row
                            ' below the record, with the text in column 3 and every cell in
                            ' styleF2.
                            If CkMemo.Checked Then
                                If dt1.Rows(k)("摘要") <> "" Then
                                    Dim strM() As String = dt1.Rows(k)("摘要").ToString.Split(vbCrLf)
                                    Dim m1 As Integer
                                    For m1 = 0 To strM.Count - 1
                                        If Trim(strM(m1).ToString.Trim) <> "" Then
                                            ' rowNo moves past the memo rows but sR still points
                                            ' to the record's row, so the restyling below applies
                                            ' to the record and not to a memo line.
                                            rowNo = rowNo + 1 ''換行
                                            Dim sRm As HSSFRow = sheet.CreateRow(rowNo)

                                            For j = 0 To ColMaxI
                                                sRm.CreateCell(j).CellStyle = styleF2
                                            Next

                                            sRm.GetCell(3).SetCellValue(Trim(strM(m1).ToString.Trim))

                                        End If
                                    Next
                                End If
                            End If

                            ' dtb turns true when the sort key differs from the previous row's
                            ' key. That row then gets a thick top edge, which visually separates
                            ' the groups.
                            Select Case ComboBoxkind.SelectedValue

                                Case "0" '銷售單號
                                    ' ProgressBar1.Value is still 0 on the first row, so the first
                                    ' group never gets a break line even though Cc02 starts empty.
                                    If Cc02 <> (dt1.Rows(k)("cNo") & "").ToString.Trim And ProgressBar1.Value <> "0" Then dtb = True Else dtb = False
                                    Cc02 = (dt1.Rows(k)("cNo") & "").ToString.Trim

                                Case "1" '銷售日期
                                    ' The date key is the first ten characters of Days. A Days
                                    ' value shorter than ten characters makes Substring throw,
                                    ' which ends the export through the Catch.
                                    If Cc02 <> (dt1.Rows(k)("Days") & "").ToString.Trim.Substring(0, 10) And ProgressBar1.Value <> "0" Then dtb = True Else dtb = False
                                    Cc02 = (dt1.Rows(k)("Days") & "").ToString.Trim.Substring(0, 10)

                                Case "2" '商品代碼
                                    If Cc02 <> (dt1.Rows(k)("ItemCode") & "").ToString.Trim And ProgressBar1.Value <> "0" Then dtb = True Else dtb = False
                                    Cc02 = (dt1.Rows(k)("ItemCode") & "").ToString.Trim

                                Case "3" '據點
                                    If Cc02 <> (dt1.Rows(k)("據點代碼") & "").ToString.Trim And ProgressBar1.Value <> "0" Then dtb = True Else dtb = False
                                    Cc02 = (dt1.Rows(k)("據點代碼") & "").ToString.Trim

                                Case "4" '服務員代碼
                                    If Cc02 <> (dt1.Rows(k)("EmpID") & "").ToString.Trim And ProgressBar1.Value <> "0" Then dtb = True Else dtb = False
                                    Cc02 = (dt1.Rows(k)("EmpID") & "").ToString.Trim

                                Case "5" '顧客
                                    If Cc02 <> (dt1.Rows(k)("CusID") & "").ToString.Trim And ProgressBar1.Value <> "0" Then dtb = True Else dtb = False
                                    Cc02 = (dt1.Rows(k)("CusID") & "").ToString.Trim

                                Case "6" '商品名稱
                                    If Cc02 <> (dt1.Rows(k)("ItemName") & "").ToString.Trim And ProgressBar1.Value <> "0" Then dtb = True Else dtb = False
                                    Cc02 = (dt1.Rows(k)("ItemName") & "").ToString.Trim

                            End Select

                            ' A row counts as a return when Qty is negative and NoUn is not blank.
                            ' Sales and service rows carry blank NoUn, and a return whose NoUn was
                            ' null arrives as '' and is treated as ordinary.
                            If CDBL_X(dt1.Rows(k)("Qty")) < 0 And Trim(dt1.Rows(k)("NoUn")) <> "" Then
                                If dtb Then

                                    sR.GetCell(0).CellStyle = styleFB33
                                    sR.GetCell(1).CellStyle = styleFB33
                                    sR.GetCell(2).CellStyle = styleFB33
                                    sR.GetCell(3).CellStyle = styleFB33
                                    sR.GetCell(4).CellStyle = styleFB33
                                    sR.GetCell(5).CellStyle = styleFB33
                                    sR.GetCell(6).CellStyle = styleFB33R
                                    sR.GetCell(7).CellStyle = styleFB33R
                                    sR.GetCell(8).CellStyle = styleFB33R
                                    sR.GetCell(9).CellStyle = styleFB33R
                                    sR.GetCell(10).CellStyle = styleFB33R
                                    sR.GetCell(11).CellStyle = styleFB33R
                                    sR.GetCell(12).CellStyle = styleFB33R
                                    sR.GetCell(13).CellStyle = styleFB33R
                                    sR.GetCell(14).CellStyle = styleFB33R
                                    sR.GetCell(15).CellStyle = styleFB33R
                                    sR.GetCell(16).CellStyle = styleFB33R
                                Else
                                    sR.GetCell(0).CellStyle = styleF33
                                    sR.GetCell(1).CellStyle = styleF33
                                    sR.GetCell(2).CellStyle = styleF33
                                    sR.GetCell(3).CellStyle = styleF33
                                    sR.GetCell(4).CellStyle = styleF33
                                    sR.GetCell(5).CellStyle = styleF33
                                    sR.GetCell(6).CellStyle = styleF33R
                                    sR.GetCell(7).CellStyle = styleF33R
                                    sR.GetCell(8).CellStyle = styleF33R
                                    sR.GetCell(9).CellStyle = styleF33R
                                    sR.GetCell(10).CellStyle = styleF33R
                                    sR.GetCell(11).CellStyle = styleF33R
                                    sR.GetCell(12).CellStyle = styleF33R
                                    sR.GetCell(13).CellStyle = styleF33R
                                    sR.GetCell(14).CellStyle = styleF33R
                                    sR.GetCell(15).CellStyle = styleF33R
                                    ' Column 16 of a plain return row also gets the red percent
                                    ' style.
                                    sR.GetCell(16).CellStyle = styleF32R
                                End If
                                ' Return quantity and amount are summed as negatives and shown as
                                ' absolute values in the summary.
                                PR02 += CDBL_X(dt1.Rows(k)("Qty"))
                                PR04 += CDBL_X(dt1.Rows(k)("amt"))
                            Else
                                ' Ordinary rows keep the styles set above unless they start a new
                                ' group, in which case columns 0–16 get the thick-top styles.
                                If dtb Then
                                    sR.GetCell(0).CellStyle = styleF3
                                    sR.GetCell(1).CellStyle = styleF3
                                    sR.GetCell(2).CellStyle = styleF3
                                    sR.GetCell(3).CellStyle = styleF3
                                    sR.GetCell(4).CellStyle = styleF3
                                    sR.GetCell(5).CellStyle = styleF3
                                    sR.GetCell(6).CellStyle = styleF4
                                    sR.GetCell(7).CellStyle = styleF4
                                    sR.GetCell(8).CellStyle = styleF4
                                    sR.GetCell(9).CellStyle = styleF4
                                    sR.GetCell(10).CellStyle = styleF4
                                    sR.GetCell(11).CellStyle = styleF4
                                    sR.GetCell(12).CellStyle = styleF4
                                    sR.GetCell(13).CellStyle = styleF4
                                    sR.GetCell(14).CellStyle = styleF4
                                    sR.GetCell(15).CellStyle = styleF4
                                    sR.GetCell(16).CellStyle = styleF4
                                End If
                                PR01 += CDBL_X(dt1.Rows(k)("Qty"))
                                PR03 += CDBL_X(dt1.Rows(k)("amt"))
                            End If

                            ' The grand totals add every row, so returns reduce them. Example:
                            ' sales of 10 units for 1000 and a return of −2 units for −200 give
                            ' PR(6) = 8 and PR(8) = 800.
                            PR(6) += CDBL_X(dt1.Rows(k)("Qty"))
                            PR(8) += CDBL_X(dt1.Rows(k)("amt"))

                            Buy = Buy + 1

                            ' A fresh row is created after each record, so the loop always ends
                            ' with one empty row in place.
                            rowNo = rowNo + 1
                            sR = sheet.CreateRow(rowNo)

                            ' The bar maximum is count + 1, so the bar never reaches the end
                            ' during the loop.
                            Me.ProgressBar1.Value += 1
                        Next

                        ' Moving one more row down leaves a blank row between the last record and
                        ' the totals.
                        rowNo = rowNo + 1
                        sR = sheet.CreateRow(rowNo)

                        For j As Integer = 0 To ColMaxI
                            Dim cell = sR.CreateCell(j)
                        Next

                        Dim cell_F As HSSFCell
                        cell_F = sR.GetCell(0)
                        cell_F.CellStyle = styleR1
                        cell_F.SetCellValue(fw("合  計 :"))
                        cell_F = sR.GetCell(1)
                        cell_F.CellStyle = styleR1
                        cell_F.SetCellValue("")
                        cell_F = sR.GetCell(2)
                        cell_F.CellStyle = styleR1
                        cell_F.SetCellValue("")
                        cell_F = sR.GetCell(3)
                        cell_F.CellStyle = styleR1
                        cell_F.SetCellValue("")
                        cell_F = sR.GetCell(4)
                        cell_F.CellStyle = styleR1
                        cell_F.SetCellValue("")
                        cell_F = sR.GetCell(5)
                        cell_F.CellStyle = styleR1
                        cell_F.SetCellValue("")

                        cell_F = sR.GetCell(6)
                        cell_F.CellStyle = styleR2
                        ' The totals row shows PR(6) under quantity and PR(8) under sold amount in
                        ' column 9.
                        cell_F.SetCellValue(FormatRound(PR(6)))
                        cell_F = sR.GetCell(7)
                        cell_F.CellStyle = styleR2
                        cell_F.SetCellValue("")
                        cell_F = sR.GetCell(8)
                        cell_F.CellStyle = styleR2
                        cell_F.SetCellValue("")
                        cell_F = sR.GetCell(9)
                        cell_F.CellStyle = styleR2
                        cell_F.SetCellValue(FormatRound(PR(8)))
                        cell_F = sR.GetCell(10)
                        cell_F.CellStyle = styleR2
                        cell_F.SetCellValue("")

                        ''2
                        cell_F = sR.GetCell(11)
                        cell_F.CellStyle = styleR2
                        cell_F.SetCellValue("")
                        cell_F = sR.GetCell(12)
                        cell_F.CellStyle = styleR2
                        cell_F.SetCellValue("")
                        cell_F = sR.GetCell(13)
                        cell_F.CellStyle = styleR2
                        cell_F.SetCellValue("")
                        Dim ss As String = ""
                        If PR01 > 0 Then ss = fw("銷售量：") + FormatRound(PR01) + fw("　銷售金額：") + FormatRound(PR03)
                        If Math.Abs(PR02) > 0 Then
                            If ss <> "" Then ss = ss + "　"
                            ss = ss + fw("銷退量：") + FormatRound(Math.Abs(PR02)) + fw("　銷退金額：") + FormatRound(Math.Abs(PR04))
                        End If
                        ' Cost and 毛利 totals are printed only with costs shown; otherwise the
                        ' hidden cells get the style only.
                        If ckCosts.Checked Then
                            cell_F = sR.GetCell(14)
                            cell_F.CellStyle = styleR2
                            cell_F.SetCellValue(FormatRound(PR(12)))
                            cell_F = sR.GetCell(15)
                            cell_F.CellStyle = styleR2
                            cell_F.SetCellValue(FormatRound(PR(13)))
                        Else
                            sR.GetCell(14).CellStyle = styleR2
                            sR.GetCell(15).CellStyle = styleR2
                        End If

                        cell_F = sR.GetCell(16)
                        cell_F.CellStyle = styleR2
                        cell_F.SetCellValue("") ''

                        cell_F = sR.GetCell(17)
                        cell_F.CellStyle = styleR2
                        cell_F.SetCellValue("")
                        cell_F = sR.GetCell(18)
                        cell_F.CellStyle = styleR2
                        cell_F.SetCellValue("")
                        cell_F = sR.GetCell(19)
                        cell_F.CellStyle = styleR2
                        cell_F.SetCellValue("")
                        cell_F = sR.GetCell(20)
                        cell_F.CellStyle = styleR2
                        cell_F.SetCellValue("")

                        ' The summary row is added only when at least one sales or return figure
                        ' is non-zero.
                        If ss <> "" Then
                            rowNo = rowNo + 1
                            sR = sheet.CreateRow(rowNo)
                            Dim Cell17 As HSSFCell = sR.CreateCell(0)
                            Cell17.CellStyle = styleR5
                            Cell17.SetCellValue("(" + ss + ")")
                        End If

                        ''--------------------------------------------------
                        sheet.PrintSetup.PaperSize = 9
                        ' Sets a landscape page, horizontal centering only, and 0.3 margins on
                        ' each side.
                        sheet.PrintSetup.Landscape = True
                        sheet.VerticallyCenter = False '垂直 
                        sheet.HorizontallyCenter = True  '水平 
                        ' FitWidth and FitHeight take effect only when FitToPage is true; since it
                        ' is False here, printing uses Scale 100.
                        sheet.PrintSetup.FitWidth = 1   '''調整在同一頁
                        sheet.PrintSetup.FitHeight = 1
                        sheet.FitToPage = False
                        sheet.PrintSetup.Scale = 100 '''調整在同一頁

                        sheet.DisplayGridlines = True
                        ' Gridlines show on screen but are left out when printing.
                        sheet.IsPrintGridlines = False  '不要列印出格子
                        '''調整邊界
                        sheet.SetMargin(MarginType.TopMargin, 0.3)
                        sheet.SetMargin(MarginType.LeftMargin, 0.3)
                        sheet.SetMargin(MarginType.RightMargin, 0.3)
                        sheet.SetMargin(MarginType.BottomMargin, 0.3)

                        ' Freezes the top seven rows (company, title, print date, date range,
                        ' filters and both header rows).
                        sheet.CreateFreezePane(0, 7)
                        .Write(mss)
                        mss.Flush()
                        ' The workbook is written to memory first, and the bytes are then copied
                        ' to a file.
                        mss.Position = 0

                        Dim excelFile As String = ""
                        Dim bte As Byte() = mss.ToArray()
                        ' The file goes in Apppath\TEMP and is named by the current time down to
                        ' milliseconds, so repeated runs do not reuse a name; FileMode.Create
                        ' replaces an existing file.
                        excelFile = Apppath + String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff")) ''20091221改 因為終端機有編號
                        Dim FS As New IO.FileStream(excelFile, IO.FileMode.Create)
                        FS.Write(bte, 0, bte.Length)
                        FS.Flush()
                        FS.Close()

                        ' pub_open_prnExcel opens the saved file with X1; if it returns False, its
                        ' message in strWHTemp is raised.
                        If pub_open_prnExcel(X1, excelFile, strWHTemp) = False Then Err.Description = strWHTemp : Err.Raise(1)

                    End With

                Catch ex As Exception '如果匯出發生錯誤時
                    ' Any error while building or saving the sheet is raised again through Err so
                    ' that the outer Catch reports it.
                    Err.Description = Err.Description : Err.Raise(1)
                End Try
            Else
                ' An empty result is reported as a message through the same Err path, and no file
                ' is written.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

        Catch ex As Exception
            ' ShowMsg receives both the exception and Err, so messages raised with Err.Raise above
            ' reach the user with their text.
            ShowMsg(Me, ex, Err)
        Finally
            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            ' dt1 is disposed here whether or not the export succeeded.
            dt1.Dispose()
            GC.Collect()
        End Try

    End Sub

End Class
