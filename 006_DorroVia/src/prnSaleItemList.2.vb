' Builds a sales detail report for a date range and writes it to an Excel sheet. One sequence of
' SQL statements fills a temporary table t1 with sale lines, returns tied to those sales, returns
' not tied to them and, optionally, service lines. A join update then copies stock figures onto
' the item rows. The rows are read back in a fixed order into a DataTable and the temporary table
' is dropped. Each row is then written to the sheet below a title and header block, with running
' totals kept for a summary row. The buttons stay hidden and the progress bar shown until the
' method ends, whether it succeeds or fails.
Imports System.Text
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class prnSaleItemList
    Inherits Form

    ''' <summary>
    ''' Runs the whole report in one pass: SQL staging, reading, then sheet output. Any failure,
    ''' including an empty result, ends in the outer Catch, which reports it through ShowMsg. The
    ''' outer Finally then restores the buttons and hides the progress bar.
    ''' </summary>
    Private Sub subPrn1()
        '銷售轉入銷售明細表
        Dim I, ii, nn, k As Integer
        Dim S, V1, V2, V3 As String
        Dim V = ""
        Dim D1, D2 As String
        Dim WW As String
        Dim RT As New DataTable
        ' Totals indexed by sheet column: K1(6) holds quantity, K1(8) amount, K1(12) cost and
        ' K1(13) gross profit.
        Dim K1(14) As Double
        Dim ss As String
        ' VQ1 and VQ2 add the quantity and amount of rows whose Qty is zero or more. VQ3 and VQ4
        ' add those of rows with a negative Qty, so the summary can report sales and returns
        ' separately.
        Dim VQ1 As Double = 0
        Dim VQ2 As Double = 0
        Dim VQ3 As Double = 0
        Dim VQ4 As Double = 0
        Dim sbSql As New StringBuilder
        Dim C13 As String = ""  '所有ps值
        Dim TmpC06 As String = ""  '產品分類
        Try
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            cPrnNum = FormatData()
            Dim cDark As String = ""
            TIT_AD(ComboWarehouse, cDark)
            ' Fills C13 and TmpC06 from the type selection. C13 goes into an SQL in-list on c.C04,
            ' and TmpC06 goes into the printed conditions line.
            gItemTypeAll_PrnfromGetvalue(ComboType, TxtType, C13, TmpC06) '將[多產品分類]帶入查詢條件內
            '先刪除暫存檔
            Try
                ' Drops t1 in case an earlier run left it behind. The error raised when the table
                ' does not exist is swallowed, because the select into below needs the table to be
                ' absent.
                V1 = " Drop table " & Ft_TableTemp("t1")
                AdoConn1.objCmd.CommandText = V1
                AdoConn1.objCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            S = fw("《 銷 售 明 細 表 》") & cDark
            ss = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)
            ' V gathers the shared filters and is appended to the first three statements. It
            ' therefore relies on a, b and c meaning header, line and TBA011 in each of them;
            ' renaming those aliases in any of those statements breaks the filter.
            If Trim(C13) <> "" Then V = String.Format(" and c.C04 in ({0})", C13)
            If Trim(ComboEmp.SelectedValue) <> "" Then V &= String.Format(" and b.C05={0}", Fun_Days.SqlInsert(ComboEmp.SelectedValue, False))
            If Trim(TxtItem.Text.Trim) <> "" Then V = V & String.Format(" and b.C01={0}", SqlInsert(TxtItem.Text.Trim, False))
            If Trim(TxtC.Text.Trim) <> "" Then V &= Ft_Like("and", "a.C04", TxtC.Text)
            If Trim(TxtSupplier.Text.Trim) <> "" Then '供應商
                ' Keeps an item only if TBA006Item has at least one row linking it to the given
                ' supplier in A01.
                V &= String.Format(" and (select count(*) from TBA006Item x where x.A02 = b.C01 and x.A01={0}) <> 0 ", SqlInsert(TxtSupplier.Text.Trim, False))
            End If
            sbSql.Clear()
            ' First statement: sale headers TBB009 joined to their lines TBB011, creating t1 with
            ' select into. This fixes the column set and types, and the later inserts must follow
            ' them in the same order. NoUn is twelve spaces here and 單據類別 is 'I'.
            V1 = " select a.A01 as cNo ,"
            V1 = V1 & "'" & Space(12) & "' as NoUn,"
            V1 = V1 & " a.C01+' ' + a.C02 as Days,b.C01 as ItemCode,"
            V1 = V1 & " c.C01 as ItemName,b.C02 as Qty,b.C03 as QtyAmt,b.C04 as Amt,b.C06 as SD,d.C02 as Emp,"
            V1 = V1 & "rtrim(e.A01)+' '+e.c02 as Cus,b.c11 as memo1," & Ft_IIF_Isnull("f.C01", "''") & " as 單位,"
            If PuC883 = "B" Then
                ' Lines whose b.C11 equals PuPOS提貨券名稱 get zero cost and zero profit; the name has
                ' single quotes doubled so it can sit inside an SQL literal. Otherwise profit is
                ' amount minus rounded unit cost times quantity. For example, amount 500 and unit
                ' cost 120.456 with intRound 2 give 120.46 x 3 = 361.38 cost and 138.62 profit.
                ' When PuC883 is "B" the unit cost is c.C34 of the item table; otherwise it is
                ' b.C27 of the line.
                V1 = V1 & "" & Ft_IIF("b.C11='" & Replace(PuPOS提貨券名稱, "'", "''") & "'", "0", "(round(c.C34," & intRound & ")*b.C02)") & " as 平均成本,"
                V1 = V1 & "" & Ft_IIF("b.C11='" & Replace(PuPOS提貨券名稱, "'", "''") & "'", "0", "(b.C04-(round(c.C34," & intRound & ")*b.C02))") & " as 毛利,"
            Else
                V1 = V1 & "" & Ft_IIF("b.C11='" & Replace(PuPOS提貨券名稱, "'", "''") & "'", "0", "(round(b.C27," & intRound & ")*b.C02)") & " as 平均成本,"
                V1 = V1 & "" & Ft_IIF("b.C11='" & Replace(PuPOS提貨券名稱, "'", "''") & "'", "0", "(b.C04-(round(b.C27," & intRound & ")*b.C02))") & " as 毛利,"
            End If
            ' 毛利率 is left at 0 here; the ratio is computed per row when the sheet is written.
            V1 = V1 & "0 as 毛利率,a.C03 as Ps,b.C17 as 配組,"
            ' The three stock columns start at zero and are filled by the join update after the
            ' statements run.
            V1 = V1 & Ft_Cdbl("0") & " as 庫存量,"
            V1 = V1 & Ft_Cdbl("0") & " as 訂單未出,"
            V1 = V1 & Ft_Cdbl("0") & " as 採購未到,"
            V1 = V1 & "'I' as 單據類別,"
            V1 = V1 & " a.C43 as 據點代碼," & Ft_IIF_Isnull("b.C18", "''") & " as 摘要,d.A01 as EmpID,e.A01 as CusID"
            V1 = V1 & " into " & Ft_TableTemp("t1")
            V1 = V1 & " from (((((TBB009 a "
            V1 = V1 & " inner join TBB011 b on a.A01=b.A01 and a.A02=b.A02)"
            V1 = V1 & " left  join TBA011 c on b.C01=c.A01)"
            V1 = V1 & " left  join TBA007 d on b.C05=d.A01)"
            V1 = V1 & " left  join TBA037 e on a.C04=e.A01)"
            V1 = V1 & " left join TBA105 f on c.C07=f.A01)"
            V1 = V1 & String.Format(" where a.C01 between {0} and {1}", Fun_Days.SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
            ' With CheckBox1 cleared and no single item asked for, only items with an empty c.C17
            ' are kept. The conditions line printed later uses the same test to say whether 回數券
            ' are included.
            If CheckBox1.Checked = False And Fun_App10.Trim(TxtItem.Text.Trim) = "" Then
                V1 &= " and c.C17='' "
            End If
            If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then V1 &= " and a.C43=" & SqlInsert(ComboWarehouse.SelectedValue, False)
            V1 &= V
            sbSql.AppendLine(V1)
            ' Second statement: return headers TBB009R and lines TBB011R whose a.C33 matches a
            ' sale number already in t1. cNo becomes that sale number, so ordering by cNo places
            ' each return beside its sale, and NoUn holds b.A01. Quantity, amount, cost and profit
            ' are negated; for example, 2 units returned for 200 are stored as -2 and -200.
            V1 = " insert into " & Ft_TableTemp("t1")
            V1 = V1 & " select a.C33 as cNo , " & Ft_IIF_Isnull("b.A01", "''") & " as NoUn,a.C01+' ' + a.C02 as Days,b.C01 as ItemCode,"
            V1 = V1 & " c.C01 as ItemName,(b.C02 * -1) as Qty,b.C03 as QtyAmt, (b.C04 * -1) as Amt,b.C06 as SD,d.C02 as Emp,"
            V1 = V1 & "rtrim(f.A01)+' '+f.c02 as Cus,'' as memo1," & Ft_IIF_Isnull("g.C01", "''") & " as 單位,"
            If PuC883 = "B" Then
                ' Unlike the sale statement, there is no PuPOS提貨券名稱 exception here, so returned
                ' lines always get the computed cost.
                V1 = V1 & "(round(c.C34," & intRound & ")*(b.C02 *-1)) as 平均成本,"
                V1 = V1 & "((b.C04 * -1)-(round(c.C34," & intRound & ")*(b.C02 *-1))) as 毛利,"
            Else
                V1 = V1 & "(round(b.C27," & intRound & ")*(b.C02 *-1)) as 平均成本,"
                V1 = V1 & "((b.C04 * -1)-(round(b.C27," & intRound & ")*(b.C02 *-1))) as 毛利,"
            End If
            V1 = V1 & "0 as 毛利率,a.C03 as Ps,b.C17 as 配組,"
            V1 = V1 & Ft_Cdbl("0") & " as 庫存量,"
            V1 = V1 & Ft_Cdbl("0") & " as 訂單未出,"
            V1 = V1 & Ft_Cdbl("0") & " as 採購未到,"
            V1 = V1 & "'I' as 單據類別,"
            V1 = V1 & " a.C43 as 據點代碼,'' as 摘要,d.A01 as EmpID,f.A01 as CusID"
            V1 = V1 & " from ((((((TBB009R a "
            V1 = V1 & " inner join TBB011R b on a.A01=b.A01 and a.A02=b.A02)"
            V1 = V1 & " left  join TBA011 c on b.C01=c.A01)"
            V1 = V1 & " left  join TBA007 d on b.C05=d.A01)"
            V1 = V1 & " left  join TBB009 e on a.C33=e.A01)"
            V1 = V1 & " left  join TBA037 f on a.C04=f.A01)"
            V1 = V1 & " left join TBA105 g on c.C07=g.A01)"
            ' Must run after the first statement because it reads t1. A null a.C33 is compared as
            ' an empty string.
            V1 = V1 & " where " & Ft_IIF_Isnull("a.C33", "''") & " in (select distinct cNo from " & Ft_TableTemp("t1") & ")"
            V1 = V1 & String.Format(" and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
            If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then V1 &= " and a.C43=" & SqlInsert(ComboWarehouse.SelectedValue, False)
            V1 &= V
            sbSql.AppendLine(V1)
            ' Third statement: returns whose a.C33 is not among t1's sale numbers, so the second
            ' and third statements split returns by that test. NoUn holds the return's own a.A01
            ' here. Aliases d and e swap roles compared with the second statement, which V does
            ' not touch because it uses neither.
            V1 = " insert into " & Ft_TableTemp("t1")
            V1 = V1 & " select a.C33 as cNo ,a.A01 as NoUn,a.C01+' ' + a.C02 as Days,b.C01 as ItemCode,"
            V1 = V1 & " c.C01 as ItemName,(b.C02 * -1) as Qty,b.C03 as QtyAmt,(b.C04 * -1) as Amt,b.C06 as SD,e.C02 as Emp,"
            V1 = V1 & "rtrim(d.A01)+' '+d.c02 as Cus,'' as memo1," & Ft_IIF_Isnull("g.C01", "''") & " as 單位,"
            If PuC883 = "B" Then
                V1 = V1 & "(round(c.C34," & intRound & ")*(b.C02 *-1)) as 平均成本,"
                V1 = V1 & "((b.C04 * -1)-(round(c.C34," & intRound & ")*(b.C02*-1 ))) as 毛利,"
            Else
                V1 = V1 & "(round(b.C27," & intRound & ")*(b.C02 *-1)) as 平均成本,"
                V1 = V1 & "((b.C04 * -1)-(round(b.C27," & intRound & ")*(b.C02*-1 ))) as 毛利,"
            End If
            V1 = V1 & "0 as 毛利率,a.C03 as Ps,b.C17 as 配組,"
            V1 = V1 & Ft_Cdbl("0") & " as 庫存量,"
            V1 = V1 & Ft_Cdbl("0") & " as 訂單未出,"
            V1 = V1 & Ft_Cdbl("0") & " as 採購未到,"
            V1 = V1 & "'I' as 單據類別,"
            V1 = V1 & " a.C43 as 據點代碼,'' as 摘要,e.A01 as EmpID,d.A01 as CusID"
            V1 = V1 & " from (((((TBB009R a "
            V1 = V1 & " inner join TBB011R b on a.A01=b.A01 and a.A02=b.A02)"
            V1 = V1 & " left  join TBA011 c on b.C01=c.A01)"
            V1 = V1 & " left  join TBA037 d on a.C04=d.A01)"
            V1 = V1 & " left join TBA007 e on b.C05 = e.A01)"
            V1 = V1 & " left join TBA105 g on c.C07=g.A01)"
            V1 = V1 & " where " & Ft_IIF_Isnull("a.C33", "''") & " not in (select distinct cNo from " & Ft_TableTemp("t1") & ")"
            V1 = V1 & String.Format(" and a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
            If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then
                V1 &= " and a.C43=" & SqlInsert(ComboWarehouse.SelectedValue, False)
            End If
            V1 &= V
            sbSql.AppendLine(V1)
            '單身服務
            If ckPrnS.Checked = True And TxtSupplier.Text.Trim = "" Then '沒選供應商才做這段
                ' Fourth statement, run only when ckPrnS is ticked and no supplier is given:
                ' service lines from TBB010 with names from TBA015, marked 'S' and carrying zero
                ' cost and profit. V is not appended because the employee sits in b.C04 here and
                ' the category and supplier filters do not apply. The employee, item and customer
                ' filters are therefore repeated by hand.
                V1 = " insert into " & Ft_TableTemp("t1")
                V1 = V1 & " select a.A01 as cNo ,' ' as NoUn,a.C01+' ' + a.C02 as Days,b.C01 as ItemCode,"
                ' Quantity, price and amount come from b.C22, b.C02 and b.C03 here, unlike the
                ' item statements.
                V1 = V1 & " c.C01+ '【服務】'as ItemName,b.C22 as qty,b.C02 as QtyAmt,b.C03 as Amt,b.C07 as SD,d.C02 as Emp,rtrim(e.A01)+' '+e.c02 as Cus,b.C18 as memo1,''as 單位,0 as 平均成本,0 as 毛利,"
                V1 = V1 & " 0 as 毛利率,a.C03 as Ps,b.C24 as 配組,"
                V1 = V1 & Ft_Cdbl("0") & " as 庫存量,"
                V1 = V1 & Ft_Cdbl("0") & " as 訂單未出,"
                V1 = V1 & Ft_Cdbl("0") & " as 採購未到,"
                V1 = V1 & "'S' as 單據類別,"
                V1 = V1 & " a.C43 as 據點代碼," & Ft_IIF_Isnull("b.C14", "''") & " as 摘要,d.A01 as EmpID,e.A01 as CusID"
                V1 = V1 & " from (((TBB009 a "
                V1 = V1 & " inner join TBB010 b on a.A01=b.A01 and a.A02=b.A02)"
                V1 = V1 & " left  join TBA015 c on b.C01=c.A01)"
                V1 = V1 & " left  join TBA007 d on b.C04=d.A01)"
                V1 = V1 & " left  join TBA037 e on a.C04=e.A01"
                V1 = V1 & String.Format(" where a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
                If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then
                    V1 &= " and a.C43=" & SqlInsert(ComboWarehouse.SelectedValue, False)
                End If
                If Trim(ComboEmp.SelectedValue) <> "" Then V1 &= String.Format(" and b.C04={0}", Fun_Days.SqlInsert(ComboEmp.SelectedValue, False))
                If Trim(TxtItem.Text.Trim) <> "" Then V1 = V1 & String.Format(" and b.C01={0}", SqlInsert(TxtItem.Text.Trim, False))
                If Trim(TxtC.Text.Trim) <> "" Then V1 &= Ft_Like("and", "a.C04", TxtC.Text)
                sbSql.AppendLine(V1)
            End If
            ' sbSql holds the statements in the order appended, which Exec_SqlMSAC receives. Order
            ' matters because t1 must exist before the inserts read it.
            Exec_SqlMSAC(AdoConn1, sbSql, False, Nothing, Nothing)
            ' Copies stock, undelivered order and unreceived purchase quantities from TBB005 onto
            ' 'I' rows, matching item code and 據點代碼. Service rows and items with no TBB005 match
            ' keep zero.
            V1 = Ft_Update_Join(Ft_Tb("t1"), "TBB005", "a.庫存量=b.C01,a.訂單未出=b.C03,a.採購未到=b.C04",
                               "a.ItemCode=b.A01 and a.據點代碼=b.A03", "a.單據類別='I'")
            AdoConn1.objCmd.CommandText = V1
            AdoConn1.objCmd.ExecuteNonQuery()
            V1 = " select * from " & Ft_TableTemp("t1")
            ' Ordering by cNo first keeps returns linked through a.C33 together with the sale they
            ' reference.
            V1 = V1 & " order by cNo,NoUn,配組,ItemCode,days"
            AdoConn1.objCmd.CommandText = V1
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(RT)
            '---刪除暫存檔
            V1 = " Drop table " & Ft_TableTemp("t1")
            AdoConn1.objCmd.CommandText = V1
            AdoConn1.objCmd.ExecuteNonQuery()
            '单头文件  
            If RT.Rows.Count > 0 Then
                ' The maximum is one above the row count and the loop adds one per row, so the
                ' value never exceeds it.
                ProgressBar1.Maximum = RT.Rows.Count + 1
                ProgressBar1.Value = 0
                Try
                    Dim j, Row_Begin, Col_Begin, UseRows, CT_X, MaxCol As Integer, Title As String = ""
                    PubOpenExcelApplication(X1)
                    ' Opens book3.xlsx from the application's Excel folder as the starting
                    ' workbook. It stays hidden while being filled and is made visible in the
                    ' Finally.
                    PubOpenExcel(X1, Apppath & "\Excel\book3.xlsx", False, "")
                    ExcelCLS()
                    X1.Visible = False
                    ' Despite its name, Col_Begin tracks the current sheet row; column positions
                    ' are passed as plain numbers.
                    Row_Begin = 1
                    Col_Begin = 1
                    Dim bl1 As Boolean
                    Dim LastCol As String
                    ' MaxCol 18 gives LastCol Chr(64 + 18) = "R", the right edge for merged title
                    ' rows and borders. iCS puts Ps in column 19, just past that edge.
                    MaxCol = 18 '總行數
                    Dim iCS As Short = 19
                    LastCol = Chr(64 + MaxCol)
                    bl1 = True
                    ' All columns are deleted before widths and formats are set, so nothing the
                    ' template held remains.
                    X1.Columns.Delete()
                    X1.Cells.Font.Size = 10
                    X1.Columns("A:A").ColumnWidth = 10
                    X1.Columns("B:B").ColumnWidth = 10
                    X1.Columns("C:C").ColumnWidth = 12
                    X1.Columns("D:D").ColumnWidth = 25
                    X1.Columns("E:E").ColumnWidth = 30
                    X1.Columns("F:F").ColumnWidth = 6
                    X1.Columns("G:G").ColumnWidth = 6
                    X1.Columns("H:H").ColumnWidth = 6
                    X1.Columns("I:I").ColumnWidth = 6
                    X1.Columns("J:J").ColumnWidth = 6
                    X1.Columns("K:K").ColumnWidth = 6
                    X1.Columns("L:L").ColumnWidth = 11
                    ' Columns 1 to 26 are set to text first, and the later ranges override that.
                    ' Column 15 becomes a percentage only when costs are shown.
                    X1.Columns(gECol(1, 26)).NumberFormatLocal = "@"
                    X1.Columns(gECol(6, 6)).NumberFormatLocal = "@"
                    X1.Columns(gECol(8, 9)).NumberFormatLocal = "@"
                    ' Cost and stock columns are hidden by zero width rather than removed, so
                    ' every column keeps its fixed position whichever boxes are ticked.
                    If ckCosts.Checked = True Then
                        X1.Columns(gECol(13, 13)).ColumnWidth = 8 '平均成本
                        X1.Columns(gECol(14, 14)).ColumnWidth = 8 '毛利
                        X1.Columns(gECol(15, 15)).ColumnWidth = 8 '毛利率
                        X1.Columns(gECol(13, 14)).NumberFormatLocal = "@"
                        X1.Columns(gECol(15, 15)).NumberFormatLocal = "0.00%"
                    Else
                        X1.Columns(gECol(13, 13)).ColumnWidth = 0 '平均成本
                        X1.Columns(gECol(14, 14)).ColumnWidth = 0 '毛利
                        X1.Columns(gECol(15, 15)).ColumnWidth = 0 '毛利率
                    End If
                    If CkprnTBB005.Checked Then
                        X1.Columns(gECol(16, 16)).ColumnWidth = 8 '庫存量
                        X1.Columns(gECol(17, 17)).ColumnWidth = 8 '訂單未出
                        X1.Columns(gECol(18, 18)).ColumnWidth = 8 '採購未到
                        X1.Columns(gECol(16, 18)).NumberFormatLocal = "@"
                    Else
                        X1.Columns(gECol(16, 16)).ColumnWidth = 0 '庫存量
                        X1.Columns(gECol(17, 17)).ColumnWidth = 0 '訂單未出
                        X1.Columns(gECol(18, 18)).ColumnWidth = 0 '採購未到
                    End If
                    Dim Arr1() As String '服務
                    For k = 0 To RT.Rows.Count - 1
                        ' bl1 is true only for the first row, so the title and header block is
                        ' written once, above the first data row.
                        If bl1 = True Then '第一頁
                            ' Rows 1 to 5 hold the store name, report title, print date, date
                            ' range and conditions line, each merged across columns 1 to MaxCol.
                            ' The headers then take rows 6 and 7, so data starts at row 8.
                            Dsp_cell(X1, 1, Col_Begin, MaxCol, Col_Begin, ss, "", 0, "", 12, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            Col_Begin = Col_Begin + 1
                            Dsp_cell(X1, 1, Col_Begin, MaxCol, Col_Begin, S, "", 0, "", 14, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            X1.Cells(Col_Begin, 3) = S
                            Col_Begin = Col_Begin + 1
                            Dsp_cell(X1, 1, Col_Begin, MaxCol, Col_Begin, fw("列印日期:") & Cdays(), "L", 0, "", 12, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            Col_Begin = Col_Begin + 1
                            Dsp_cell(X1, 1, Col_Begin, MaxCol, Col_Begin, fw("銷售日期:") & TxtDay1.Text & "～" & TxtDay2.Text, "L", 0, "", 12, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            Col_Begin = Col_Begin + 1
                            '2016.03.03增加
                            If Trim(C13) <> "" Then Title = Title & fw("產品分類：") & TmpC06
                            If CheckBox1.Checked = False And Fun_App10.Trim(TxtItem.Text.Trim) = "" Then
                                If Title.Trim = "" Then
                                    Title &= fw("不含回數券")
                                Else
                                    Title &= fw("，不含回數券")
                                End If
                            Else
                                If Title.Trim = "" Then
                                    Title &= fw("含回數券")
                                Else
                                    Title &= fw("，含回數券")
                                End If
                            End If
                            If Trim(ComboEmp.SelectedValue) <> "" Then
                                Dim PsA As String = ""
                                ' Looks up C28 of the chosen employee in TBA007. When it is not
                                ' empty, it is shown in brackets after the employee's name.
                                PsA = Fun_Days.Fun_GetData(AdoConn1, " select C28 From TBA007 Where A01=" & Fun_Days.SqlInsert(ComboEmp.SelectedValue, False) & "", False)
                                If Title.Trim = "" Then
                                    Title = Title & fw("服務員：") & ComboEmp.Text & IIf(PsA <> "", "【ps." & PsA & "】", "")
                                Else
                                    Title = Title & fw("，服務員：") & ComboEmp.Text & IIf(PsA <> "", "【ps." & PsA & "】", "")
                                End If
                            End If
                            If Trim(lblC02.Text) <> "" Then
                                If Title.Trim = "" Then
                                    Title = Title & fw("廠商：") & lblC02.Text
                                Else
                                    Title = Title & fw("，廠商：") & lblC02.Text
                                End If
                            End If
                            ' A customer label from LabC takes precedence over the raw text typed
                            ' in TxtC.
                            If Trim(LabC.Text) <> "" Then
                                If Title.Trim = "" Then
                                    Title = Title & fw("顧客：") & LabC.Text
                                Else
                                    Title = Title & fw("，顧客：") & LabC.Text
                                End If
                            ElseIf Trim(TxtC.Text) <> "" Then
                                If Title.Trim = "" Then
                                    Title = Title & fw("顧客：") & TxtC.Text
                                Else
                                    Title = Title & fw("，顧客：") & TxtC.Text
                                End If
                            End If
                            Dsp_cell(X1, 1, Col_Begin, MaxCol, Col_Begin, Title, "L", 0, "", 12, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            Excel_boder_line(X1, "A", Col_Begin, LastCol, Col_Begin, Excel.XlLineStyle.xlDouble, Excel.XlBorderWeight.xlMedium, 9)
                            Col_Begin = Col_Begin + 1

                            ' Each header cell spans two rows, Col_Begin and Col_Begin + 1, which
                            ' is why Col_Begin is advanced twice afterwards.
                            Dsp_cell(X1, 1, Col_Begin, 1, Col_Begin + 1, fw("銷售單號"), "L", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            Dsp_cell(X1, 2, Col_Begin, 2, Col_Begin + 1, fw("銷退單號"), "L", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            Dsp_cell(X1, 3, Col_Begin, 3, Col_Begin + 1, fw("日期"), "L", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            If ckPrnS.Checked = True Then
                                Dsp_cell(X1, 4, Col_Begin, 4, Col_Begin + 1, "商品/服務 名稱", "L", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            Else
                                Dsp_cell(X1, 4, Col_Begin, 4, Col_Begin + 1, "商品名稱", "L", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            End If
                            Dsp_cell(X1, 5, Col_Begin, 5, Col_Begin + 1, "折扣說明", "L", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            Dsp_cell(X1, 6, Col_Begin, 6, Col_Begin + 1, "數量", "C", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            Dsp_cell(X1, 7, Col_Begin, 7, Col_Begin + 1, "單位", "C", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            Dsp_cell(X1, 8, Col_Begin, 8, Col_Begin + 1, "單價", "C", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            Dsp_cell(X1, 9, Col_Begin, 9, Col_Begin + 1, "售出" & vbCrLf & "金額", "C", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            Dsp_cell(X1, 10, Col_Begin, 10, Col_Begin + 1, "折扣", "C", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            Dsp_cell(X1, 11, Col_Begin, 11, Col_Begin + 1, "業績" & vbCrLf & "人員", "C", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            Dsp_cell(X1, 12, Col_Begin, 12, Col_Begin + 1, "顧客", "C", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            If ckCosts.Checked = True Then
                                Dsp_cell(X1, 13, Col_Begin, 13, Col_Begin + 1, "平均成本", "C", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                                Dsp_cell(X1, 14, Col_Begin, 14, Col_Begin + 1, "毛利", "C", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                                Dsp_cell(X1, 15, Col_Begin, 15, Col_Begin + 1, "毛利率", "C", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            End If
                            If CkprnTBB005.Checked Then
                                Dsp_cell(X1, 16, Col_Begin, 16, Col_Begin + 1, "庫存量", "C", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                                Dsp_cell(X1, 17, Col_Begin, 17, Col_Begin + 1, "訂單未出", "C", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                                Dsp_cell(X1, 18, Col_Begin, 18, Col_Begin + 1, "採購未到", "C", 0, "", 10, False, True, 0, False, "", False, Excel.XlHAlign.xlHAlignCenter)
                            End If
                            Col_Begin = Col_Begin + 1
                            Excel_boder_line(X1, "A", Col_Begin, LastCol, Col_Begin, Excel.XlLineStyle.xlDouble, Excel.XlBorderWeight.xlMedium, 9)
                            Col_Begin = Col_Begin + 1
                            UseRows = UseRows + 1
                            ii = 5
                            bl1 = False

                        End If
                        ' Each RT row fills one sheet row, plus extra rows for 摘要 lines when
                        ' CkMemo is ticked.
                        X1.Cells(Col_Begin, 1) = RT.Rows(k)("cNo")
                        X1.Cells(Col_Begin, 2) = RT.Rows(k)("NoUn")
                        X1.Cells(Col_Begin, 3) = RT.Rows(k)("Days")
                        X1.Cells(Col_Begin, 4) = RT.Rows(k)("ItemCode").ToString.Trim & "_" & RT.Rows(k)("ItemName").ToString.Trim
                        Dim TmpC = ""
                        ' When the line belongs to a combination (配組), the combination's name is
                        ' fetched from TBA011 and placed before the memo in column 5.
                        If fun_App10.Trim(RT.Rows(k)("配組") & "") <> "" Then
                            TmpC = Fun_Days.Fun_GetData(AdoConn1, " select C01 From TBA011 Where A01='" & Replace(fun_App10.Trim(RT.Rows(k)("配組") & ""), "'", "''") & "'", False)
                            TmpC = fw("組合商品：") & TmpC & "　"
                        End If
                        ' The item name is cut out of memo1, so text that repeats the name is not
                        ' shown twice.
                        X1.Cells(Col_Begin, 5) = TmpC & RT.Rows(k)("memo1").ToString.Replace(RT.Rows(k)("ItemName").ToString.Trim, "")
                        Dim aUnit = ""
                        ' The unit goes into column 7 only when PuC101 is "A".
                        If PuC101 = "A" Then aUnit = " " & RT.Rows(k)("單位") Else aUnit = ""
                        X1.Cells(Col_Begin, 6) = FormatRound(RT.Rows(k)("Qty"), False, False)
                        X1.Cells(Col_Begin, 7) = aUnit
                        X1.Cells(Col_Begin, 8) = FormatRound(RT.Rows(k)("QtyAmt"), False, False)
                        X1.Cells(Col_Begin, 9) = FormatRound(RT.Rows(k)("amt"), False, False)
                        X1.Cells(Col_Begin, 10) = ZeroSpace(CDBL_X(RT.Rows(k)("SD")), 100, "%")
                        X1.Cells(Col_Begin, 11) = RT.Rows(k)("Emp")
                        X1.Cells(Col_Begin, 12) = RT.Rows(k)("Cus")
                        If ckCosts.Checked = True Then
                            X1.Cells(Col_Begin, 13) = FormatRound(RT.Rows(k)("平均成本"), False, False)
                            X1.Cells(Col_Begin, 14) = FormatRound(RT.Rows(k)("毛利"), False, False)
                            ' Margin is profit over amount; for example, 138.62 / 500 = 0.27724,
                            ' shown as 27.72% by the column format. A zero amount writes 0 instead
                            ' of dividing by zero.
                            If CDBL_X(RT.Rows(k)("amt") & "") = 0 Then
                                X1.Cells(Col_Begin, 15) = 0
                            Else
                                X1.Cells(Col_Begin, 15) = CDBL_X(RT.Rows(k)("毛利") & "") / CDBL_X(RT.Rows(k)("amt") & "")
                            End If
                            If CkprnTBB005.Checked Then
                                X1.Cells(Col_Begin, 16) = FormatRound(RT.Rows(k)("庫存量"), False, False)
                                If RT.Rows(k)("庫存量") <= 0 Then X1.Cells(Col_Begin, 16).Font.ColorIndex = 3
                                X1.Cells(Col_Begin, 17) = FormatRound(RT.Rows(k)("訂單未出"), False, False)
                                X1.Cells(Col_Begin, 18) = FormatRound(RT.Rows(k)("採購未到"), False, False)
                            End If
                            If ckPrnPs.Checked Then X1.Cells(Col_Begin, iCS) = RT.Rows(k)("Ps")
                            ' Cost and profit totals grow only in this branch, which matches the
                            ' summary writing them only when ckCosts is ticked.
                            K1(12) += RT.Rows(k)("平均成本")
                            K1(13) += RT.Rows(k)("毛利")
                            X1.Range("M" & Col_Begin & ":O" & Col_Begin).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        Else
                            If CkprnTBB005.Checked Then
                                X1.Cells(Col_Begin, 16) = RT.Rows(k)("庫存量")
                                If RT.Rows(k)("庫存量") <= 0 Then X1.Cells(Col_Begin, 16).Font.ColorIndex = 3
                                X1.Cells(Col_Begin, 17) = FormatRound(RT.Rows(k)("訂單未出"), False, False)
                                X1.Cells(Col_Begin, 18) = FormatRound(RT.Rows(k)("採購未到"), False, False)
                            End If
                            If ckPrnPs.Checked Then X1.Cells(Col_Begin, iCS) = RT.Rows(k)("Ps")
                        End If
                        X1.Range("P" & Col_Begin & ":R" & Col_Begin).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                        If CkMemo.Checked Then
                            If RT.Rows(k)("摘要") <> "" Then
                                Dim Ar() As String
                                ' Each nonblank trimmed piece of the multi-line 摘要 gets its own
                                ' extra row in column 4, and Col_Begin moves down once per piece.
                                ' The colouring and border below therefore apply to the last row
                                ' used.
                                Ar = RT.Rows(k)("摘要").ToString.Split(vbCrLf)
                                For CT_X = 0 To Ar.Count - 1
                                    If fun_App10.Trim(Ar(CT_X).ToString.Trim) <> "" Then
                                        Col_Begin = Col_Begin + 1
                                        X1.Cells(Col_Begin, 4) = fun_App10.Trim(Ar(CT_X).ToString.Trim) '摘要
                                    End If
                                Next
                            End If
                        End If
                        ' A negative quantity marks a return row: it turns red across A to O and
                        ' feeds VQ3 and VQ4, while zero and positive rows feed VQ1 and VQ2. The K1
                        ' totals take both, so returns reduce them; for example, sales of 10 for
                        ' 1000 and returns of -2 for -200 give 8 and 800.
                        If RT.Rows(k)("Qty") < 0 Then '有出退量改顏色
                            X1.Range("A" & Col_Begin & ":O" & Col_Begin).Font.ColorIndex = 3
                            VQ3 += RT.Rows(k)("Qty")
                            VQ4 += RT.Rows(k)("amt")
                        Else
                            VQ1 += RT.Rows(k)("Qty")
                            VQ2 += RT.Rows(k)("amt")
                        End If
                        K1(6) += RT.Rows(k)("Qty")
                        K1(8) += RT.Rows(k)("amt")
                        X1.Range("F" & Col_Begin & ":J" & Col_Begin).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        Excel_boder_line(X1, "A", Col_Begin, LastCol, Col_Begin, 3, 2, 9)
                        ii = ii + 1
                        Col_Begin = Col_Begin + 1
                        ProgressBar1.Value += 1
                    Next
                    '合計
                    Col_Begin = Col_Begin + 1
                    Excel_boder_line(X1, "A", Col_Begin, LastCol, Col_Begin, 1, 2, 8)
                    X1.Cells(Col_Begin, 1) = fw("合  計 :")
                    X1.Cells(Col_Begin, 6) = FormatRound(K1(6), False, False)
                    X1.Cells(Col_Begin, 9) = FormatRound(K1(8), False, False)
                    Dim vs1 As String = ""
                    If VQ1 > 0 Then vs1 &= fw("銷售量：") & FormatRound(VQ1, False, False) & fw("　銷售金額：") & FormatRound(VQ2, False, False)
                    If Math.Abs(VQ3) > 0 Then
                        If vs1 <> "" Then vs1 &= "　"
                        vs1 &= fw("銷退量：") & FormatRound(Math.Abs(VQ3), False, False) & fw("　銷退金額：") & FormatRound(Math.Abs(VQ4), False, False)
                    End If
                    If vs1 <> "" Then X1.Cells(Col_Begin + 1, 1) = "(" & vs1 & ")"
                    If ckCosts.Checked = True Then
                        X1.Cells(Col_Begin, 13) = FormatRound(K1(12), False, False)
                        X1.Cells(Col_Begin, 14) = FormatRound(K1(13), False, False)
                    End If
                    X1.Range("F" & Col_Begin & ":I" & Col_Begin).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    X1.Range("M" & Col_Begin & ":N" & Col_Begin).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

                    ' Freezing at row 8 keeps the five title rows and two header rows in view
                    ' while the data scrolls.
                    X1.Rows("8:8").Select()
                    X1.ActiveWindow.FreezePanes = True
                Catch ex As Exception
                    ' Any sheet error is raised again as error 1 with its description kept, so the
                    ' outer Catch reports it. The Finally still makes the workbook visible and
                    ' releases the COM reference held in X1.
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    X1.Visible = True
                    Runtime.InteropServices.Marshal.ReleaseComObject(X1)
                End Try
            Else
                ' An empty result follows the same path as a failure: error 1 is raised with a
                ' message for the outer Catch.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", True)
        Finally
            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            ' RT is disposed here whether or not the report was written.
            RT.Dispose()
            GC.Collect()
        End Try
    End Sub

End Class
