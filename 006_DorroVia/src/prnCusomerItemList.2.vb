' Builds a goods or service sales analysis report from the form's filters and writes it into an
' Excel workbook, either one row per record (detail) or totalled per grouping key and product
' (statistics). Button1_Click drops leftover temp tables t1 to t4 and calls compstring_item or
' compstring_service inside a transaction. It then widens the t2 rows into t3 (location,
' department and vendor code) and t4 (vendor name and stock figures), and reads the filtered,
' sorted result into a DataTable. That table drives a sheet based on the Book3.xlsx template: a
' header block written once, one row per record, a subtotal row whenever the chtxt() column
' changes, and a grand total. The buttons stay hidden and a progress bar runs while it works, and
' the outer Finally restores them.
Imports EzTooL.Fun_Days
Imports EzTooL.Fun_App
Imports EzTooL.Fun_App10
Imports EzTooL.Fun_Excel
Imports EzTooL.Fun_frmAuto
Imports EzTooL.Fun_Print

Partial Public Class prnCusomerItemList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole report. Any failure, including an empty result, ends in the outer Catch,
    ''' which shows the message through Fun_Days.ShowMsg.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)

        ' rs and sb add up quantity and subtotal of the non-negative rows in the current group,
        ' and sx and tb do the same for negative rows. tt, xi, xj and zi are the same four sums
        ' for the whole report and are never reset.
        Dim rs As Double
        Dim sb As Double
        Dim tb As Double
        ' Only indexes 9 (quantity), 11 (subtotal), 13 (average cost) and 14 (gross profit) are
        ' used. ps holds the totals of the current group and is cleared at each group change; s
        ' holds the report totals.
        Dim ps(14) As Double
        Dim s(14) As Double
        Dim sx As Double
        Dim zi As Double
        Dim tt As Double
        Dim xj As Double
        Dim xi As Double
        Dim s1, s3 As String
        Dim ping, lr As Integer
        ' Col 19 is the rightmost bordered column. LastCol turns it into a letter as Chr(64 + 19)
        ' = "S", and the title cells are given the span 1..Col in Dsp_cell.
        Dim Col As Integer = 19
        Dim Msg As String
        Dim sql As String = ""
        Dim myds As New DataTable
        Dim Ptxt As String = ""
        Dim txt As String = ""
        ' star stays True until the header block has been written on the first pass of the row
        ' loop, and is False for the rest of it.
        Dim star As Boolean
        Dim i As Integer

        Try
            ' The buttons are hidden while the report runs so the handler cannot be started again
            ' mid-run; the outer Finally shows them again.
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            ' cPrnNum receives the number format that, with "_ " appended, is applied to the
            ' quantity, amount, cost and stock columns.
            cPrnNum = Fun_Days.FormatData

            Dim Tit_add = "" '列印抬頭增加項目
            ' Tit_add is passed to TIT_AD together with the warehouse combo, and its text is
            ' appended to the report title below.
            Dim ck1_dst As Boolean = Fun_Print.TIT_AD(ComboWarehouse, Tit_add)
            Dim WR As Integer
            Dim LastCol As String
            Dim y As Double = 0

            Try
                ' Leftover temp tables from an earlier run are dropped before the transaction
                ' starts. Each drop has its own empty Catch, so a table that does not exist stops
                ' neither the run nor the drops that follow.
                sql = " Drop table " & Ft_TableTemp("t1")
                AdoConn1.objCmd.CommandText = sql
                AdoConn1.objCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                sql = " Drop table " & Ft_TableTemp("t2")
                AdoConn1.objCmd.CommandText = sql
                AdoConn1.objCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                sql = " Drop table " & Ft_TableTemp("t3")
                AdoConn1.objCmd.CommandText = sql
                AdoConn1.objCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                sql = " Drop table " & Ft_TableTemp("t4")
                AdoConn1.objCmd.CommandText = sql
                AdoConn1.objCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            txt = ""
            ' Labeltype "1" selects the goods wording and, further on, the stock update, the
            ' return-number caption and the product captions. Any other value gives the service
            ' report.
            If Labeltype.Text = "1" Then txt = Fun_frmAuto.fw("銷 貨") Else txt = Fun_frmAuto.fw("服 務")

            ' RadioButton2 selects the detail layout. Otherwise the statistics layout is used,
            ' which aggregates per grouping key and product.
            If RadioButton2.Checked Then
                s1 = "《 " & txt & Fun_frmAuto.fw(" 分 析 明 細 表 》") & Tit_add
            Else
                s1 = "《 " & txt & Fun_frmAuto.fw(" 分 析 統 計 表  》") & Tit_add
            End If

            ' Falls back to a prompt asking the user to set the company name when PuStoreName is
            ' blank.
            s3 = IIf(PuStoreName.Trim = "", Fun_frmAuto.fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)  '公司名

            Dim sss As String = ""

            ' sss collects extra WHERE conditions, each starting with "and", that are appended
            ' after "where 1=1" in the final query on t4. Employee and vendor codes are compared
            ' for equality with single quotes doubled, and the customer code goes through Ft_Like.
            If TxtC05.Text.Trim <> "" Then
                sss = " and a.員工代碼 ='" & TxtC05.Text.Trim.Replace("'", "''") & "'" '業務
            Else
                sss = ""
            End If

            If txtC04.Text.Trim <> "" Then
                sss = sss & Ft_Like("and", "a.顧客代碼", txtC04.Text)
            End If

            If Fun_App10.Trim(TxtC02.Text.Trim) <> "" Then
                sss = sss & " and a.廠商代碼 ='" & TxtC02.Text.Trim.Replace("'", "''") & "'" '廠商
            End If

            Try
                ' Everything from building the temp tables to dropping them runs in one
                ' transaction on AdoConn1.objCmd. On any error it is rolled back and the error is
                ' raised again to the outer handler.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()

                ' The t3 query below reads t2, so whichever of these two calls runs must leave t2
                ' in place.
                If Labeltype.Text = "1" Then    '商品   
                    compstring_item()
                Else
                    compstring_service()
                End If

                sql = ""
                ' t3 copies the t2 columns and adds location and department names and a vendor
                ' code. The inner join to TBA106 keeps only rows whose 據點代碼 exists there. The left
                ' join to TBA007DEP keeps rows without a matching department, and their name falls
                ' to the Ft_IIF_Isnull fallback.
                sql = sql & " select a1.* into " & Ft_TableTemp("t3")
                sql = sql & " from ("

                sql = sql & " select a.員工代碼,a.員工名稱,a.顧客代碼,a.顧客名稱,a.銷售單號,a.銷退單號,"

                sql = sql & " a.交易日期,a.商品代碼,a.商品名稱,a.數量,a.單價,a.小計,a.折扣,a.單位,a.備註,"

                sql = sql & " a.配組,a.交易月份,a.商品分類,a.分類名稱,a.部門代碼,a.據點代碼,"

                sql = sql & " a.平均成本,a.毛利,a.毛利率,a.單據類別,a.摘要"

                sql = sql & "," & Ft_IIF_Isnull("b.C01", "''") & " as 據點名稱," & Ft_IIF_Isnull("c.C01", "''") & " as 部門名稱,"

                ' Correlated subquery: the vendor code comes from the TBA006Item rows whose A02
                ' matches the product, reduced to one value through Ft_IIF_ISnull_MAX. A product
                ' listed under several vendors therefore still yields a single code.
                sql = sql & " (select " & Ft_IIF_ISnull_MAX("x.A01", "''") & " from TBA006Item x where x.A02 = a.商品代碼) as 廠商代碼"

                sql = sql & " from (" & Ft_TableTemp("t2") & " a inner join TBA106 b on a.據點代碼=b.A01)" &
                        " left join TBA007DEP c on a.部門代碼 = c.A01"

                sql = sql & " ) as a1"

                AdoConn1.objCmd.CommandText = sql
                AdoConn1.objCmd.ExecuteNonQuery()

                sql = ""
                ' t4 adds the vendor name through a left join on the code found for t3. It also
                ' adds three stock columns set to zero through Ft_Cdbl, so they exist with a
                ' numeric value for the update that follows and stay zero for service reports.
                sql = sql & " select a1.* into " & Ft_TableTemp("t4")
                sql = sql & " from ("

                sql = sql & " select a.員工代碼,a.員工名稱,a.顧客代碼,a.顧客名稱,a.銷售單號,a.銷退單號,a.交易日期,"

                sql = sql & " a.商品代碼,a.商品名稱,a.數量,a.單價,a.小計,a.折扣,a.單位,a.備註,a.配組,a.交易月份,"

                sql = sql & " a.商品分類,a.分類名稱,a.部門代碼,a.據點代碼,a.平均成本,a.毛利,a.毛利率,a.單據類別"

                sql = sql & ",a.據點名稱,a.部門名稱,a.廠商代碼," & Ft_IIF_Isnull("b.C02", "''") & " as 廠商名稱,a.摘要,"

                sql = sql & Ft_Cdbl("0") & " as 庫存量,"
                sql = sql & Ft_Cdbl("0") & " as 訂單未出,"
                sql = sql & Ft_Cdbl("0") & " as 採購未到"

                sql = sql & " from (" & Ft_TableTemp("t3") & " a left join TBA006 b on a.廠商代碼=b.A01) "

                sql = sql & " ) as a1"
                AdoConn1.objCmd.CommandText = sql
                AdoConn1.objCmd.ExecuteNonQuery()

                ' Stock figures are filled only for the goods report, and only on rows whose 單據類別
                ' is 'I'. With a warehouse chosen, TBB005 is matched on product and 據點代碼. Without
                ' one, the figures are summed per product over all locations.
                If Labeltype.Text = "1" Then    '商品   
                    If Fun_App10.Trim(ComboWarehouse.SelectedValue & "") <> "" Then
                        sql = Ft_Update_Join(Ft_Tb("t4"), "TBB005", "a.庫存量=b.C01,a.訂單未出=b.C03,a.採購未到=b.C04", "a.商品代碼=b.A01 and a.據點代碼=b.A03", "a.單據類別='I'")
                        AdoConn1.objCmd.CommandText = sql
                        AdoConn1.objCmd.ExecuteNonQuery()
                    Else
                        ' On Access the per-product sums are written into a physical table, which
                        ' serves as the join source and is then dropped. Other databases join
                        ' directly to the source that Ft_TBB5Sum(False) supplies.
                        If Fun_Days.PubDBType = "ACCESS" Then
                            sql = "select A01,"
                            sql = sql & Ft_IIF_ISnull_Sum("C01") & " as C01,"
                            sql = sql & Ft_IIF_ISnull_Sum("C03") & " as C03,"
                            sql = sql & Ft_IIF_ISnull_Sum("C04") & " as C04,"
                            sql = sql & Ft_IIF_ISnull_Sum("C05") & " as C05 "
                            sql = sql & " into " & Ft_Tb("TBB005Temp_170913") & " from TBB005 Group by A01"
                            AdoConn1.objCmd.CommandText = sql
                            AdoConn1.objCmd.ExecuteNonQuery()

                            sql = Ft_Update_Join(Ft_Tb("t4"), Ft_Tb("TBB005Temp_170913"), "a.庫存量=b.C01,a.訂單未出=b.C03,a.採購未到=b.C04", "a.商品代碼=b.A01 ", "a.單據類別='I'")
                            AdoConn1.objCmd.CommandText = sql
                            AdoConn1.objCmd.ExecuteNonQuery()

                            sql = " drop Table " & Ft_Tb("TBB005Temp_170913")
                            AdoConn1.objCmd.CommandText = sql
                            AdoConn1.objCmd.ExecuteNonQuery()
                        Else
                            sql = Ft_Update_Join(Ft_Tb("t4"), Ft_TBB5Sum(False), "a.庫存量=b.C01,a.訂單未出=b.C03,a.採購未到=b.C04", "a.商品代碼=b.A01 ", "a.單據類別='I'")
                            AdoConn1.objCmd.CommandText = sql
                            AdoConn1.objCmd.ExecuteNonQuery()
                        End If
                    End If
                End If

                ' Detail query: every t4 row that passes the filters, ordered first by the key
                ' chosen in ComboBoxkind so that the rows of one group are adjacent. The subtotal
                ' logic in the Excel loop depends on that ordering.
                If RadioButton2.Checked Then
                    sql = ""
                    sql = sql & " select a.* from " & Ft_TableTemp("t4") & " a"

                    sql = sql & " where 1=1" & sss

                    ' Keys are sorted descending for customer, employee, vendor and department,
                    ' and ascending for the others. A value outside "0" to "10" adds no ORDER BY.
                    Select Case ComboBoxkind.SelectedValue
                        Case "0" '客戶
                            sql = sql & " order by a.顧客代碼 desc,a.銷售單號 ,a.配組,a.商品代碼,a.銷退單號"
                        Case "1" '業務
                            sql = sql & " order by a.員工代碼 desc,a.銷售單號 ,a.配組,a.商品代碼,a.銷退單號"
                        Case "2" '銷售單號
                            sql = sql & " order by a.銷售單號,a.配組,a.商品代碼,a.銷退單號"
                        Case "3" '交易日期  
                            sql = sql & " order by a.交易日期,a.銷售單號 ,a.配組,a.商品代碼,a.銷退單號"
                        Case "4" '交易月份
                            sql = sql & " order by a.交易月份,a.銷售單號 ,a.配組,a.商品代碼,a.銷退單號"
                        Case "5" '廠商
                            sql = sql & " order by a.廠商代碼 desc,a.銷售單號 ,a.配組,a.商品代碼,a.銷退單號"
                        Case "6" '商品分類
                            sql = sql & " order by a.商品分類,a.銷售單號 ,a.配組,a.商品代碼,a.銷退單號"
                        Case "7" '部門
                            sql = sql & " order by a.部門代碼 desc,a.銷售單號 ,a.配組,a.商品代碼,a.銷退單號"
                        Case "8" '據點
                            sql = sql & " order by a.據點代碼,a.銷售單號 ,a.配組,a.商品代碼,a.銷退單號"
                        Case "9" '顧客類別
                            sql = sql & " order by a.顧客類別,a.銷售單號 ,a.配組,a.商品代碼,a.銷退單號"
                        Case "10" '商品名稱
                            sql = sql & " order by a.商品名稱,a.銷售單號 ,a.配組,a.商品代碼,a.銷退單號"
                    End Select
                Else
                    ' g1 is the shared select list for the statistics query. Quantity, subtotal,
                    ' average cost and gross profit are summed, descriptive columns take max and
                    ' product name takes min. Unit price, discount, margin rate and remark are
                    ' constants, which is why those columns are hidden or recomputed when
                    ' printing.
                    Dim g1 As String = ""

                    g1 = "max(a.員工名稱) as 員工名稱,max(a.顧客名稱) as 顧客名稱,max(a.銷售單號) as 銷售單號,max(a.銷退單號) as 銷退單號"
                    g1 = g1 & ",max(a.交易日期) as 交易日期,a.商品代碼,min(a.商品名稱) as 商品名稱,sum(a.數量) as 數量,0 as 單價,sum(a.小計) as 小計,0 as 折扣,max(a.單位) as 單位,'' as 備註,max(a.配組) as 配組"
                    g1 = g1 & ",max(a.交易月份) as 交易月份,max(a.商品分類) as 商品分類,max(a.分類名稱) as 分類名稱,max(a.部門代碼) as 部門代碼,max(a.據點代碼) as 據點代碼,sum(a.平均成本) as 平均成本,sum(a.毛利) as 毛利,0 as 毛利率"
                    g1 = g1 & ",max(a.據點名稱) as 據點名稱,max(a.部門名稱) as 部門名稱"
                    g1 = g1 & ",max(a.廠商代碼) as 廠商代碼,max(a.廠商名稱) as 廠商名稱"
                    g1 = g1 & ",max(a.庫存量) as 庫存量,max(a.訂單未出) as 訂單未出,max(a.採購未到) as 採購未到"

                    ' Each case puts the key column ahead of g1 and groups by that key plus
                    ' product code, so one output row stands for one product within one key value.
                    ' For example, grouping by customer yields one row per customer and product,
                    ' sorted by customer code descending.
                    Select Case ComboBoxkind.SelectedValue
                        Case "0" '客戶
                            sql = ""
                            sql = sql & " select a.顧客代碼," & g1
                            sql = sql & " from " & Ft_TableTemp("t4") & " a"
                            sql = sql & " where 1=1" & sss
                            sql = sql & " group by a.顧客代碼,a.商品代碼"
                            sql = sql & " order by a.顧客代碼 desc,a.商品代碼"
                        Case "1" '業務
                            sql = ""
                            sql = sql & " select a.員工代碼," & g1
                            sql = sql & " from " & Ft_TableTemp("t4") & " a"
                            sql = sql & " where 1=1" & sss
                            sql = sql & " group by a.員工代碼,a.商品代碼"
                            sql = sql & " order by a.員工代碼 desc,a.商品代碼"
                        Case "2" '銷售單號
                            sql = ""
                            sql = sql & " select a.銷售單號," & g1
                            sql = sql & " from " & Ft_TableTemp("t4") & " a"
                            sql = sql & " where 1=1" & sss
                            sql = sql & " group by a.銷售單號,a.商品代碼"
                            sql = sql & " order by a.銷售單號,a.商品代碼"
                        Case "3" '交易日期  
                            sql = ""
                            sql = sql & " select a.交易日期," & g1
                            sql = sql & " from " & Ft_TableTemp("t4") & " a"
                            sql = sql & " where 1=1" & sss
                            sql = sql & " group by a.交易日期,a.商品代碼"
                            sql = sql & " order by a.交易日期,a.商品代碼"
                        Case "4" '交易月份
                            sql = ""
                            sql = sql & " select a.交易月份," & g1
                            sql = sql & " from " & Ft_TableTemp("t4") & " a"
                            sql = sql & " where 1=1" & sss
                            sql = sql & " group by a.交易月份,a.商品代碼"
                            sql = sql & " order by a.交易月份,a.商品代碼"
                        Case "5" '廠商
                            sql = ""
                            sql = sql & " select a.廠商代碼," & g1
                            sql = sql & " from " & Ft_TableTemp("t4") & " a"
                            sql = sql & " where 1=1" & sss
                            sql = sql & " group by a.廠商代碼,a.商品代碼"
                            sql = sql & " order by a.廠商代碼 desc,a.商品代碼"
                        Case "6" '商品分類
                            sql = ""
                            sql = sql & " select a.商品分類," & g1
                            sql = sql & " from " & Ft_TableTemp("t4") & " a"
                            sql = sql & " where 1=1" & sss
                            sql = sql & " group by a.商品分類,a.商品代碼"
                            sql = sql & " order by a.商品分類,a.商品代碼"
                        Case "7" '部門
                            sql = ""
                            sql = sql & " select a.部門代碼," & g1
                            sql = sql & " from " & Ft_TableTemp("t4") & " a"
                            sql = sql & " where 1=1" & sss
                            sql = sql & " group by a.部門代碼,a.商品代碼"
                            sql = sql & " order by a.部門代碼 desc,a.商品代碼"
                        Case "8" '據點
                            sql = ""
                            sql = sql & " select a.據點代碼," & g1
                            sql = sql & " from " & Ft_TableTemp("t4") & " a"
                            sql = sql & " where 1=1" & sss
                            sql = sql & " group by a.據點代碼,a.商品代碼"
                            sql = sql & " order by a.據點代碼 desc,a.商品代碼"
                        Case "9" '顧客類別
                            sql = ""
                            sql = sql & " select a.顧客類別," & g1
                            sql = sql & " from " & Ft_TableTemp("t4") & " a"
                            sql = sql & " where 1=1" & sss
                            sql = sql & " group by a.顧客類別,a.商品代碼"
                            sql = sql & " order by a.顧客類別 desc,a.商品代碼"
                        Case "10" '商品名稱
                            sql = ""
                            sql = sql & " select a.商品名稱," & g1
                            sql = sql & " from " & Ft_TableTemp("t4") & " a"
                            sql = sql & " where 1=1" & sss
                            sql = sql & " group by a.商品名稱,a.商品代碼"
                            sql = sql & " order by a.商品名稱 desc,a.商品代碼"
                    End Select
                End If

                ' The adapter runs the built query on the same command, so it executes inside the
                ' open transaction and fills myds before the temp tables are dropped.
                AdoConn1.objCmd.CommandText = sql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(myds)

                Try
                    ' The temp tables are dropped again once their data is in myds. Each drop sits
                    ' in its own Try, so a failing drop does not reach the rollback handler.
                    sql = " Drop table " & Ft_TableTemp("t1")
                    AdoConn1.objCmd.CommandText = sql
                    AdoConn1.objCmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try

                Try
                    sql = " Drop table " & Ft_TableTemp("t2")
                    AdoConn1.objCmd.CommandText = sql
                    AdoConn1.objCmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try

                Try
                    sql = " Drop table " & Ft_TableTemp("t3")
                    AdoConn1.objCmd.CommandText = sql
                    AdoConn1.objCmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try

                Try
                    sql = " Drop table " & Ft_TableTemp("t4")
                    AdoConn1.objCmd.CommandText = sql
                    AdoConn1.objCmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try

                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                ' Rollback undoes the temp table work. Err.Raise then passes the failure to the
                ' outer Catch, which reports it and skips the Excel part entirely.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            End Try

            If myds.Rows.Count > 0 Then
                ' The bar gets one step per data row plus one, so the increments in the loop stay
                ' within Maximum.
                ProgressBar1.Maximum = myds.Rows.Count + 1
                ProgressBar1.Value = 0
                Try
                    ' Opens Excel and loads the Book3.xlsx template from the Excel folder under
                    ' Apppath. The window stays hidden while cells are written; the Finally block
                    ' below makes it visible.
                    Fun_Excel.PubOpenExcelApplication(Fun_Excel.X1)
                    Fun_Excel.PubOpenExcel(Fun_Excel.X1, Fun_Days.Apppath & "\Excel\Book3.xlsx", False, "")
                    Fun_Print.ExcelCLS()
                    Fun_Excel.X1.Visible = False
                    ping = 1
                    WR = 1
                    Dim PsCol As Short = 20
                    star = True
                    LastCol = Chr(64 + Col)

                    ' Column setup, where a width of 0 hides a column. The detail layout uses
                    ' orientation 2 and shows order number, return number, date, unit price and
                    ' discount. The statistics layout uses orientation 1 and hides D, E, F, K and
                    ' M, whose aggregated values are only max or a constant zero.
                    Fun_Excel.X1.Columns.Delete()
                    Fun_Excel.X1.Columns.Font.Size = 10
                    Fun_Excel.X1.Columns("A:A").ColumnWidth = 10
                    Fun_Excel.X1.Columns("B:B").ColumnWidth = 7
                    Fun_Excel.X1.Columns("C:C").ColumnWidth = 8
                    If RadioButton2.Checked Then
                        Fun_Excel.X1.ActiveSheet.PageSetup.Orientation = 2
                        Fun_Excel.X1.Columns("D:D").ColumnWidth = 10
                        Fun_Excel.X1.Columns("E:E").ColumnWidth = 10
                        Fun_Excel.X1.Columns("F:F").ColumnWidth = 8
                        Fun_Excel.X1.Columns("K:K").ColumnWidth = 8
                        Fun_Excel.X1.Columns("I:I").ColumnWidth = 10
                        Fun_Excel.X1.Columns("H:H").ColumnWidth = 26
                        Fun_Excel.X1.Columns("M:M").ColumnWidth = 8
                    Else
                        Fun_Excel.X1.ActiveSheet.PageSetup.Orientation = 1
                        Fun_Excel.X1.Columns("D:D").ColumnWidth = 0
                        Fun_Excel.X1.Columns("E:E").ColumnWidth = 0
                        Fun_Excel.X1.Columns("F:F").ColumnWidth = 0
                        Fun_Excel.X1.Columns("K:K").ColumnWidth = 0
                        Fun_Excel.X1.Columns("I:I").ColumnWidth = 10
                        Fun_Excel.X1.Columns("H:H").ColumnWidth = 22
                        Fun_Excel.X1.Columns("M:M").ColumnWidth = 0
                    End If
                    Fun_Excel.X1.Columns("J:J").ColumnWidth = 8
                    Fun_Excel.X1.Columns("G:G").ColumnWidth = 9
                    Fun_Excel.X1.Columns("L:L").ColumnWidth = 8
                    Fun_Excel.X1.Columns("A:H").NumberFormatLocal = "@"
                    Fun_Excel.X1.Columns("I:L").NumberFormatLocal = cPrnNum & "_ "
                    ' Columns 14 to 16 (average cost, gross profit, margin rate) and 17 to 19
                    ' (stock, open orders, pending purchases) show only when their check boxes are
                    ' ticked. When unticked they get width 0, and the row loop also leaves them
                    ' empty.
                    If ckCosts.Checked Then
                        Fun_Excel.X1.Columns(Fun_Excel.gECol(14, 14)).ColumnWidth = 8
                        Fun_Excel.X1.Columns(Fun_Excel.gECol(15, 15)).ColumnWidth = 8
                        Fun_Excel.X1.Columns(Fun_Excel.gECol(16, 16)).ColumnWidth = 8
                        Fun_Excel.X1.Columns(Fun_Excel.gECol(14, 15)).NumberFormatLocal = cPrnNum & "_ "
                        Fun_Excel.X1.Columns(Fun_Excel.gECol(16, 16)).NumberFormatLocal = "0.00%"
                    Else
                        Fun_Excel.X1.Columns(Fun_Excel.gECol(14, 14)).ColumnWidth = 0
                        Fun_Excel.X1.Columns(Fun_Excel.gECol(15, 15)).ColumnWidth = 0
                        Fun_Excel.X1.Columns(Fun_Excel.gECol(16, 16)).ColumnWidth = 0
                    End If
                    If CkprnTBB005.Checked Then
                        Fun_Excel.X1.Columns(Fun_Excel.gECol(17, 17)).ColumnWidth = 8
                        Fun_Excel.X1.Columns(Fun_Excel.gECol(18, 18)).ColumnWidth = 8
                        Fun_Excel.X1.Columns(Fun_Excel.gECol(19, 19)).ColumnWidth = 8
                        Fun_Excel.X1.Columns(Fun_Excel.gECol(17, 19)).NumberFormatLocal = cPrnNum & "_ "
                    Else
                        Fun_Excel.X1.Columns(Fun_Excel.gECol(17, 17)).ColumnWidth = 0
                        Fun_Excel.X1.Columns(Fun_Excel.gECol(18, 18)).ColumnWidth = 0
                        Fun_Excel.X1.Columns(Fun_Excel.gECol(19, 19)).ColumnWidth = 0
                    End If

                    Dim tot_txt As String

                    ' Main loop, one sheet row per DataTable row. WR is the next sheet row to
                    ' write. It starts at 1 and is 5 when the first record is written, after four
                    ' header rows. It then advances by one per record, by one per memo line and by
                    ' two after each subtotal.
                    For i = 0 To myds.Rows.Count - 1
                        Dim ch2, grp_name, unit As String
                        ' The header block is written once, before the first record: company name,
                        ' title, a line of filter criteria, and the caption row.
                        If star Then
                            Fun_Excel.Dsp_cell(Fun_Excel.X1, 1, WR, Col, WR, s3, "C", 0, "", 14, False, True, 0, False, "", False, -4108)
                            WR = WR + 1
                            Fun_Excel.Dsp_cell(Fun_Excel.X1, 1, WR, Col, WR, s1, "C", 0, "", 14, False, True, 0, False, "", False, -4108)
                            WR = WR + 1
                            ' The criteria line shows the date range plus the employee, customer
                            ' and vendor when they are set. For customer and vendor, the looked-up
                            ' name label is preferred over the typed code.
                            Msg = Fun_frmAuto.fw("銷貨日區間: ") & TxtDay1.Text & "~" & TxtDay2.Text
                            If TxtC05.Text.Trim <> "" Then
                                Msg = Msg & Fun_frmAuto.fw("  服務員: ") & LabC05.Text
                            End If
                            If LabC04.Text <> "" Then
                                Msg = Msg & Fun_frmAuto.fw("  顧客: ") & LabC04.Text
                            ElseIf txtC04.Text <> "" Then
                                Msg = Msg & Fun_frmAuto.fw("  顧客: ") & txtC04.Text
                            End If
                            If lblC02.Text <> "" Then
                                Msg = Msg & Fun_frmAuto.fw("  廠商: ") & lblC02.Text
                            ElseIf TxtC02.Text <> "" Then
                                Msg = Msg & Fun_frmAuto.fw("  廠商: ") & TxtC02.Text
                            End If
                            Msg = Msg & Fun_frmAuto.fw("  分類方式: ") & ComboBoxkind.Text
                            Fun_Excel.Dsp_cell(Fun_Excel.X1, 1, WR, Col, WR, Msg, "L", 0, "", 12, False, True, 0, False, "", False, -4108)
                            Fun_Excel.Excel_boder_line(Fun_Excel.X1, "A", WR, LastCol, WR, -4119, -4138, 9)
                            WR = WR + 1

                            ' When grouping by customer, employee, order number or date, the
                            ' column that would repeat the key already shown in column 1 is
                            ' hidden. These are customer name (3), employee (2), order number (4)
                            ' and date (6). Other groupings keep all columns.
                            Select Case ComboBoxkind.SelectedValue
                                Case "0" '客戶
                                    Fun_Excel.X1.Columns(Fun_Excel.gECol(3, 3)).ColumnWidth = 0
                                Case "1" '業務
                                    Fun_Excel.X1.Columns(Fun_Excel.gECol(2, 2)).ColumnWidth = 0
                                Case "2" '銷售單號
                                    Fun_Excel.X1.Columns(Fun_Excel.gECol(4, 4)).ColumnWidth = 0
                                Case "3" '交易日期
                                    Fun_Excel.X1.Columns(Fun_Excel.gECol(6, 6)).ColumnWidth = 0
                                Case "4" '交易月份
                                Case "5" '廠商
                                Case "6" '商品分類
                                Case "7" '部門
                                Case "8" '據點
                            End Select

                            ' Column 1's caption is chtxt(). The same value names the DataTable
                            ' column that is read for each record's first cell and compared to
                            ' detect a group change.
                            Fun_Excel.X1.Cells(WR, 1) = chtxt()
                            Fun_Excel.X1.Cells(WR, 2) = Fun_frmAuto.fw("服務員")
                            Fun_Excel.X1.Cells(WR, 3) = Fun_frmAuto.fw("顧客名稱")
                            Fun_Excel.X1.Cells(WR, 4) = Fun_frmAuto.fw("銷售單號")
                            ' The return-number caption and the product or service captions depend
                            ' on the report type. For service reports, column 5 gets no caption.
                            If Labeltype.Text = "1" Then
                                Fun_Excel.X1.Cells(WR, 5) = Fun_frmAuto.fw("銷退單號")
                            Else
                                Fun_Excel.X1.Cells(WR, 5) = ""
                            End If
                            Fun_Excel.X1.Cells(WR, 6) = Fun_frmAuto.fw("交易日期")
                            If Labeltype.Text = "1" Then
                                Fun_Excel.X1.Cells(WR, 7) = Fun_frmAuto.fw("商品代碼")
                                Fun_Excel.X1.Cells(WR, 8) = Fun_frmAuto.fw("商品名稱")
                            Else
                                Fun_Excel.X1.Cells(WR, 7) = Fun_frmAuto.fw("服務代碼")
                                Fun_Excel.X1.Cells(WR, 8) = Fun_frmAuto.fw("服務名稱")
                            End If
                            Fun_Excel.X1.Cells(WR, 9) = Fun_frmAuto.fw("數量")
                            Fun_Excel.X1.Cells(WR, 10) = Fun_frmAuto.fw("單位")
                            Fun_Excel.X1.Cells(WR, 11) = Fun_frmAuto.fw("單價")
                            Fun_Excel.X1.Cells(WR, 12) = Fun_frmAuto.fw("小計")
                            Fun_Excel.X1.Cells(WR, 13) = Fun_frmAuto.fw("折扣")
                            If ckCosts.Checked Then
                                Fun_Excel.X1.Cells(WR, 14) = Fun_frmAuto.fw("平均成本")
                                Fun_Excel.X1.Cells(WR, 15) = Fun_frmAuto.fw("毛利")
                                Fun_Excel.X1.Cells(WR, 16) = Fun_frmAuto.fw("毛利率")
                            End If
                            If CkprnTBB005.Checked Then
                                Fun_Excel.X1.Cells(WR, 17) = Fun_frmAuto.fw("庫存量")
                                If myds.Rows(i)("庫存量") <= 0 Then
                                    Fun_Excel.X1.Cells(WR, 17).Font.ColorIndex = 3
                                End If
                                Fun_Excel.X1.Cells(WR, 18) = Fun_frmAuto.fw("訂單未出")
                                Fun_Excel.X1.Cells(WR, 19) = Fun_frmAuto.fw("採購未到")
                            End If
                            Fun_Excel.X1.Range("I" & WR & ":I" & WR).HorizontalAlignment = -4152
                            Fun_Excel.X1.Range("K" & WR & ":R" & WR).HorizontalAlignment = -4152
                            Fun_Excel.X1.Range("A" & WR & ":Z" & WR).Font.Bold = True
                            Fun_Excel.X1.Range("A" & WR & ":Z" & WR).Font.Size = 10
                            Fun_Excel.Excel_boder_line(Fun_Excel.X1, "A", WR, LastCol, WR, -4119, -4138, 9)
                            WR = WR + 1
                            ping = ping + 1
                            lr = 5
                            star = False
                        End If

                        ' Column 1 shows the key value. When chtxt2() returns a non-empty column
                        ' name, that column's value follows after one space.
                        ch2 = ""
                        ch2 = chtxt2()
                        If ch2 = "" Then
                            Fun_Excel.X1.Cells(WR, 1) = Fun_App10.Trim(myds.Rows(i)(chtxt()) & "")
                        Else
                            Fun_Excel.X1.Cells(WR, 1) = Fun_App10.Trim(myds.Rows(i)(chtxt()) & "") & " " & Fun_App10.Trim(myds.Rows(i)(ch2) & "")
                        End If
                        Fun_Excel.X1.Cells(WR, 2) = myds.Rows(i)("員工名稱")
                        Fun_Excel.X1.Cells(WR, 3) = myds.Rows(i)("顧客名稱")
                        Fun_Excel.X1.Cells(WR, 4) = myds.Rows(i)("銷售單號")
                        Fun_Excel.X1.Cells(WR, 5) = myds.Rows(i)("銷退單號")
                        Fun_Excel.X1.Cells(WR, 6) = myds.Rows(i)("交易日期")
                        Fun_Excel.X1.Cells(WR, 7) = myds.Rows(i)("商品代碼")

                        ' A non-blank 配組 triggers a lookup of C01 in TBA011, one query per such
                        ' record, and the result is appended to the product name in parentheses.
                        grp_name = ""
                        If Fun_App10.Trim(myds.Rows(i)("配組") & "") <> "" Then
                            grp_name = Fun_Days.Fun_GetData(AdoConn1, " select C01 From TBA011 Where A01='" & Fun_App10.Trim(myds.Rows(i)("配組") & "").Replace("'", "''") & "'", False)
                            grp_name = Fun_frmAuto.fw("(組合商品：" & grp_name & ")")
                        End If
                        Fun_Excel.X1.Cells(WR, 8) = myds.Rows(i)("商品名稱") & grp_name

                        unit = ""
                        ' The unit text goes into column 10 only when PuC101 is "A". Otherwise
                        ' column 10 stays empty, although its caption is printed.
                        If Fun_Days.PuC101 = "A" Then
                            unit = " " & myds.Rows(i)("單位")
                        Else
                            unit = ""
                        End If
                        Fun_Excel.X1.Cells(WR, 9) = myds.Rows(i)("數量")
                        Fun_Excel.X1.Cells(WR, 10) = unit
                        Fun_Excel.X1.Cells(WR, 9).HorizontalAlignment = -4152
                        Fun_Excel.X1.Cells(WR, 11) = myds.Rows(i)("單價")
                        Fun_Excel.X1.Cells(WR, 12) = myds.Rows(i)("小計")
                        ' 折扣 is divided by 100 for the percent format of column M, so 15 becomes
                        ' 0.15, which the "0.00%" format shows as 15.00%. The format is reapplied
                        ' on every record from M5, the first data row, down to the current row.
                        y = Convert.ToDouble(myds.Rows(i)("折扣").ToString) / 100
                        Fun_Excel.X1.Range("M5:M" & WR).NumberFormatLocal = "0.00%"
                        Fun_Excel.X1.Cells(WR, 13) = Fun_App.ZeroSpace(y, 1, "")

                        ' The margin rate is computed per row as gross profit divided by subtotal,
                        ' for example 30 / 200 = 0.15. A zero subtotal writes 0 instead of
                        ' dividing. Cost and profit are added to the group (ps) and report (s)
                        ' totals only when the cost columns are shown.
                        If ckCosts.Checked Then
                            Fun_Excel.X1.Cells(WR, 14) = myds.Rows(i)("平均成本")
                            Fun_Excel.X1.Cells(WR, 15) = myds.Rows(i)("毛利")
                            If Fun_App.CDBL_X(myds.Rows(i)("小計") & "") = 0 Then
                                Fun_Excel.X1.Cells(WR, 16) = 0
                            Else
                                Fun_Excel.X1.Cells(WR, 16) = Fun_App.CDBL_X(myds.Rows(i)("毛利") & "") / Fun_App.CDBL_X(myds.Rows(i)("小計") & "")
                            End If
                            If ckPrnPs.Checked Then
                                Fun_Excel.X1.Cells(WR, PsCol) = myds.Rows(i)("備註")
                            End If
                            ps(13) += myds.Rows(i)("平均成本")
                            ps(14) += myds.Rows(i)("毛利")
                            s(13) += myds.Rows(i)("平均成本")
                            s(14) += myds.Rows(i)("毛利")
                        ElseIf ckPrnPs.Checked Then
                            Fun_Excel.X1.Cells(WR, PsCol) = myds.Rows(i)("備註")
                        End If

                        ' A stock value of zero or less is written with font colour index 3, both
                        ' here and on the caption row.
                        If CkprnTBB005.Checked Then
                            Fun_Excel.X1.Cells(WR, 17) = myds.Rows(i)("庫存量")
                            If myds.Rows(i)("庫存量") <= 0 Then
                                Fun_Excel.X1.Cells(WR, 17).Font.ColorIndex = 3
                            End If
                            Fun_Excel.X1.Cells(WR, 18) = myds.Rows(i)("訂單未出")
                            Fun_Excel.X1.Cells(WR, 19) = myds.Rows(i)("採購未到")
                        End If

                        Fun_Excel.Excel_boder_line(Fun_Excel.X1, "A", WR, LastCol, WR, 3, 2, 9)
                        Fun_Excel.X1.Range("A" & WR & ":Z" & WR).Font.Size = 10

                        ' In the detail layout with CkMemo ticked, a non-empty 摘要 is split on
                        ' carriage returns. Each non-blank line goes on its own row below, in
                        ' column 8, and WR advances for each one, so the next record starts after
                        ' them.
                        If RadioButton2.Checked AndAlso CkMemo.Checked AndAlso myds.Rows(i)("摘要") <> "" Then
                            Dim memo() As String = myds.Rows(i)("摘要").ToString.Split(ControlChars.Cr)
                            For j As Integer = 0 To memo.Count - 1
                                If Fun_App10.Trim(memo(j).ToString.Trim) <> "" Then
                                    WR = WR + 1
                                    Fun_Excel.X1.Cells(WR, 8) = Fun_App10.Trim(memo(j).ToString.Trim)
                                End If
                            Next
                        End If

                        ' The sign of 數量 decides which accumulators take the row. Negative
                        ' quantities count as returns (sx, tb, xj, zi) and are coloured across A
                        ' to N; zero or positive ones count as sales (rs, sb, tt, xi). ps and s
                        ' take every row regardless of sign.
                        If myds.Rows(i)("數量") < 0 Then
                            Fun_Excel.X1.Range("A" & WR & ":N" & WR).Font.ColorIndex = 3
                            sx = sx + myds.Rows(i)("數量")
                            tb = tb + myds.Rows(i)("小計")
                            xj = xj + myds.Rows(i)("數量")
                            zi = zi + myds.Rows(i)("小計")
                        Else
                            rs = rs + myds.Rows(i)("數量")
                            sb = sb + myds.Rows(i)("小計")
                            tt = tt + myds.Rows(i)("數量")
                            xi = xi + myds.Rows(i)("小計")
                        End If
                        ps(9) = ps(9) + myds.Rows(i)("數量")
                        ps(11) = ps(11) + myds.Rows(i)("小計")
                        s(9) = s(9) + myds.Rows(i)("數量")
                        s(11) = s(11) + myds.Rows(i)("小計")
                        lr = lr + 1
                        WR = WR + 1
                        ProgressBar1.Value += 1

                        ' Ptxt holds the key value of the current group and is seeded from the
                        ' first record.
                        If Ptxt.Trim = "" Then
                            Ptxt = myds.Rows(i)(chtxt())
                        End If

                        ' After the last record, the final group's subtotal goes on the row just
                        ' below it. For any other record, a subtotal is written only when the next
                        ' record's key differs, which relies on the query's ORDER BY keeping each
                        ' key's rows together.
                        If i = myds.Rows.Count - 1 Then
                            Fun_Excel.Excel_boder_line(Fun_Excel.X1, "I", WR, LastCol, WR, 1, 2, 8)
                            Fun_Excel.X1.Cells(WR, 9) = ps(9)
                            Fun_Excel.X1.Cells(WR, 12) = ps(11)
                            If ckCosts.Checked Then
                                Fun_Excel.X1.Cells(WR, 14) = ps(13)
                                Fun_Excel.X1.Cells(WR, 15) = ps(14)
                            End If
                            Dim sub_txt As String = ""
                            ' The sales/returns breakdown appears only when a group mixes both.
                            ' Example: rows with quantity 5 (subtotal 500) and -2 (-200) give
                            ' ps(9) = 3, rs = 5 and sx = -2, so both parts are listed, the returns
                            ' as 2 and 200. A sales-only group has ps(9) = rs, and a returns-only
                            ' group has |ps(9)| = |sx|, so neither gets text. A group netting to 0
                            ' gets none either.
                            If rs <> 0 AndAlso Fun_App.CDBL_X(ps(9)) <> Fun_App.CDBL_X(rs) AndAlso Fun_App.CDBL_X(ps(9)) <> 0 Then
                                sub_txt = sub_txt & Fun_frmAuto.fw("銷售量：") & Fun_Days.FormatRound(rs, False, False) & Fun_frmAuto.fw("　銷售金額：") & Fun_Days.FormatRound(sb, False, False)
                            End If
                            If Math.Abs(sx) <> 0 Then
                                If sub_txt <> "" Then
                                    sub_txt = sub_txt & "　"
                                End If
                                If Fun_App.CDBL_X(Math.Abs(ps(9))) <> Fun_App.CDBL_X(Math.Abs(sx)) AndAlso Fun_App.CDBL_X(ps(9)) <> 0 Then
                                    sub_txt = sub_txt & Fun_frmAuto.fw("銷退量：") & Fun_Days.FormatRound(Math.Abs(sx), False, False) & Fun_frmAuto.fw("　銷退金額：") & Fun_Days.FormatRound(Math.Abs(tb), False, False)
                                End If
                            End If
                            If sub_txt <> "" Then
                                Fun_Excel.X1.Cells(WR, 1) = "(" & sub_txt & ")"
                            End If
                            Fun_Excel.X1.Range("A" & WR & ":Z" & WR).Font.Size = 10
                            Fun_Excel.X1.Range("A" & WR & ":Z" & WR).Font.Bold = True
                            If ps(9) < 0 Then
                                Fun_Excel.X1.Range("A" & WR & ":Z" & WR).Font.ColorIndex = 3
                            End If
                            ' WR moves by two so that a blank row separates the subtotal from
                            ' whatever follows.
                            lr = lr + 2
                            WR = WR + 2
                        Else
                            ' Appending "" turns the next record's key into text before the
                            ' trimmed comparison, and the converted value is written back into the
                            ' DataTable.
                            myds.Rows(i + 1)(chtxt()) = myds.Rows(i + 1)(chtxt()) & ""
                            If Ptxt.Trim <> myds.Rows(i + 1)(chtxt()).ToString.Trim Then
                                Ptxt = myds.Rows(i + 1)(chtxt())
                                Fun_Excel.Excel_boder_line(Fun_Excel.X1, "I", WR, LastCol, WR, 1, 2, 8)
                                Fun_Excel.X1.Cells(WR, 9) = ps(9)
                                Fun_Excel.X1.Cells(WR, 12) = ps(11)
                                If ckCosts.Checked Then
                                    Fun_Excel.X1.Cells(WR, 14) = ps(13)
                                    Fun_Excel.X1.Cells(WR, 15) = ps(14)
                                End If
                                Dim sub_txt As String = ""
                                If rs <> 0 AndAlso Fun_App.CDBL_X(ps(9)) <> Fun_App.CDBL_X(rs) AndAlso Fun_App.CDBL_X(ps(9)) <> 0 Then
                                    sub_txt = sub_txt & Fun_frmAuto.fw("銷售量：") & Fun_Days.FormatRound(rs, False, False) & Fun_frmAuto.fw("　銷售金額：") & Fun_Days.FormatRound(sb, False, False)
                                End If
                                If Math.Abs(sx) <> 0 Then
                                    If sub_txt <> "" Then
                                        sub_txt = sub_txt & "　"
                                    End If
                                    If Fun_App.CDBL_X(Math.Abs(ps(9))) <> Fun_App.CDBL_X(Math.Abs(sx)) AndAlso Fun_App.CDBL_X(ps(9)) <> 0 Then
                                        sub_txt = sub_txt & Fun_frmAuto.fw("銷退量：") & Fun_Days.FormatRound(Math.Abs(sx), False, False) & Fun_frmAuto.fw("　銷退金額：") & Fun_Days.FormatRound(Math.Abs(tb), False, False)
                                    End If
                                End If
                                If sub_txt <> "" Then
                                    Fun_Excel.X1.Cells(WR, 1) = "(" & sub_txt & ")"
                                End If
                                Fun_Excel.X1.Range("A" & WR & ":Z" & WR).Font.Size = 10
                                Fun_Excel.X1.Range("A" & WR & ":Z" & WR).Font.Bold = True
                                If ps(9) < 0 Then
                                    Fun_Excel.X1.Range("A" & WR & ":Z" & WR).Font.ColorIndex = 3
                                End If
                                ' The group accumulators are cleared after the subtotal is
                                ' written. The report-wide s, tt, xi, xj and zi keep running.
                                ps(9) = 0
                                ps(11) = 0
                                ps(13) = 0
                                ps(14) = 0
                                rs = 0
                                sb = 0
                                sx = 0
                                tb = 0
                                lr = lr + 2
                                WR = WR + 2
                            End If
                        End If
                    Next

                    ' The grand total goes one row further down, after the blank row left by the
                    ' last subtotal. Its sales/returns breakdown is built like the group one and
                    ' goes on the row beneath it.
                    WR = WR + 1
                    Fun_Excel.Excel_boder_line(Fun_Excel.X1, "A", WR, LastCol, WR, 1, 2, 8)
                    Fun_Excel.X1.Cells(WR, 1) = Fun_frmAuto.fw("合  計 :")
                    Fun_Excel.X1.Cells(WR, 9) = s(9)
                    Fun_Excel.X1.Cells(WR, 12) = s(11)
                    If ckCosts.Checked Then
                        Fun_Excel.X1.Cells(WR, 14) = s(13)
                        Fun_Excel.X1.Cells(WR, 15) = s(14)
                    End If
                    tot_txt = ""
                    ' Unlike the group test, this one requires tt > 0; otherwise the logic is the
                    ' same. For example, tt = 5, xj = -2 and s(9) = 3 list both parts.
                    If tt > 0 AndAlso Fun_App.CDBL_X(s(9)) <> Fun_App.CDBL_X(tt) AndAlso Fun_App.CDBL_X(s(9)) <> 0 Then
                        tot_txt = tot_txt & Fun_frmAuto.fw("銷售量：") & Fun_Days.FormatRound(tt, False, False) & Fun_frmAuto.fw("　銷售金額：") & Fun_Days.FormatRound(xi, False, False)
                    End If
                    If Math.Abs(xj) > 0 Then
                        If tot_txt <> "" Then
                            tot_txt = tot_txt & "　"
                        End If
                        If Fun_App.CDBL_X(Math.Abs(s(9))) <> Fun_App.CDBL_X(Math.Abs(xj)) AndAlso Fun_App.CDBL_X(s(9)) <> 0 Then
                            tot_txt = tot_txt & Fun_frmAuto.fw("銷退量：") & Fun_Days.FormatRound(Math.Abs(xj), False, False) & Fun_frmAuto.fw("　銷退金額：") & Fun_Days.FormatRound(Math.Abs(zi), False, False)
                        End If
                    End If
                    If tot_txt <> "" Then
                        Fun_Excel.X1.Cells(WR + 1, 1) = "(" & tot_txt & ")"
                    End If
                    Fun_Excel.X1.Range("A" & WR & ":Z" & WR).Font.Size = 10
                    Fun_Excel.X1.Range("A" & WR & ":Z" & WR).Font.Bold = True
                    If s(9) < 0 Then
                        Fun_Excel.X1.Range("A" & WR & ":Z" & WR).Font.ColorIndex = 3
                    End If

                    ' A horizontal page break is added two rows below the total, and the selection
                    ' returns to A1 so the sheet opens at the top.
                    Fun_Excel.X1.Cells(WR + 2, 1).Select()
                    Fun_Excel.X1.ActiveWindow.SelectedSheets.HPageBreaks.Add(Fun_Excel.X1.ActiveCell)
                    Fun_Excel.X1.Cells(1, 1).Select()
                Catch ex As Exception
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    ' Whatever happened while filling, Excel is made visible and the COM reference
                    ' held in X1 is released, which leaves the workbook open for the user.
                    Fun_Excel.X1.Visible = True
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Fun_Excel.X1)
                End Try
            Else
                ' An empty result is reported as an error so the outer Catch shows the message,
                ' and no workbook is opened.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

        Catch ex As Exception

            ' Reports both errors thrown directly in this method and those raised by Err.Raise in
            ' the inner handlers. Exit Sub still runs the Finally block.
            Fun_Days.ShowMsg(Me, ex, Err, "", True)
            Exit Sub
        Finally

            ' Runs on success and failure alike: restores both buttons, hides the progress bar,
            ' disposes the DataTable and requests a garbage collection.
            Button1.Visible = True
            Button2.Visible = True

            ProgressBar1.Visible = False

            myds.Dispose()
            GC.Collect()
        End Try

    End Sub

End Class
