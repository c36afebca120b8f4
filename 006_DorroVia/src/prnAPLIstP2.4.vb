' Builds an accounts-payable report in Excel from either vendor purchase records or customer
' sales-return records, filtered by the form's date range, keyword, party code, warehouse and
' zero-amount settings. subPrn1 composes one SQL statement, optionally a UNION ALL of purchases
' and negated returns, and fills a DataTable through AdoConn1. It then opens the book2.xlsx
' template through the shared X1 Excel object and writes a title block, a header row, one row per
' record and a totals row. Every query branch exposes the same column names (A01, C01, C02N,
' cellphone, C16, C17, Balance, Ps, cType), and the writing loop relies on them. Errors, including
' an empty result, reach the outer handler, which reports them through ShowMsg and restores the
' form's buttons.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Text

Partial Public Class prnAPLIstP2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the query, the Excel writing and the cleanup in one pass; the command buttons are
    ''' hidden while it runs and are shown again in the outer Finally whether the export succeeds,
    ''' finds no rows or fails.
    ''' </summary>
    Private Sub subPrn1()
        Dim dbTmp As New DataTable
        Dim strSql1, strSql As String
        Dim strC As String
        Dim strMer As String
        Dim strT1 As String
        Dim p1 As Integer
        Dim k1 As Integer 'Excel 目前寫入之行數 
        ' Only indexes 5 to 7 are used, matching the Excel columns for payable, paid and unpaid
        ' amounts, so the total for sheet column n is kept in tSubtotal(n).
        Dim tSubtotal(8) As Double
        Dim i As Integer
        Dim oStringBuilder As New StringBuilder  'SQL語法組成
        Dim CL_ As Integer 'Excel 現有欄位值
        Dim bolLab As Boolean = True
        Dim intLab As Integer '目前總欄位數
        Dim intLab_c As String '欄位英文
        Dim V1 As String

        Try
            cmdExcel.Visible = False
            Button2.Visible = False
            LinkLabel1.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            cPrnNum = FormatData

            ''''''''''''''''''''''''''''''''抬頭-公司(分據點)
            Dim wTitle As String
            Dim wTitle1 As Boolean
            wTitle = ""
            ' TIT_AD is given the warehouse combo and wTitle; whatever text wTitle holds
            ' afterwards is appended to the report title below.
            wTitle1 = TIT_AD(ComboWarehouse, wTitle)

            ''''''''''''''''''''''''''''''''抬頭-要點
            strT1 = ""
            ' rbC04 picks the party word in the title, while the query branch is chosen separately
            ' by rbC02.
            If rbC04.Checked Then
                strT1 = fw("顧客")
            Else
                strT1 = fw("廠商")
            End If
            strT1 = strT1 & fw("《 應付帳款表 》") & wTitle

            CreateTemp(AdoConn1)

            ''''''''''''抬頭-門市帳號名稱
            strMer = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            ' Vendor branch: purchase records from TBB014 with vendor details from TBA006; the
            ' left join keeps a purchase even when no vendor row matches.
            If rbC02.Checked Then
                strSql = " Select a.A01,a.C01,a.C02,'['+rtrim(a.C02)+']'+b.C02 as C02N,"
                ' Balance is computed in SQL as C16 minus C17, e.g. 500 payable and 200 paid gives
                ' 300 unpaid; the Excel loop prints it without recomputing.
                strSql = strSql & "a.C16,a.C17,(a.C16-a.C17) as Balance,"
                ' The contact column joins b.C05 and b.C06, adding the space after C05 only when
                ' C05 is not blank, so a record with only C06 gets no leading space.
                strSql = strSql & Ft_IIF("rtrim(b.C05)=''", "''", "b.C05+' '") & "+" & Ft_IIF("rtrim(b.C06)=''", "''", "b.C06") & " as cellphone,a.C09 as Ps ,'1' as cType"
                strSql = strSql & " from TBB014 a left join TBA006 b on a.C02=b.A01"
                strSql = strSql & " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
                strSql = strSql & " and " & SqlInsert(TxtDay2.Text, False) & ""

                ' The keyword is matched against several vendor and document fields, ORed inside
                ' one parenthesised group so the group as a whole is ANDed with the date
                ' condition.
                If txtKW.Text.Trim <> "" Then
                    strSql = strSql & Ft_Like(" And(", "b.C01", txtKW.Text)
                    strSql = strSql & Ft_Like("or", "b.C02", txtKW.Text)
                    strSql = strSql & Ft_Like("or", "b.C05", txtKW.Text)
                    strSql = strSql & Ft_Like("or", "b.C06", txtKW.Text)
                    strSql = strSql & Ft_Like("or", "b.C07", txtKW.Text)
                    strSql = strSql & Ft_Like("or", "a.A01", txtKW.Text)
                    strSql = strSql & Ft_Like("or", "a.C09", txtKW.Text) & ")"
                End If
                ' The vendor code is an exact match here, whereas the customer branch matches its
                ' code through Ft_Like.
                If txtC02.Text.Trim <> "" Then
                    strSql = strSql & String.Format("and a.C02 ={0}", SqlInsert(txtC02.Text.Trim & "", False))
                End If
                ' Each source table keeps its warehouse in a different column: C18 here, C13 in
                ' TBB016 and C43 in TBB009R.
                If (Trim(ComboWarehouse.SelectedValue & "")) <> "" Then
                    strSql = strSql & String.Format("and a.C18 ={0}", SqlInsert(ComboWarehouse.SelectedValue & "", False))
                End If
                ' Unless cKprn0 is checked, records without a positive payable amount are left
                ' out.
                If cKprn0.Checked = False Then
                    strSql = strSql & " and a.C16 > 0 "
                End If
                oStringBuilder.AppendLine(strSql)
                ' With CheckBox1 checked, purchase returns from TBB016 are appended with UNION
                ' ALL, so both sets come back in one result and are sorted together by the final
                ' ORDER BY.
                If CheckBox1.Checked Then
                    oStringBuilder.AppendLine("union all")

                    strSql1 = " Select a.A01,a.C01,a.C02,'['+rtrim(a.C02)+']'+b.C02 as C02N,"
                    ' Return amounts are negated so they reduce the totals: with C11 = 100 and C12
                    ' = 30 the row gives C16 = -100, C17 = -30 and Balance = 30 - 100 = -70, still
                    ' C16 minus C17. UNION takes column names from the first SELECT, so these
                    ' values land under C16 and C17.
                    strSql1 = strSql1 & "-a.C11,-a.C12,(a.C12-a.C11) as Balance,"
                    ' cType '2' marks a return; the writing loop uses it to add the returned
                    ' marker to the document number.
                    strSql1 = strSql1 & Ft_IIF("rtrim(b.C05)=''", "''", "b.C05+' '") & "+" & Ft_IIF("rtrim(b.C06)=''", "''", "b.C06") & " as cellphone,a.C08 as Ps,'2' as cType"
                    strSql1 = strSql1 & " from TBB016 a left join TBA006 b on a.C02=b.A01"
                    strSql1 = strSql1 & " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
                    strSql1 = strSql1 & " and " & SqlInsert(TxtDay2.Text, False) & ""

                    If txtKW.Text.Trim <> "" Then
                        strSql1 = strSql1 & Ft_Like(" And(", "b.C01", txtKW.Text)
                        strSql1 = strSql1 & Ft_Like("or", "b.C02", txtKW.Text)
                        strSql1 = strSql1 & Ft_Like("or", "b.C05", txtKW.Text)
                        strSql1 = strSql1 & Ft_Like("or", "b.C06", txtKW.Text)
                        strSql1 = strSql1 & Ft_Like("or", "b.C07", txtKW.Text)
                        strSql1 = strSql1 & Ft_Like("or", "a.A01", txtKW.Text)
                        strSql1 = strSql1 & Ft_Like("or", "a.C08", txtKW.Text) & ")"
                    End If
                    If txtC02.Text.Trim <> "" Then
                        strSql1 = strSql1 & String.Format("and a.C02 ={0}", SqlInsert(txtC02.Text.Trim & "", False))
                    End If
                    If (Trim(ComboWarehouse.SelectedValue & "")) <> "" Then
                        strSql1 = strSql1 & String.Format("and a.C13 ={0}", SqlInsert(ComboWarehouse.SelectedValue & "", False))
                    End If
                    If cKprn0.Checked = False Then
                        strSql1 = strSql1 & " and a.C11 > 0 "
                    End If

                    oStringBuilder.AppendLine(strSql1)
                End If
                ' The ordinal ORDER BY applies to the whole union: column 2 is the date C01, then
                ' column 1 is the document number A01.
                oStringBuilder.AppendLine("order by 2,1")
            Else '顧客
                ' Customer branch reads TBB009R with customer details from TBA037, aliasing C37
                ' and C38 to C16 and C17 so the Excel loop reads the same names in both branches.
                ' Its cType is empty, so no row here gets the returned marker.
                strC = " Select a.A01,a.C01,a.C04,'['+rtrim(a.C04)+']'+b.C02 as C02N,a.C37 as C16,a.C38 as C17,(a.C37-a.C38) as Balance,"
                strC = strC & Ft_IIF("rtrim(b.C07)=''", "''", "b.C07+' '") & "+" & Ft_IIF("rtrim(b.C08)=''", "''", "b.C08") & " as cellphone,a.C03 as Ps,'' as cType"
                strC = strC & " from (TBB009R a left join TBA037 b on a.C04=b.A01)"
                strC = strC & " where a.C01 between " & SqlInsert(TxtDay1.Text, False)
                strC = strC & " and " & SqlInsert(TxtDay2.Text, False) & ""

                If txtKW.Text.Trim <> "" Then
                    strC = strC & Ft_Like(" And(", "b.C02", txtKW.Text)
                    strC = strC & Ft_Like("or", "b.C03", txtKW.Text)
                    strC = strC & Ft_Like("or", "b.C07", txtKW.Text)
                    strC = strC & Ft_Like("or", "b.C08", txtKW.Text)
                    strC = strC & Ft_Like("or", "b.C09", txtKW.Text)
                    strC = strC & Ft_Like("or", "a.A01", txtKW.Text)
                    strC = strC & Ft_Like("or", "a.C03", txtKW.Text) & ")"

                End If
                If txtC04.Text.Trim <> "" Then
                    strC = strC & Ft_Like("and", "a.C04", txtC04.Text)
                End If
                If (Trim(ComboWarehouse.SelectedValue & "")) <> "" Then
                    strC = strC & String.Format("and a.C43 ={0}", SqlInsert(ComboWarehouse.SelectedValue & "", False))
                End If
                ' Same zero filter as the vendor branch, applied to C37.
                If cKprn0.Checked = False Then
                    strC = strC & " and a.C37 > 0 "
                End If
                strC = strC & " order by a.C01,a.A01"

                oStringBuilder.AppendLine(strC)
            End If

            ' The shared AdoConn1 command and adapter are reused, with the query text replaced on
            ' each call.
            AdoConn1.objCmd.CommandText = oStringBuilder.ToString
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dbTmp)
            ' With no rows, an error carrying a no-data message is raised and shown by the outer
            ' Catch; Excel is never opened in that case.
            If dbTmp.Rows.Count > 0 Then
                ' Maximum is one more than the row count; the loop raises Value once per row, so
                ' it ends at Rows.Count and never passes Maximum.
                ProgressBar1.Maximum = dbTmp.Rows.Count + 1
                ProgressBar1.Value = 0

                Try
                    ' X1 stays hidden while rows are written and is shown and released in the
                    ' Finally below even if writing fails.
                    PubOpenExcelApplication(X1)
                    PubOpenExcel(X1, Apppath & "\Excel\book2.xlsx", False, "")

                    X1.Visible = False

                    tSubtotal(5) = 0
                    tSubtotal(6) = 0
                    tSubtotal(7) = 0

                    p1 = 1
                    k1 = 1
                    ' intLab is the number of report columns (7); intLab_c is its column letter,
                    ' used as the right edge of every border line.
                    intLab = 7 '目前環境值
                    bolLab = True '是否已列印抬頭用

                    '設定預設值
                    intLab_c = GetExcelCol(intLab) '欄位標題英文
                    '刪除欄
                    X1.Columns.Delete()

                    X1.Columns.Font.Size = 10
                    '設定欄寬
                    X1.Columns(GetExcelCol(1) & ":" & GetExcelCol(1)).ColumnWidth = 17
                    X1.Columns(GetExcelCol(2) & ":" & GetExcelCol(2)).ColumnWidth = 8
                    X1.Columns(GetExcelCol(3) & ":" & GetExcelCol(3)).ColumnWidth = 12
                    X1.Columns(GetExcelCol(4) & ":" & GetExcelCol(4)).ColumnWidth = 20
                    X1.Columns(GetExcelCol(5) & ":" & GetExcelCol(7)).ColumnWidth = 9

                    ' The "@" format stores every value in columns A to Z as text, so amounts
                    ' appear as the strings FormatRound returns.
                    X1.Columns("A:Z").NumberFormatLocal = "@" '設定文字欄位

                    '有資料
                    For i = 0 To dbTmp.Rows.Count - 1

                        ' bolLab is true only on the first row, so the title block and column
                        ' headers are written once, above the first record.
                        If bolLab = True Then   '第一次才會列印
                            Dsp_cell(X1, 1, k1, intLab, k1, strMer, "", 0, "", 14, False, True, 0, False, "", False, -4108)
                            k1 = k1 + 1
                            Dsp_cell(X1, 1, k1, intLab, k1, strT1, "", 0, "", 14, False, True, 0, False, "", False, -4108)
                            k1 = k1 + 1
                            ' When PuC109 is "B", the print-date line omits the warehouse name.
                            If PuC109 = "B" Then
                                V1 = fw("列印日期:") & Cdays()
                            Else
                                V1 = fw("列印日期:") & Cdays() & fw(" 據點:") & ComboWarehouse.Text
                            End If
                            Dsp_cell(X1, 1, k1, intLab, k1, V1, "L", 0, "", 12, False, True, 0, False, "", False, -4108)
                            k1 = k1 + 1
                            ' strC is reused here, after the query is built, to gather the active
                            ' filters into one line; each filter adds its own comma-led text only
                            ' when its box is non-empty, e.g. a keyword alone gives the date range
                            ' followed by the keyword part.
                            strC = ""
                            strC = If(txtC02.Text.Trim = "", strC & "", strC & fw("，廠商: [") & txtC02.Text.Trim & "] " & LabC02.Text.Trim) & ""
                            strC = If(txtC04.Text.Trim = "", strC & "", strC & fw("，顧客: [") & txtC04.Text.Trim & "] " & LabC04.Text.Trim) & ""
                            strC = If(txtKW.Text.Trim = "", strC & "", strC & fw("，關鍵字: ") & txtKW.Text.Trim) & ""


                            V1 = fw("日期區間:") & TxtDay1.Text & "~" & TxtDay2.Text & strC
                            Dsp_cell(X1, 1, k1, intLab, k1, V1, "L", 0, "", 12, False, True, 0, False, "", False, -4108)
                            Excel_boder_line(X1, "A", k1, intLab_c, k1, -4119, -4138, 9)
                            k1 = k1 + 1

                            ' Headers follow the query branch; with returns included, the first
                            ' column covers both purchase and return numbers.
                            If rbC02.Checked Then
                                If CheckBox1.Checked Then
                                    X1.Cells(k1, 1) = fw("進/退貨單號")
                                Else
                                    X1.Cells(k1, 1) = fw("進貨單號")
                                End If
                                X1.Cells(k1, 3) = fw("廠商名稱")
                            Else
                                X1.Cells(k1, 1) = fw("銷退單號")
                                X1.Cells(k1, 3) = fw("顧客名稱")
                            End If
                            X1.Cells(k1, 2) = fw("日期")
                            X1.Cells(k1, 4) = fw("聯絡資料")
                            X1.Cells(k1, 5) = fw("應付帳款")
                            X1.Cells(k1, 6) = fw("已付帳款")
                            X1.Cells(k1, 7) = fw("未付帳款")

                            Excel_boder_line(X1, "A", k1, intLab_c, k1, -4119, -4138, 9)

                            X1.Range(GetExcelCol(1) & k1 & ":" & GetExcelCol(7) & k1).HorizontalAlignment = -4108
                            X1.Range(GetExcelCol(1) & k1 & ":" & GetExcelCol(7) & k1).Font.Bold = True
                            X1.Range(GetExcelCol(1) & k1 & ":" & GetExcelCol(7) & k1).Font.Size = 10
                            k1 = k1 + 1
                            p1 = p1 + 1
                            CL_ = 5 '欄位起始值

                            bolLab = False
                        End If


                        ' Only rows from the returns query carry cType "2", so only they get the
                        ' returned marker.
                        If dbTmp.Rows(i).Item("cType") = "2" Then
                            X1.Cells(k1, 1) = dbTmp.Rows(i).Item("A01") & fw("(退回)")
                        Else
                            X1.Cells(k1, 1) = dbTmp.Rows(i).Item("A01")
                        End If
                        X1.Cells(k1, 2) = dbTmp.Rows(i).Item("C01")
                        X1.Cells(k1, 3) = dbTmp.Rows(i).Item("C02N")
                        X1.Cells(k1, 4) = dbTmp.Rows(i).Item("cellphone")
                        X1.Cells(k1, 5) = FormatRound(CDBL_X(dbTmp.Rows(i).Item("C16") & ""), False, False)
                        X1.Cells(k1, 6) = FormatRound(CDBL_X(dbTmp.Rows(i).Item("C17") & ""), False, False)
                        X1.Cells(k1, 7) = FormatRound(CDBL_X(dbTmp.Rows(i).Item("Balance") & ""), False, False)
                        ' The note goes to column 8, outside the columns 1 to 7 spanned by the
                        ' title and border lines.
                        If ckPrnPs.Checked Then X1.Cells(k1, 8) = dbTmp.Rows(i).Item("Ps")

                        X1.Cells(k1, 5).HorizontalAlignment = -4152
                        X1.Cells(k1, 6).HorizontalAlignment = -4152
                        X1.Cells(k1, 7).HorizontalAlignment = -4152

                        ' Totals sum the unformatted values, not the strings written to the sheet;
                        ' returns subtract because their amounts are already negative.
                        tSubtotal(5) = tSubtotal(5) + CDBL_X(dbTmp.Rows(i).Item("C16") & "")
                        tSubtotal(6) = tSubtotal(6) + CDBL_X(dbTmp.Rows(i).Item("C17") & "")
                        tSubtotal(7) = tSubtotal(7) + CDBL_X(dbTmp.Rows(i).Item("Balance") & "")

                        X1.Range("A" & k1 & ":Z" & k1).Font.Size = 10
                        Excel_boder_line(X1, "A", k1, intLab_c, k1, -4142, 1, 9)
                        CL_ = CL_ + 1
                        ' k1 is the next free sheet row and advances after every written row, so
                        ' after the loop it points at the row for the totals.
                        k1 = k1 + 1
                        ProgressBar1.Value += 1
                    Next

                    ' The totals row puts its label in column 4 and the three sums under the
                    ' matching amount columns.
                    Excel_boder_line(X1, "A", k1, intLab_c, k1, 1, 2, 8)
                    X1.Cells(k1, 4) = fw("合  計 :")
                    X1.Cells(k1, 5) = FormatRound(tSubtotal(5), False, False)
                    X1.Cells(k1, 6) = FormatRound(tSubtotal(6), False, False)
                    X1.Cells(k1, 7) = FormatRound(tSubtotal(7), False, False)

                    X1.Cells(k1, 5).HorizontalAlignment = -4152
                    X1.Cells(k1, 6).HorizontalAlignment = -4152
                    X1.Cells(k1, 7).HorizontalAlignment = -4152


                    X1.Range("B" & k1 & ":J" & k1).Font.Size = 10
                    X1.Cells(1, 1).Select()

                Catch ex As Exception
                    ' The error is raised again so the outer Catch shows it; the inner Finally
                    ' still runs first and shows and releases Excel.
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    X1.Visible = True
                    ' Excel was made visible just before, so the workbook is left open for the
                    ' user once this reference is released.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
                End Try
            Else
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

        Catch ex As Exception
            ' Every failure ends here, including the no-data case.
            ShowMsg(Me, ex, Err, "", True)
        Finally
            cmdExcel.Visible = True
            Button2.Visible = True
            LinkLabel1.Visible = True
            ProgressBar1.Visible = False
            dbTmp.Dispose()
            GC.Collect()
        End Try
    End Sub


End Class
