' Creates and prints invoices for the batch invoice form. funInvoice_2聯 works inside one
' transaction on AdoConn1: it inserts a TBINVO header from grid row i, inserts TBINVOD detail rows
' taken from the shared detail table mydt2, and may print before committing. The two print
' functions split mydt2 into category A lines (tby) and category B or D lines (tbz). They also
' build a one-row header table tbx from the sales order, its joins and grid row i, then pass all
' three tables to PrnInvoice_New. The code shares state through mydt2's view filter, tbx/tby/tbz,
' prPrintStr and the merge fields open_one, first_saleno and money_1 to money_3.
Imports MLogin.MLogin
Imports symeLia.EZTDLL
Imports symeLia.EZConvert
Imports DorroVia.Fun_Print
Imports EZDBToExcel
Imports DorroVia.frmInputLastEndNumber
Imports DorroVia.Fun_Days
Imports DorroVia.Fun_App
Imports DorroVia.Common_EINV
Imports EINVSDK.n_Basic
Imports EINVSDK.n_Invoice
Imports DorroVia.frmLoad
Imports DorroVia.MNetPrinter
Imports DorroVia.Fun_TSC
Imports DorroVia.MsubPrinter
Imports StartEaseLogicLib

Partial Public Class frmDSInvoiceBatch
    Inherits System.Windows.Forms.Form

    '新增

    '新增單頭
    Private Function funInvoice_2聯(ByVal str銷售單號 As String, ByVal byWHID As String, ByVal page1 As Integer, ByRef i As Integer, ByVal int2or3 As Integer, ByRef refObjCom As System.IO.Ports.SerialPort) As Boolean
        ' Returns False unless every insert and any print step succeed. In that case the
        ' transaction is committed.
        funInvoice_2聯 = False
        Dim goSql As String                 '儲存新增或更改的指令
        Dim goSqld As String                '儲存新增或更改的指令
        Try
            '開始逐條加入資料庫
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            goSql = ""
            goSqld = ""
            ' One generated number keys the header (A01) and every detail row (A01), which ties
            ' them together as one invoice.
            Dim newfbno As String = Fun_App.Get_Number("TBINVO", "A01", GC44, AdoConn1)

            goSql = " insert into TBINVO ("
            goSql = goSql & "A01,"
            goSql = goSql & "C01,"
            goSql = goSql & "C02,"
            goSql = goSql & "C03,"
            goSql = goSql & "C04,"
            goSql = goSql & "C05,"
            goSql = goSql & "C06,"
            goSql = goSql & "C07,"
            goSql = goSql & "C08,"
            goSql = goSql & "C09,"                        '發票備註
            goSql = goSql & "C10,"
            goSql = goSql & "C11,"
            goSql = goSql & "C12,"                       '備註,銷售單合併發票註記
            goSql = goSql & "C13,"
            goSql = goSql & "C14,"
            goSql = goSql & "C15,"
            goSql = goSql & "C16,"
            goSql = goSql & "C17,"                      '銷售單號
            goSql = goSql & "C18,"                       '對應庫別
            goSql = goSql & "C19"                       '發票-1資料集
            goSql = goSql & ") values ("
            goSql &= SqlInsert(newfbno, False) & ","         '第一欄為發票單號
            goSql = goSql & SqlInsert(DataGridView1.Rows(i).Cells(7).Value.ToString.Trim, False) & ","    '第2欄為發票號碼
            goSql = goSql & SqlInsert(DataGridView1.Rows(i).Cells(GC44).Value.ToString.Trim, False) & ","
            goSql = goSql & SqlInsert(DataGridView1.Rows(i).Cells(GC43).Value.ToString.Trim, False) & ","
            goSql = goSql & SqlInsert("", False) & ","
            goSql = goSql & SqlInsert("A", False) & ","
            ' Grid cells 4 and 5 hold the untaxed amount and the tax, the same cells the print
            ' query reads as 銷售額 and 營業稅. They pass through FormatRound and are written unquoted
            ' as numbers.
            goSql = goSql & SqlInsert(FormatRound(DataGridView1.Rows(i).Cells(4).Value.ToString.Trim, False, False), True) & ","
            goSql = goSql & SqlInsert(FormatRound(DataGridView1.Rows(i).Cells(5).Value.ToString.Trim, False, False), True) & ","      '業務稅*.05=營利事業稅
            goSql = goSql & SqlInsert("", False) & ","
            goSql = goSql & SqlInsert(DataGridView1.Rows(i).Cells(GC09).Value.ToString.Trim, False) & ","         '發票備註
            goSql = goSql & SqlInsert("Y", False) & ","
            goSql = goSql & SqlInsert("", False) & ","
            goSql = goSql & SqlInsert(txtC12.Text.Trim, False) & ","          '合併銷售單號單號
            goSql = goSql & SqlInsert(ctime7f(), False) & ","
            goSql = goSql & SqlInsert(page1.ToString, True) & ","
            goSql = goSql & SqlInsert("0", True) & ","                              '發票傳遞註記=0尚未傳
            ' Only the value 2 triggers printing further down, and 3 is rejected there. Any other
            ' value stores the header and details without printing.
            goSql = goSql & SqlInsert(int2or3, True) & ","                              '開立不同張數的發票時，1為第一張，2為第2張，1與2共用相同的發票號碼
            goSql = goSql & SqlInsert(str銷售單號, False) & ","                                     '銷售單號
            goSql = goSql & SqlInsert(byWHID, False) & ","
            goSql = goSql & SqlInsert(DataGridView1.Rows(i).Cells(GC19).Value.ToString.Trim, False) & ")"
            AdoConn1.objCmd.CommandText = goSql
            AdoConn1.objCmd.ExecuteNonQuery()

            '開始逐筆加入TBINVOD
            Dim ii As Integer = 1

            ' The filtered copy keeps only this sales order's detail lines. If the order has no
            ' lines, the header is still inserted with no details.
            Dim tby As New DataTable

            mydt2.DefaultView.RowFilter = ""
            ' The filter is a DataView expression, so the order number becomes a string literal
            ' compared against the 銷售單號 column.
            mydt2.DefaultView.RowFilter = " 銷售單號='" + str銷售單號 + "'"
            tby = mydt2.DefaultView.ToTable
            ' Detail columns 1 to 6 of each row map to item code, name, quantity, two rounded
            ' amounts and one extra field. Column 0 is not stored.
            For j As Integer = 0 To tby.Rows.Count - 1
                goSqld = " insert into TBINVOD ("
                goSqld = goSqld & "A01,"
                goSqld = goSqld & "A02,"
                goSqld = goSqld & "C01,"
                goSqld = goSqld & "C02,"
                goSqld = goSqld & "C03,"
                goSqld = goSqld & "C04,"
                goSqld = goSqld & "C05,"
                goSqld = goSqld & "C06,"
                goSqld = goSqld & "C07,"
                goSqld = goSqld & "C08,"
                goSqld = goSqld & "C09,"
                goSqld = goSqld & "C10,"
                goSqld = goSqld & "C11,"
                goSqld = goSqld & "C12"
                goSqld = goSqld & ") values ("
                goSqld &= SqlInsert(newfbno, False) & ","     '第一欄為發票單號
                ' Item numbers count from 1 in the order of the filtered rows. For example, three
                ' lines get 1, 2 and 3.
                goSqld = goSqld & SqlInsert(ii, False) & ","      '第2欄為項次
                goSqld = goSqld & SqlInsert(tby.Rows(j)(1), False) & ","    '第3欄為項目代號
                goSqld = goSqld & SqlInsert(tby.Rows(j)(2), False) & ","    '第4欄為項目名稱
                goSqld = goSqld & SqlInsert(tby.Rows(j)(3), False) & ","            '第5欄為數量
                goSqld = goSqld & SqlInsert(FormatRound(tby.Rows(j)(4), False, False), True) & ","
                goSqld = goSqld & SqlInsert(FormatRound(tby.Rows(j)(5), False, False), True) & ","
                goSqld = goSqld & SqlInsert("", False) & ","      '第8欄為空白
                goSqld = goSqld & SqlInsert(tby.Rows(j)(6) & "", False) & ","
                goSqld = goSqld & SqlInsert("", False) & ","     '第10欄為空白
                goSqld = goSqld & SqlInsert("", False) & ","      '第11欄為空白
                goSqld = goSqld & SqlInsert("0", True) & ","
                goSqld = goSqld & SqlInsert("0", True) & ","
                goSqld = goSqld & SqlInsert("0", True) & ")"
                AdoConn1.objCmd.CommandText = goSqld
                AdoConn1.objCmd.ExecuteNonQuery()
                ii = ii + 1
            Next

            ' When several orders are merged into one invoice, every header carrying this order
            ' number in C17 is tagged with the first order number in C23 and C30. Its note C09
            ' gets " 彙開:", the first order number and " $" plus the merged total money_3 appended.
            If open_one = True Then
                goSql = String.Format(" UPDATE TBINVO SET C23={0},C30={0}", SqlInsert(first_saleno, False))
                goSql = goSql & ",C09=C09+' 彙開:'+'" & Replace(first_saleno, "'", "''") & "'+' $" & money_3 & "'"
                goSql = goSql & " where C17='" & Replace(str銷售單號, "'", "''") & "'"
                AdoConn1.objCmd.CommandText = goSql
                AdoConn1.objCmd.ExecuteNonQuery()
            End If


            ' In merge mode only the call for first_saleno prints. For example, if orders X, Y and
            ' Z are merged with X first, only X prints and Y and Z just commit. Without merging,
            ' every call may print.
            If (open_one = True And first_saleno = str銷售單號) Or open_one = False Then
                '列印發票單
                Dim y As Integer = 0
                Dim mstrr As String = ""
                ' Raising inside the Try sends control to the Catch block. There the header and
                ' detail inserts are rolled back together with any merge update.
                If int2or3 = 3 Then
                    Err.Description = "工程師異常"
                    Err.Raise(1)
                ElseIf int2or3 = 2 Then
                    If Not fun_PrnInvoice2_New(str銷售單號, i, "", refObjCom, True, y, mstrr) Then
                        Err.Description = mstrr
                        Err.Raise(1)
                    End If
                End If
            End If
            ' Commit comes after printing, so a failed print leaves no invoice rows behind.
            AdoConn1.objCmd.Transaction.Commit()    '交易結束

            funInvoice_2聯 = True
        Catch ex As Exception
            ' Any failure rolls back this invoice only. The message is shown and False is
            ' returned, so the caller can go on to the next row.
            AdoConn1.objCmd.Transaction.Rollback()   '交易結束
            Err.Description = Err.Description
            ShowMsg(Me, ex, Err, "", False)
            funInvoice_2聯 = False
        End Try
    End Function

    '列印發票
    Private Function fun_PrnInvoice(ByVal strA01 As String, ByRef i As Integer, ByVal byleprn As Boolean) As Integer
        ' Returns the count produced by PrnInvoice_New, or 0 after showing an error.
        fun_PrnInvoice = 0
        Dim i2 As Integer = 0
        Dim mystrsql As String
        Try
            mydt2.DefaultView.RowFilter = ""
            ' tby receives this order's category A lines and tbz receives its category B and D
            ' lines. PrnInvoice_New handles the two groups separately.
            mydt2.DefaultView.RowFilter = " 銷售單號='" & strA01 & "' and 項目類別代碼='A'"
            tby = mydt2.DefaultView.ToTable

            mydt2.DefaultView.RowFilter = ""
            mydt2.DefaultView.RowFilter = " 銷售單號='" & strA01 & "' and (項目類別代碼='B' or 項目類別代碼='D')"
            tbz = mydt2.DefaultView.ToTable

            ' Clearing the filter leaves mydt2's default view showing every row again for other
            ' code that reads it.
            mydt2.DefaultView.RowFilter = ""
            '新增發票抬頭、統一編號、發票時間、銷售額、營業稅、含稅總額,發票備註
            mystrsql = "select a.*," & SqlInsert(DataGridView1.Rows(i).Cells(GC44).Value.ToString.Trim, False) & " as 發票抬頭," _
                & SqlInsert(DataGridView1.Rows(i).Cells(GC43).Value.ToString.Trim, False) & " as 統一編號, " _
                & SqlInsert(DataGridView1.Rows(i).Cells(7).Value.ToString.Trim + " " + txtC12.Text, False) & " as 發票時間, " _
                & SqlInsert(DataGridView1.Rows(i).Cells(4).Value.ToString.Trim, True) & " as 銷售額, " _
                & SqlInsert(DataGridView1.Rows(i).Cells(5).Value.ToString.Trim, True) & " as 營業稅, " _
                & SqlInsert(DataGridView1.Rows(i).Cells(6).Value.ToString.Trim, True) & " as 含稅總額," _
                & SqlInsert(DataGridView1.Rows(i).Cells(GC09).Value.ToString.Trim, False) & " as 發票備註," _
                & "c.C05 as 營業地址, c.C02 as 公司電話,c.C72 as 公司名稱,c.C37 as 公司統編" _
                & " from (TBB009 a "

            ' The left joins keep the TBB009 row even when TBA037 or TBA001WH has no match. In
            ' that case the address, phone, name and tax ID columns come back null.
            mystrsql &= " left join TBA037 b on a.C04=b.A01) left join TBA001WH c on a.C43=c.A01 " & " where a.A01=" & SqlInsert(strA01, False)              '銷售單號
            AdoConn1.objCmd.CommandText = mystrsql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            ' Fill appends to tbx, so tbx is cleared at the end to leave a single header row for
            ' the next call.
            AdoConn1.objAdapt.Fill(tbx)
            Dim strPrn As String = ""
            ' PrnInvoice_New receives the previous prPrintStr and returns new text in strPrn,
            ' which replaces prPrintStr.
            i2 = PrnInvoice_New(Me, tbx, tby, tbz, strPrn, prPrintStr, False, byleprn)
            prPrintStr = strPrn
            strPrn = ""

            ' Only when printing is requested does PrintDocument1 go to printer PuC73. If
            ' INV3_paper is set, the paper size whose name matches it exactly is selected. With no
            ' match, the printer's default size stays.
            If byleprn = True Then
                PrintDocument1.PrinterSettings.PrinterName = PuC73
                If INV3_paper <> "" Then
                    For Each ps2 As Drawing.Printing.PaperSize In PrintDocument1.PrinterSettings.PaperSizes
                        If ps2.PaperName = INV3_paper Then
                            PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize = ps2
                            PrintDocument1.DefaultPageSettings.PaperSize = ps2
                        End If
                    Next
                End If
                PrintDocument1.Print()
            End If

            ' The temporary table named by Ft_TableTemp("PrintDitll") is dropped after printing.
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("PrintDitll") & "", 0, False, "")
            ' Emptying tbx, tby and tbz lets the next invoice start from empty shared tables.
            tbx.Rows.Clear()
            tby.Rows.Clear()
            tbz.Rows.Clear()
        Catch ex As Exception
            Err.Description = Err.Description
            ShowMsg(Me, ex, Err, "", False)
            fun_PrnInvoice = 0
            Exit Function
        End Try
        fun_PrnInvoice = i2
    End Function

    ''' <summary>
    ''' Does the same work as fun_PrnInvoice but reports through its parameters. It returns True or
    ''' False, puts the PrnInvoice_New count in refNextQty and puts error text in referrMessage.
    ''' </summary>
    Private Function fun_PrnInvoice_New(ByVal strA01 As String, ByRef i As Integer, ByVal byleprn As Boolean, ByRef refNextQty As Integer, ByRef referrMessage As String) As Boolean
        fun_PrnInvoice_New = False
        Dim i2 As Integer = 0
        Dim mystrsql As String
        referrMessage = ""
        Try
            mydt2.DefaultView.RowFilter = ""
            mydt2.DefaultView.RowFilter = " 銷售單號='" & strA01 & "' and 項目類別代碼='A'"
            tby = mydt2.DefaultView.ToTable

            mydt2.DefaultView.RowFilter = ""
            mydt2.DefaultView.RowFilter = " 銷售單號='" & strA01 & "' and (項目類別代碼='B' or 項目類別代碼='D')"
            tbz = mydt2.DefaultView.ToTable

            mydt2.DefaultView.RowFilter = ""
            ' The temporary table is also dropped before building, so a table left by an earlier
            ' run is gone before PrnInvoice_New executes.
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("PrintDitll") & "", 0, False, "")
            '新增發票抬頭、統一編號、發票時間、銷售額、營業稅、含稅總額,發票備註
            mystrsql = "select a.*," & SqlInsert(DataGridView1.Rows(i).Cells(GC44).Value.ToString.Trim, False) & " as 發票抬頭," _
                & SqlInsert(DataGridView1.Rows(i).Cells(GC43).Value.ToString.Trim, False) & " as 統一編號, " _
                & SqlInsert(DataGridView1.Rows(i).Cells(7).Value.ToString.Trim + " " + txtC12.Text, False) & " as 發票時間, " _
                & SqlInsert(DataGridView1.Rows(i).Cells(4).Value.ToString.Trim, True) & " as 銷售額, " _
                & SqlInsert(DataGridView1.Rows(i).Cells(5).Value.ToString.Trim, True) & " as 營業稅, " _
                & SqlInsert(DataGridView1.Rows(i).Cells(6).Value.ToString.Trim, True) & " as 含稅總額," _
                & SqlInsert(DataGridView1.Rows(i).Cells(GC09).Value.ToString.Trim, False) & " as 發票備註," _
                & "c.C05 as 營業地址, c.C02 as 公司電話,c.C72 as 公司名稱,c.C37 as 公司統編" _
                & " from (TBB009 a "

            mystrsql &= " left join TBA037 b on a.C04=b.A01) left join TBA001WH c on a.C43=c.A01 " & " where a.A01=" & SqlInsert(strA01, False)              '銷售單號
            AdoConn1.objCmd.CommandText = mystrsql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(tbx)
            ' In merge mode the printed amounts are the merged totals in money_1 to money_3, not
            ' grid row i's own figures. This needs tbx to hold at least one row. If the sales
            ' order is missing from TBB009, Rows(0) throws and the function returns False.
            If open_one = True Then
                tbx.Rows(0)("銷售額") = money_1
                tbx.Rows(0)("營業稅") = money_2
                tbx.Rows(0)("含稅總額") = money_3
            End If
            Dim strPrn As String = ""
            i2 = PrnInvoice_New(Me, tbx, tby, tbz, strPrn, prPrintStr, False, byleprn)
            prPrintStr = strPrn
            strPrn = ""

            If byleprn = True Then
                PrintDocument1.PrinterSettings.PrinterName = PuC73
                If INV3_paper <> "" Then
                    For Each ps2 As Drawing.Printing.PaperSize In PrintDocument1.PrinterSettings.PaperSizes
                        If ps2.PaperName = INV3_paper Then
                            PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize = ps2
                            PrintDocument1.DefaultPageSettings.PaperSize = ps2
                        End If
                    Next
                End If
                PrintDocument1.Print()
            End If

            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("PrintDitll") & "", 0, False, "")
            tbx.Rows.Clear()
            tby.Rows.Clear()
            tbz.Rows.Clear()
            ' refNextQty is assigned only on success and keeps its incoming value after a failure.
            refNextQty = i2
        Catch ex As Exception
            ' The returned message is taken from Err.Description, not from ex.
            referrMessage = Err.Description
            Return False
        End Try
        Return True
    End Function


End Class
