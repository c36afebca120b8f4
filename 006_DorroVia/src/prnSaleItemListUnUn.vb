' Builds the sales-return detail report (銷退明細表) for a date range, with optional filters on
' warehouse, product category, employee, product and customer, and turns the result into a
' spreadsheet. The print button runs subPrn2. It reads the filter controls, queries the return
' headers joined to their detail lines, writes title rows, a two-row column header, one row per
' detail line and a totals row into an NPOI HSSF workbook, saves it under the TEMP folder and
' opens it. subPrn1 lays out the same query through cell calls on X1. The other handlers only fill
' or clear the filter controls and their name labels, and both print routines read those controls
' directly when they run.
Option Explicit On

Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI
Imports NPOI.HSSF.Util
Imports NPOI.POIFS
Imports NPOI.Util
Imports System.Web
Imports System.IO
Public Class prnSaleItemListUnUn
    ''' <summary>
    ''' Set to the value FormatData returns at the start of each print routine.
    ''' </summary>
    Private cPrnNum As String
    Private Const nMaxLine As Integer = 46

#Region " form "
    ''' <summary>
    ''' Disposing on close frees the form's controls as soon as the window shuts, whether it was
    ''' closed by Button2 or by the window frame.
    ''' </summary>
    Private Sub prnSaleItemListUn_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Call Me.Dispose()
    End Sub
    ''' <summary>
    ''' Close raises FormClosed, so this path also ends in the Dispose call above.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call Me.Close()
    End Sub
#End Region


#Region " DoubleClick "
    Private Sub TxtDay1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay1.DoubleClick
        ' Opens a date picker seeded with the current text; whatever SelectDate returns replaces
        ' the field, and that text later becomes the lower bound of the a.C01 range in the query.
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text)
    End Sub
    Private Sub TxtDay2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text)
    End Sub
#End Region

    '程式起始載入
    Private Sub prnSaleItemListUn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        ' When titletype is set, the caption gets a "[form name]" prefix; subPrn2 removes exactly
        ' this prefix before passing the caption to ReportSearch, so the two must stay in step.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        SetFontSize(Me)
        '設定欄位初值
        TxtDay1.Text = Cdays()
        ' Both ends of the range start at the same Cdays() value, so the default query matches a
        ' single a.C01 value until the user widens it.
        TxtDay2.Text = Cdays()
        '取得庫別
        Call ComboLists(Me.ComboWarehouse, fun_ComboWarehouseTSQL("B"), "", _
                        New String() {""}, New String() {pub_全據點}, Me.LabWarehouse)
        '設定底色
        Me.TxtDay1.BackColor = SelectColor
        ' The typed filter fields get SelectColor while the two drop-downs below get UnLockColor.
        Me.TxtDay2.BackColor = SelectColor
        Me.TxtItem.BackColor = SelectColor
        Me.TxtC.BackColor = SelectColor
        Me.ComboType.BackColor = UnLockColor
        Me.ComboEmp.BackColor = UnLockColor
        '設定明細為空白
        TL.Text = ""
        ' TL and LabC show the names for the chosen product and customer codes; they start blank
        ' because nothing is picked yet, and the print routines only add them to the condition
        ' text when they hold something.
        LabC.Text = ""

        '載入商品分類
        Call ComboLists(Me.ComboType, "select A01 as cNo,rtrim(A01)+' '+C01 as cText from TBA013 order by C02,A01")
        '載入員工
        Call ComboLists(Me.ComboEmp, funEmpSql("A", Me.ComboWarehouse))


        ' By this point the warehouse combo has been filled before the employee list, which
        ' matters because funEmpSql builds the employee query from ComboWarehouse;
        ' ComboWarehouse_SelectionChangeCommitted repeats that reload when the warehouse changes.
        Call ms_ttf(Me)
    End Sub


    '列印
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' subPrn2 catches and shows its own errors, so this Catch only sees exceptions thrown
            ' outside subPrn2's Try block.
            Call subPrn2()

        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    '列印(使用Excel)
    Private Sub subPrn1()
        ' Runs the same query as subPrn2 but writes through cell calls on X1 with 1-based rows and
        ' columns A to J: a one-time heading block, one row per detail line, then a totals row,
        ' with rows above 8 frozen. Errors in the cell writing are raised again to the outer
        ' Catch, which shows them; the buttons and progress bar are always restored in the outer
        ' Finally.
        Dim ipage As Integer
        Dim TmpLine As Integer
        Dim i_line As Integer
        Dim i As Integer
        Dim tstr As String
        Dim title As String
        Dim person As String
        Dim sqlstr As String
        Dim tline As String
        Dim TmpTb As New DataTable
        '計算合計
        Dim sum_Cnt(7) As Double
        '實際品名由Gettag取出
        Dim ItemType As String = ""
        ' Both are filled by gItemTypeAll_PrnfromGetvalue below: ItemType is placed inside the SQL
        ' IN (...) list, ItemType_Pr is the readable text printed on the condition line.
        Dim ItemType_Pr As String = ""

        Try

            ' Hiding both buttons for the whole run keeps the user from starting a second print or
            ' closing the form mid-run; the outer Finally makes them visible again on every path.
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            cPrnNum = FormatData()

            '標題開頭
            tstr = ""
            ' TIT_AD writes into tstr from the warehouse selection; tstr is appended after the
            ' fixed title text.
            Call TIT_AD(ComboWarehouse, tstr)

            '商品分類(多選)
            Call gItemTypeAll_PrnfromGetvalue(ComboType, TxtType, ItemType, ItemType_Pr)
            title = fw("《 銷 退 明 細 表 》") & tstr
            ' An empty store name is replaced by a prompt telling the user to enter the company
            ' name in settings, so the first row is never blank.
            person = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)


            ' Days joins a.C01 and a.C02 with a space into one text column; the later "order by 2"
            ' sorts on this joined text.
            sqlstr = " select a.A01 as cNo ,a.C01+' ' + a.C02 as Days,b.C01 as ItemCode,"
            sqlstr &= " c.C01 as ItemName,b.C02 as Qty,b.C03 as QtyAmt,b.C04 as Amt,b.C06 as SD,d.C02 as Emp," & Ft_IIF_Isnull("e.C01", "''") & " as 單位,a.C03 as Ps"
            ' The inner join keeps only headers that have detail lines matched on both A01 and
            ' A02; the left joins keep a detail line even when its product, employee or unit
            ' record is missing, and Ft_IIF_Isnull gives the unit column a '' fallback for that
            ' case.
            sqlstr &= " from ((((TBB009R a "
            sqlstr &= " inner join TBB011R b on a.A01=b.A01 and a.A02=b.A02)"
            sqlstr &= " left  join TBA011 c on b.C01=c.A01)"
            sqlstr &= " left  join TBA007 d on b.C05=d.A01)"
            sqlstr &= " left join TBA105 e on c.C07=e.A01)"
            ' BETWEEN includes both ends, so a range whose two ends hold the same value still
            ' returns that value's records.
            sqlstr &= String.Format(" where a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text), SqlInsert(TxtDay2.Text))

            '商品分類
            If Trim(ItemType) <> "" Then
                ' ItemType is inserted as given, so it must already be a comma-separated list of
                ' SQL literals.
                sqlstr &= String.Format(" and c.C04 in ({0})", ItemType)
            End If

            '庫別
            If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then
                ' The warehouse list was loaded with "" as the all-warehouses entry, so an empty
                ' value adds no a.C43 filter.
                sqlstr &= " and a.C43=" & SqlInsert(ComboWarehouse.SelectedValue)
            End If

            '員工
            If Trim(ComboEmp.SelectedValue) <> "" Then
                sqlstr &= String.Format(" and b.C05={0}", SqlInsert(ComboEmp.SelectedValue))
            End If

            '商品
            If Trim(TxtItem.Text.Trim) <> "" Then
                ' subPrn1 filters on the single code typed in TxtItem; subPrn2 uses the
                ' multi-select list instead.
                sqlstr &= String.Format(" and b.C01={0}", SqlInsert(TxtItem.Text.Trim))
            End If

            '顧客

            If Trim(TxtC.Text.Trim) <> "" Then
                ' Ft_Like builds the customer condition on a.C04 from the typed text, starting
                ' with the given "and".
                sqlstr &= Ft_Like("and", "a.C04", TxtC.Text)
            End If

            sqlstr &= " order by 2"

            AdoConn1.objCmd.CommandText = sqlstr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            ' Fill appends the result rows to TmpTb; the rest of the routine works only on this
            ' in-memory table.
            AdoConn1.objAdapt.Fill(TmpTb)

            If TmpTb.Rows.Count > 0 Then
                ' Maximum is one more than the row count and each data row adds one, so 50 rows
                ' take the bar from 0 to 50 out of 51.
                ProgressBar1.Maximum = TmpTb.Rows.Count + 1
                ProgressBar1.Value = 0

                Try
                    tline = ""
                    ' X1 is prepared from book2.xlsx under Apppath\Excel, cleared by ExcelCLS and
                    ' kept hidden while cells are written; the inner Finally makes it visible.
                    PubOpenExcelApplication(X1)
                    PubOpenExcel(X1, Apppath & "\Excel\" & "book2.xlsx")
                    Call ExcelCLS()
                    X1.Visible = False
                    ipage = 1
                    ' Rows here are 1-based; the heading block starts on row 1.
                    TmpLine = 1

                    '設定版面
                    Dim adjcolumnNo As Integer = 10
                    Dim AllowFirstPage As Boolean = True '只有第一頁才有標題
                    ' 64 + 10 = 74, the code of "J", so borders and full-width rows run from
                    ' column A to J.
                    Dim CLine As String = Chr(64 + adjcolumnNo) '標題要合併的欄位數
                    X1.Columns.Delete()
                    X1.Cells.Font.Size = 10.0#
                    '【共用】----------------------
                    X1.Columns("A:A").ColumnWidth = 9.5
                    X1.Columns("B:B").ColumnWidth = 10.63
                    X1.Columns("C:C").ColumnWidth = 7.25
                    X1.Columns("D:D").ColumnWidth = 30
                    X1.Columns("E:E").ColumnWidth = 3.8
                    X1.Columns("F:F").ColumnWidth = 3.8
                    X1.Columns("G:G").ColumnWidth = 6
                    X1.Columns("H:H").ColumnWidth = 6
                    X1.Columns("I:I").ColumnWidth = 6.38
                    X1.Columns("J:J").ColumnWidth = 6

                    ' Text format ("@") keeps codes, dates and formatted numbers exactly as
                    ' written, for example a code "0012" stays "0012" instead of turning into 12.
                    X1.Columns("A:D").NumberFormatLocal = "@"   'Text
                    X1.Columns("E:E").NumberFormatLocal = "@"   'Text
                    X1.Columns("G:H").NumberFormatLocal = "@"   'Text
                    X1.Columns("I:I").NumberFormatLocal = "@"   'Text


                    '-------------------------------標題開始
                    For i = 0 To TmpTb.Rows.Count - 1
                        '第一筆資料才印表頭

                        If AllowFirstPage Then
                            ' AllowFirstPage is true only for the first pass of the loop, so the
                            ' heading block is written once, above the first data row, and never
                            ' repeated.
                            Call Dsp_cell(X1, 1, TmpLine, adjcolumnNo, TmpLine, person, , , , 12)
                            TmpLine += 1
                            Call Dsp_cell(X1, 1, TmpLine, adjcolumnNo, TmpLine, title, , , , 14)

                            '設定跨行
                            X1.Cells(TmpLine, 3) = title
                            TmpLine += 1
                            Call Dsp_cell(X1, 1, TmpLine, adjcolumnNo, TmpLine, fw("列印日期:") & Cdays, "L", , , 12)

                            TmpLine += 1
                            Call Dsp_cell(X1, 1, TmpLine, adjcolumnNo, TmpLine, fw("銷退日期:") & TxtDay1.Text & "～" & TxtDay2.Text, "L", , , 12)

                            TmpLine += 1

                            '******設定回傳值
                            tline = ""

                            '第二行---------------------------------
                            '商品分類
                            If Trim(ItemType) <> "" Then
                                tline &= fw("產品分類：") & ItemType_Pr
                            End If


                            '員工名稱及備註顯示
                            If Trim(ComboEmp.SelectedValue) <> "" Then
                                Dim Emp_ps As String = ""
                                ' The employee's C28 field is read from TBA007 and, when not
                                ' empty, is added in 【ps.…】 after the employee name.
                                Emp_ps = Fun_GetData(AdoConn1, " select C28 From TBA007 Where A01=" & SqlInsert(ComboEmp.SelectedValue) & "")
                                If tline.Trim = "" Then
                                    tline = tline & fw("服務員：") & ComboEmp.Text & IIf(Emp_ps <> "", "【ps." & Emp_ps & "】", "")
                                Else
                                    tline = tline & fw("，服務員：") & ComboEmp.Text & IIf(Emp_ps <> "", "【ps." & Emp_ps & "】", "")
                                End If
                            End If

                            ' The customer name in LabC is preferred; if it is empty, the raw text
                            ' of TxtC is printed instead.
                            If Trim(LabC.Text) <> "" Then
                                '第一行---------------------------------
                                If tline.Trim = "" Then
                                    tline = tline & fw("顧客：") & LabC.Text
                                Else
                                    tline = tline & fw("，顧客：") & LabC.Text
                                End If
                            Else
                                If Trim(TxtC.Text) <> "" Then
                                    If tline.Trim = "" Then
                                        tline = tline & fw("顧客：") & TxtC.Text
                                    Else
                                        tline = tline & fw("，顧客：") & TxtC.Text
                                    End If
                                End If
                            End If


                            ' The condition line spans A to J and gets a border from A to CLine.
                            Call Dsp_cell(X1, 1, TmpLine, adjcolumnNo, TmpLine, tline, "L", , , 12)
                            Call Excel_boder_line(X1, "A", TmpLine, CLine, TmpLine, , , 9)
                            TmpLine += 1

                            ' Each header cell spans two rows (TmpLine and TmpLine + 1) in a
                            ' single column, giving room for the two-line labels that use vbCrLf.
                            Call Dsp_cell(X1, 1, TmpLine, 1, TmpLine + 1, fw("單號"), , , , 10)
                            Call Dsp_cell(X1, 2, TmpLine, 2, TmpLine + 1, fw("銷退日期"), , , , 10)
                            Call Dsp_cell(X1, 3, TmpLine, 3, TmpLine + 1, fw("商品代碼"), , , , 10)
                            Call Dsp_cell(X1, 4, TmpLine, 4, TmpLine + 1, fw("商品名稱"), "C", , , 10)
                            Call Dsp_cell(X1, 5, TmpLine, 5, TmpLine + 1, fw("數量"), "C", , , 10)
                            Call Dsp_cell(X1, 6, TmpLine, 6, TmpLine + 1, fw("單位"), "C", , , 10)
                            Call Dsp_cell(X1, 7, TmpLine, 7, TmpLine + 1, fw("售價"), "C", , , 10)
                            Call Dsp_cell(X1, 8, TmpLine, 8, TmpLine + 1, fw("實際") & vbCrLf & fw("退價"), "C", , , 10)
                            Call Dsp_cell(X1, 9, TmpLine, 9, TmpLine + 1, fw("折扣"), "C", , , 10)
                            Call Dsp_cell(X1, 10, TmpLine, 10, TmpLine + 1, fw("業績") & vbCrLf & fw("人員"), "C", , , 10)

                            TmpLine += 1
                            Call Excel_boder_line(X1, "A", TmpLine, CLine, TmpLine, , , 9)
                            ' Tracing rows: name 1, title 2, print date 3, range 4, conditions 5,
                            ' header 6–7, so the first data row is 8.
                            TmpLine += 1
                            ipage += 1
                            '設定第二頁開始不印
                            i_line = 5
                            AllowFirstPage = False
                        End If
                        '-------------------------------標題結束


                        '列印內容
                        X1.Cells(TmpLine, 1) = TmpTb.Rows(i)("cNo")
                        X1.Cells(TmpLine, 2) = TmpTb.Rows(i)("Days")
                        X1.Cells(TmpLine, 3) = TmpTb.Rows(i)("ItemCode")
                        X1.Cells(TmpLine, 4) = TmpTb.Rows(i)("ItemName")

                        '如果模式在A顯示單位，否則不顯示單位
                        Dim prnunder As String = ""
                        ' Only when PuC101 is "A" does the unit column show the unit, with a
                        ' leading space; otherwise it is left blank.
                        If PuC101 = "A" Then
                            prnunder = " " & TmpTb.Rows(i)("單位")
                        Else
                            prnunder = ""
                        End If
                        X1.Cells(TmpLine, 5) = FormatRound(TmpTb.Rows(i)("Qty"))
                        X1.Cells(TmpLine, 6) = prnunder
                        X1.Cells(TmpLine, 7) = FormatRound(TmpTb.Rows(i)("QtyAmt"))
                        X1.Cells(TmpLine, 8) = FormatRound(TmpTb.Rows(i)("amt"))
                        ' The discount column gets ZeroSpace applied to the numeric SD value
                        ' together with 100 and "%".
                        X1.Cells(TmpLine, 9) = ZeroSpace(CDBL_X(TmpTb.Rows(i)("SD")), 100, "%")
                        X1.Cells(TmpLine, 10) = TmpTb.Rows(i)("Emp")
                        If ckPrnPs.Checked Then
                            ' Column 11 (K) lies past CLine "J", so the memo text sits outside the
                            ' bordered range.
                            X1.Cells(TmpLine, 11) = TmpTb.Rows(i)("Ps")
                        End If


                        '合計加總
                        sum_Cnt(5) += CDBL_X(TmpTb.Rows(i)("Qty"))
                        sum_Cnt(7) += CDBL_X(TmpTb.Rows(i)("amt"))

                        '設定靠xx對齊
                        X1.Range("E" & TmpLine & ":J" & TmpLine).HorizontalAlignment = -4108

                        Call Excel_boder_line(X1, "A", TmpLine, CLine, TmpLine)

                        i_line += 1
                        TmpLine += 1
                        ProgressBar1.Value += 1
                    Next 'i

                    ' The loop left TmpLine on the row after the last data row; adding one more
                    ' leaves a blank row before the totals.
                    TmpLine += 1

                    Call Excel_boder_line(X1, "A", TmpLine, CLine, TmpLine, 1, 2, 8)
                    X1.Cells(TmpLine, 1) = fw("合  計 :")


                    X1.Cells(TmpLine, 5) = FormatRound(sum_Cnt(5))
                    X1.Cells(TmpLine, 8) = FormatRound(sum_Cnt(7))


                    '套用靠xx對齊
                    X1.Range("E" & TmpLine & ":J" & TmpLine).HorizontalAlignment = -4108

                    ' Selecting row 8 before FreezePanes freezes rows 1–7, i.e. the heading block
                    ' down to the lower header row, as traced above.
                    X1.Rows("8:8").Select()     '設定凍結
                    X1.ActiveWindow.FreezePanes = True


                Catch ex As Exception
                    Err.Description = Err.Description
                    ' Err.Raise throws again, so the outer Catch shows the message; the Finally
                    ' below still runs first.
                    Err.Raise(1)
                    Exit Sub
                Finally
                    X1.Visible = True
                    ' X1 is made visible and its COM reference released whether or not writing
                    ' failed.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
                End Try

            Else
                ' An empty result is reported through the same raise-and-catch path as any other
                ' error.
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
                Exit Sub
            End If

        Catch ex As Exception
            ' All errors, including the no-data case, are shown here with True as the last
            ' argument, while Button1's handler passes False.
            Call ShowMsg(Me, ex, Err, "", True)
        Finally
            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            ' The buttons and progress bar are restored and the table disposed on every path;
            ' GC.Collect then runs a collection.
            Call TmpTb.Dispose()
            GC.Collect()
        End Try
    End Sub

    Private Sub subPrn2()
        ' Builds the report with NPOI in memory using 0-based rows and columns 0 to 9 (plus 10 for
        ' memos), records the search conditions through ReportSearch, writes the workbook bytes to
        ' a new .xls under Apppath\TEMP and opens it with pub_open_prnExcel. Any failure,
        ' including an empty result, is raised to the outer Catch and shown; the outer Finally
        ' restores the form on every path.
        Dim ipage As Integer
        Dim TmpLine As Integer
        Dim i As Integer
        Dim tstr As String
        Dim title As String
        Dim person As String
        Dim sqlstr As String
        Dim tline As String = ""
        Dim TmpTb As New DataTable
        '計算合計
        Dim sum_Cnt(7) As Double
        '實際品名由Gettag取出
        Dim ItemType As String = ""
        Dim ItemType_Pr As String = ""
        ' Filled by gItemeAll_PrnfromGetvalue from TxtItem and Txtitem2: Item_Code goes into the
        ' SQL IN list for products.
        Dim Item_Code As String = ""
        Dim Item_Code_Pr As String = ""

        Try
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            '列印項次
            cPrnNum = FormatData()
            '標題開頭
            tstr = ""
            Call TIT_AD(ComboWarehouse, tstr)

            '商品分類(多選)
            Call gItemTypeAll_PrnfromGetvalue(ComboType, TxtType, ItemType, ItemType_Pr)
            '商品(多選)
            Call gItemeAll_PrnfromGetvalue(TxtItem, Txtitem2, Item_Code, Item_Code_Pr)
            '顯示列印條件
            Dim ReportCon As String = ""
            ' ReportCon collects "label:value|" pieces, one per active filter; the warehouse piece
            ' is added only while ComboWarehouse is visible.
            If ComboWarehouse.Visible Then ReportCon &= "據點:" & ComboWarehouse.Text & "|"
            ReportCon &= "銷退日期區間:" & TxtDay1.Text & "~" & TxtDay2.Text & "|"
            ' When several categories were picked, the raw IN list is shown; otherwise the combo's
            ' display text is used.
            If ItemType <> "" Then
                ReportCon &= "商品分類:" & ItemType & "|"
            Else
                ReportCon &= "商品分類:" & ComboType.Text & "|"
            End If
            If ComboEmp.Text.Trim() <> "" Then ReportCon &= "服務員:" & ComboEmp.Text & "|"
            If TxtC.Text.Trim <> "" Then ReportCon &= "顧客:" & TxtC.Text & " " & LabC.Text & "|"
            If Txtitem2.Text.Trim() <> "" Then
                ' The multi-select list takes priority over the single product code, and its
                ' apostrophes are removed for display only.
                ReportCon &= "商品:" & Txtitem2.Text.Replace("'", "") & "|"
            ElseIf TxtItem.Text.Trim <> "" Then
                ReportCon &= "商品:" & TxtItem.Text & " " & TL.Text & "|"
            End If
            If ckPrnPs.Checked Then
                ReportCon &= "列印模式:列印交易備註|"
            End If
            ' Drops the trailing separator, e.g. "據點:A|銷退日期區間:X~Y|" becomes "據點:A|銷退日期區間:X~Y".
            If ReportCon.Trim <> "" Then ReportCon = ReportCon.Substring(0, ReportCon.Length - 1)

            ' The caption is passed without the "[form name]" prefix that Load may have added.
            ReportSearch(Me.Name, Me.Text.Replace("[" & Me.Name & "]", ""), ReportCon)

            title = fw("《 銷 退 明 細 表 》") & tstr
            '列印店別名稱,可設定參數在表頭System_Basic
            person = IIf(PuStoreName.Trim = "", fw("請至[設定]輸入公司名稱"), PuStoreName.Trim)

            sqlstr = " select a.A01 as cNo ,a.C01+' ' + a.C02 as Days,b.C01 as ItemCode,"
            sqlstr &= " c.C01 as ItemName,b.C02 as Qty,b.C03 as QtyAmt,b.C04 as Amt,b.C06 as SD,d.C02 as Emp," & Ft_IIF_Isnull("e.C01", "''") & " as 單位,a.C03 as Ps"
            sqlstr &= " from ((((TBB009R a "
            sqlstr &= " inner join TBB011R b on a.A01=b.A01 and a.A02=b.A02)"
            sqlstr &= " left  join TBA011 c on b.C01=c.A01)"
            sqlstr &= " left  join TBA007 d on b.C05=d.A01)"
            sqlstr &= " left join TBA105 e on c.C07=e.A01)"
            sqlstr &= String.Format(" where a.C01 between {0} and {1}", SqlInsert(TxtDay1.Text), SqlInsert(TxtDay2.Text))

            '商品分類
            If Trim(ItemType) <> "" Then
                sqlstr &= String.Format(" and c.C04 in ({0})", ItemType)
            End If

            '庫別
            If ComboWarehouse.SelectedValue.ToString.Trim <> "" Then
                sqlstr &= " and a.C43=" & SqlInsert(ComboWarehouse.SelectedValue)
            End If

            '員工
            If Trim(ComboEmp.SelectedValue) <> "" Then
                sqlstr &= String.Format(" and b.C05={0}", SqlInsert(ComboEmp.SelectedValue))
            End If
            '商品
            If Trim(Item_Code) <> "" Then
                ' Item_Code must already be a comma-separated list of SQL literals; an empty list
                ' adds no product filter.
                sqlstr &= String.Format(" and b.C01 in ({0})", Item_Code)
            End If
            '顧客
            If Trim(TxtC.Text.Trim) <> "" Then
                sqlstr &= Ft_Like("and", "a.C04", TxtC.Text)
            End If

            sqlstr &= " order by 2"


            AdoConn1.objCmd.CommandText = sqlstr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(TmpTb)

            ' Only a non-empty result builds a workbook; otherwise the Else branch raises the
            ' no-data message.
            If TmpTb.Rows.Count > 0 Then
                ProgressBar1.Maximum = TmpTb.Rows.Count + 1
                ProgressBar1.Value = 0

                Try
                    tline = ""
                    ipage = 1
                    Dim i_line As Integer = 0
                    ' NPOI rows are 0-based, so the heading block starts on row 0 here, compared
                    ' with row 1 in subPrn1.
                    TmpLine = 0
                    Dim adjcolumnNo_List As Integer = 9
                    ' 64 + 9 = 73, the code of "I"; column indexes 0 to 9 are the ten report
                    ' columns.
                    Dim CLine As String = Chr(64 + adjcolumnNo_List) '標題要合併的欄位數
                    Dim AllowFirstPage As Boolean = True '只有第一頁才有標題
                    '宣告版面
                    Dim myWorkbook As New NPOI.HSSF.UserModel.HSSFWorkbook
                    Dim memStream As New MemoryStream
                    Dim mySheet As HSSFSheet = myWorkbook.CreateSheet()
                    Dim myDataFormat As HSSFDataFormat = myWorkbook.CreateDataFormat()
                    '欄位格式單位
                    Dim HSSFDataFormat As NPOI.SS.UserModel.IDataFormat = CType(myWorkbook.CreateDataFormat(), NPOI.SS.UserModel.IDataFormat)
                    Dim myPs, myPn, myHd, myIt As NPOI.SS.UserModel.IFont
                    Dim myCellStyle_Ps, myCellStyle_Pn, myCellStyle_Hd, myCellStyle_It, myCellStyle_Sum, _
                        myCellStyle_ItemHead, mCellStyle, myCellStyle_Memo, myCellStyle_SumU, myCellStyle_It_Left As HSSFCellStyle
                    Dim r_idx As HSSFRow

                    '版面設定--------------------------------------------------
                    For iCol As Integer = 0 To adjcolumnNo_List
                        ' Widths are in 1/256 of a character: 2048 is 8 characters, column 0 gets
                        ' 2944 (11.5), column 3 gets 8192 (32), columns 4 and 5 get 1485 (about
                        ' 5.8).
                        mySheet.SetColumnWidth(iCol, 2048)
                    Next
                    mySheet.SetColumnWidth(0, 2944)
                    mySheet.SetColumnWidth(1, 2048 + 1185)
                    mySheet.SetColumnWidth(2, 2048 + 320)
                    mySheet.SetColumnWidth(3, 2048 * 4)
                    mySheet.SetColumnWidth(4, 2048 - 563)
                    mySheet.SetColumnWidth(5, 2048 - 563)
                    mySheet.SetColumnWidth(8, 2048 + 97)


                    '宣告字型
                    myPs = myWorkbook.CreateFont()      '標題
                    ' Four fonts: 14 pt bold for the title, 12 pt bold for the name and heading
                    ' lines, 10 pt bold for column headers and 10 pt regular for data and totals.
                    Call fun_excel_font(CType(myPs, HSSFFont), 14, True, 0)
                    myPn = myWorkbook.CreateFont()      '粗體
                    Call fun_excel_font(CType(myPn, HSSFFont), 12, True, 0)
                    myHd = myWorkbook.CreateFont()      '粗體
                    Call fun_excel_font(CType(myHd, HSSFFont), 10, True, 0)
                    myIt = myWorkbook.CreateFont()      '內容:細體
                    Call fun_excel_font(CType(myIt, HSSFFont), 10, False, 0)


                    '標題Style1 標題用
                    myCellStyle_Ps = myWorkbook.CreateCellStyle()
                    myCellStyle_Ps.VerticalAlignment = VerticalAlignment.CENTER
                    ' In NPOI's horizontal alignment codes, 1 is left and 2 is centre; the code
                    ' comments on the totals style say the same.
                    myCellStyle_Ps.Alignment = 2
                    myCellStyle_Ps.SetFont(CType(myPs, HSSFFont))
                    '標題Style1 粗體置中
                    myCellStyle_Pn = myWorkbook.CreateCellStyle()
                    myCellStyle_Pn.VerticalAlignment = VerticalAlignment.CENTER
                    myCellStyle_Pn.Alignment = 2
                    myCellStyle_Pn.SetFont(CType(myPn, HSSFFont))
                    '標題Style2 靠左
                    myCellStyle_Hd = myWorkbook.CreateCellStyle()
                    myCellStyle_Hd.VerticalAlignment = VerticalAlignment.CENTER
                    myCellStyle_Hd.Alignment = 1
                    myCellStyle_Hd.SetFont(CType(myPn, HSSFFont))
                    '標題Style3 粗線
                    myCellStyle_ItemHead = myWorkbook.CreateCellStyle()
                    ' Border code 2 is a medium line; header cells get it on top and bottom, so
                    ' the two header rows form one thick-edged band.
                    myCellStyle_ItemHead.BorderTop = 2
                    myCellStyle_ItemHead.BorderBottom = 2
                    myCellStyle_ItemHead.VerticalAlignment = VerticalAlignment.CENTER
                    myCellStyle_ItemHead.Alignment = 1
                    myCellStyle_ItemHead.WrapText = True        '自動換行
                    myCellStyle_ItemHead.SetFont(CType(myHd, HSSFFont))
                    '標題Style4 粗線置中
                    mCellStyle = myWorkbook.CreateCellStyle()
                    mCellStyle.BorderTop = 2
                    mCellStyle.BorderBottom = 2
                    mCellStyle.VerticalAlignment = VerticalAlignment.CENTER
                    mCellStyle.Alignment = 2
                    mCellStyle.WrapText = True        '自動換行
                    mCellStyle.SetFont(CType(myHd, HSSFFont))
                    '內容Style1 靠左
                    myCellStyle_It_Left = myWorkbook.CreateCellStyle()
                    ' Border code 3 is a dashed line under each data cell.
                    myCellStyle_It_Left.BorderBottom = 3
                    myCellStyle_It_Left.VerticalAlignment = VerticalAlignment.CENTER
                    myCellStyle_It_Left.Alignment = 1
                    myCellStyle_It_Left.SetFont(CType(myIt, HSSFFont))
                    '內容Style2
                    myCellStyle_It = myWorkbook.CreateCellStyle()
                    myCellStyle_It.BorderBottom = 3
                    myCellStyle_It.VerticalAlignment = VerticalAlignment.CENTER
                    myCellStyle_It.Alignment = 2 '置中
                    myCellStyle_It.SetFont(CType(myIt, HSSFFont))

                    '合計
                    myCellStyle_Sum = myWorkbook.CreateCellStyle()
                    ' Border code 1 is a thin line along the top of the totals row.
                    myCellStyle_Sum.BorderTop = 1
                    myCellStyle_Sum.VerticalAlignment = VerticalAlignment.CENTER
                    myCellStyle_Sum.Alignment = 1
                    myCellStyle_Sum.SetFont(CType(myIt, HSSFFont))

                    '合計單位
                    myCellStyle_SumU = myWorkbook.CreateCellStyle()
                    myCellStyle_SumU.BorderTop = 1
                    myCellStyle_SumU.VerticalAlignment = VerticalAlignment.CENTER
                    myCellStyle_SumU.Alignment = 2        '1靠左 2置中
                    myCellStyle_SumU.SetFont(CType(myIt, HSSFFont))

                    '備註欄樣式
                    myCellStyle_Memo = myWorkbook.CreateCellStyle()
                    myCellStyle_Memo.VerticalAlignment = VerticalAlignment.CENTER
                    myCellStyle_Memo.Alignment = 1
                    myCellStyle_Memo.SetFont(CType(myIt, HSSFFont))

                    '設定內容--------------------------------------------------
                    r_idx = mySheet.CreateRow(TmpLine)

                    For i = 0 To TmpTb.Rows.Count - 1
                        If AllowFirstPage Then
                            '設定F1
                            Dim F1_R1_C1 As NPOI.HSSF.UserModel.HSSFCell = r_idx.CreateCell(0)
                            F1_R1_C1.CellStyle = myCellStyle_Pn
                            F1_R1_C1.SetCellValue(person)
                            ' setCellDataType is given the span from column 0 to column 9 of this
                            ' one row, the full report width for the heading lines.
                            setCellDataType(mySheet, TmpLine, 0, TmpLine, adjcolumnNo_List)
                            TmpLine += 1
                            r_idx = mySheet.CreateRow(TmpLine)
                            '設定F2
                            Dim F2_R1_C1 As NPOI.HSSF.UserModel.HSSFCell = r_idx.CreateCell(0)
                            F2_R1_C1.CellStyle = myCellStyle_Ps
                            F2_R1_C1.SetCellValue(title)
                            setCellDataType(mySheet, TmpLine, 0, TmpLine, adjcolumnNo_List)
                            TmpLine += 1
                            r_idx = mySheet.CreateRow(TmpLine)
                            '設定F3
                            Dim F3_R1_C1 As NPOI.HSSF.UserModel.HSSFCell = r_idx.CreateCell(0)
                            F3_R1_C1.CellStyle = myCellStyle_Hd
                            F3_R1_C1.SetCellValue(fw("列印日期:") & Cdays)
                            setCellDataType(mySheet, TmpLine, 0, TmpLine, adjcolumnNo_List)
                            TmpLine += 1
                            r_idx = mySheet.CreateRow(TmpLine)
                            '設定F4
                            Dim F4_R1_C1 As NPOI.HSSF.UserModel.HSSFCell = r_idx.CreateCell(0)
                            F4_R1_C1.CellStyle = myCellStyle_Hd
                            F4_R1_C1.SetCellValue(fw("銷退日期:") & TxtDay1.Text & "～" & TxtDay2.Text)
                            setCellDataType(mySheet, TmpLine, 0, TmpLine, adjcolumnNo_List)
                            TmpLine += 1
                            r_idx = mySheet.CreateRow(TmpLine)

                            '設定回傳值
                            If Trim(ItemType) <> "" Then
                                ' tline starts empty and is built only once, because this block
                                ' runs only on the first loop pass; the parts follow the same
                                ' joining rule as in subPrn1.
                                tline &= fw("產品分類：") & ItemType_Pr
                            End If
                            If Trim(ComboEmp.SelectedValue) <> "" Then
                                Dim Emp_ps As String = ""
                                Emp_ps = Fun_GetData(AdoConn1, " select C28 From TBA007 Where A01=" & SqlInsert(ComboEmp.SelectedValue) & "")
                                If tline.Trim = "" Then
                                    tline = tline & fw("服務員：") & ComboEmp.Text & IIf(Emp_ps <> "", "【ps." & Emp_ps & "】", "")
                                Else
                                    tline = tline & fw("，服務員：") & ComboEmp.Text & IIf(Emp_ps <> "", "【ps." & Emp_ps & "】", "")
                                End If
                            End If
                            If Trim(LabC.Text) <> "" Then
                                '第一行---------------------------------
                                If tline.Trim = "" Then
                                    tline = tline & fw("顧客：") & LabC.Text
                                Else
                                    tline = tline & fw("，顧客：") & LabC.Text
                                End If
                            Else
                                If Trim(TxtC.Text) <> "" Then
                                    If tline.Trim = "" Then
                                        tline = tline & fw("顧客：") & TxtC.Text
                                    Else
                                        tline = tline & fw("，顧客：") & TxtC.Text
                                    End If
                                End If
                            End If

                            '設定F5
                            Dim F5_R1_C1 As NPOI.HSSF.UserModel.HSSFCell = r_idx.CreateCell(0)
                            F5_R1_C1.CellStyle = myCellStyle_Hd
                            F5_R1_C1.SetCellValue(tline)
                            setCellDataType(mySheet, TmpLine, 0, TmpLine, adjcolumnNo_List)
                            TmpLine += 1
                            r_idx = mySheet.CreateRow(TmpLine)
                            ' Row height is in twips (1/20 pt), so 600 gives a 30 pt header row,
                            ' tall enough for the two-line labels.
                            r_idx.Height = 600
                            '設定F6

                            Dim Fi_R1_C1 As NPOI.HSSF.UserModel.HSSFCell = r_idx.CreateCell(0)
                            Fi_R1_C1.CellStyle = myCellStyle_ItemHead
                            Fi_R1_C1.SetCellValue(fw("單號"))
                            ' Each header span covers rows TmpLine and TmpLine + 1 in a single
                            ' column.
                            setCellDataType(mySheet, TmpLine, 0, TmpLine + 1, 0)
                            '****
                            Dim Fi_R1_C2 As NPOI.HSSF.UserModel.HSSFCell = r_idx.CreateCell(1)
                            Fi_R1_C2.CellStyle = myCellStyle_ItemHead
                            Fi_R1_C2.SetCellValue(fw("銷退日期"))
                            setCellDataType(mySheet, TmpLine, 1, TmpLine + 1, 1)
                            '****
                            Dim Fi_R1_C4 As NPOI.HSSF.UserModel.HSSFCell = r_idx.CreateCell(2)
                            Fi_R1_C4.CellStyle = myCellStyle_ItemHead
                            Fi_R1_C4.SetCellValue(fw("商品代碼"))
                            setCellDataType(mySheet, TmpLine, 2, TmpLine + 1, 2)

                            Dim Fi_R1_C5 As NPOI.HSSF.UserModel.HSSFCell = r_idx.CreateCell(3)
                            Fi_R1_C5.CellStyle = mCellStyle
                            Fi_R1_C5.SetCellValue(fw("商品名稱"))
                            setCellDataType(mySheet, TmpLine, 3, TmpLine + 1, 3)

                            Dim Fi_R1_C6 As NPOI.HSSF.UserModel.HSSFCell = r_idx.CreateCell(4)
                            Fi_R1_C6.CellStyle = mCellStyle
                            Fi_R1_C6.SetCellValue(fw("數量"))
                            setCellDataType(mySheet, TmpLine, 4, TmpLine + 1, 4)

                            Dim Fi_R1_C7 As NPOI.HSSF.UserModel.HSSFCell = r_idx.CreateCell(5)
                            Fi_R1_C7.CellStyle = mCellStyle
                            Fi_R1_C7.SetCellValue(fw("單位"))
                            setCellDataType(mySheet, TmpLine, 5, TmpLine + 1, 5)

                            Dim Fi_R1_C8 As NPOI.HSSF.UserModel.HSSFCell = r_idx.CreateCell(6)
                            Fi_R1_C8.CellStyle = mCellStyle
                            Fi_R1_C8.SetCellValue(fw("售價"))
                            setCellDataType(mySheet, TmpLine, 6, TmpLine + 1, 6)

                            Dim Fi_R1_C9 As NPOI.HSSF.UserModel.HSSFCell = r_idx.CreateCell(7)
                            Fi_R1_C9.CellStyle = mCellStyle
                            Fi_R1_C9.SetCellValue(fw("實際") & vbCrLf & fw("退價"))
                            setCellDataType(mySheet, TmpLine, 7, TmpLine + 1, 7)

                            Dim Fi_R1_C10 As NPOI.HSSF.UserModel.HSSFCell = r_idx.CreateCell(8)
                            Fi_R1_C10.CellStyle = mCellStyle
                            Fi_R1_C10.SetCellValue(fw("折扣"))
                            setCellDataType(mySheet, TmpLine, 8, TmpLine + 1, 8)

                            Dim Fi_R1_C11 As NPOI.HSSF.UserModel.HSSFCell = r_idx.CreateCell(9)
                            Fi_R1_C11.CellStyle = mCellStyle
                            Fi_R1_C11.SetCellValue(fw("業績") & vbCrLf & fw("人員"))
                            setCellDataType(mySheet, TmpLine, 9, TmpLine + 1, 9)


                            TmpLine += 1
                            r_idx = mySheet.CreateRow(TmpLine)
                            '標題Style3 粗線
                            r_idx.CreateCell(0).CellStyle = myCellStyle_ItemHead
                            r_idx.CreateCell(1).CellStyle = myCellStyle_ItemHead
                            r_idx.CreateCell(2).CellStyle = myCellStyle_ItemHead
                            r_idx.CreateCell(3).CellStyle = mCellStyle
                            r_idx.CreateCell(4).CellStyle = mCellStyle
                            r_idx.CreateCell(5).CellStyle = mCellStyle
                            r_idx.CreateCell(6).CellStyle = mCellStyle
                            r_idx.CreateCell(7).CellStyle = mCellStyle
                            r_idx.CreateCell(8).CellStyle = mCellStyle
                            r_idx.CreateCell(9).CellStyle = mCellStyle

                            TmpLine += 1
                            ' Tracing rows: name 0, title 1, print date 2, range 3, conditions 4,
                            ' header 5–6, so data starts on row 7.
                            r_idx = mySheet.CreateRow(TmpLine)
                            ipage += 1
                            '設定第二頁開始不印
                            i_line = 5
                            AllowFirstPage = False

                        End If

                        '列印內容--------------------------------------------------
                        Dim p_CellType As HSSFCell
                        p_CellType = r_idx.CreateCell(0)
                        p_CellType.CellStyle = myCellStyle_It_Left
                        ' Code, date, item code and name are left-aligned; the numeric and staff
                        ' columns use the centred style.
                        p_CellType.SetCellValue(TmpTb.Rows(i)("cNo"))
                        p_CellType = r_idx.CreateCell(1)
                        p_CellType.CellStyle = myCellStyle_It_Left
                        p_CellType.SetCellValue(TmpTb.Rows(i)("Days"))
                        p_CellType = r_idx.CreateCell(2)
                        p_CellType.CellStyle = myCellStyle_It_Left
                        p_CellType.SetCellValue(TmpTb.Rows(i)("ItemCode"))
                        p_CellType = r_idx.CreateCell(3)
                        p_CellType.CellStyle = myCellStyle_It_Left
                        p_CellType.SetCellValue(TmpTb.Rows(i)("ItemName"))
                        '數量單位
                        Dim prnunder As String = ""
                        ' Same unit rule as subPrn1: the unit is shown only when PuC101 is "A".
                        If PuC101 = "A" Then
                            prnunder = " " & TmpTb.Rows(i)("單位")
                        Else
                            prnunder = ""
                        End If

                        p_CellType = r_idx.CreateCell(4)
                        p_CellType.CellStyle = myCellStyle_It
                        p_CellType.SetCellValue(FormatRound(TmpTb.Rows(i)("Qty")))

                        p_CellType = r_idx.CreateCell(5)
                        p_CellType.CellStyle = myCellStyle_It
                        p_CellType.SetCellValue(prnunder)

                        p_CellType = r_idx.CreateCell(6)
                        p_CellType.CellStyle = myCellStyle_It
                        p_CellType.SetCellValue(FormatRound(TmpTb.Rows(i)("QtyAmt")))

                        p_CellType = r_idx.CreateCell(7)
                        p_CellType.CellStyle = myCellStyle_It
                        p_CellType.SetCellValue(FormatRound(TmpTb.Rows(i)("amt")))

                        p_CellType = r_idx.CreateCell(8)
                        p_CellType.CellStyle = myCellStyle_It
                        p_CellType.SetCellValue(ZeroSpace(CDBL_X(TmpTb.Rows(i)("SD")), 100, "%"))

                        p_CellType = r_idx.CreateCell(9)
                        p_CellType.CellStyle = myCellStyle_It
                        ' Concatenating with "" turns a null employee from the left join into an
                        ' empty string before it is written.
                        p_CellType.SetCellValue(TmpTb.Rows(i)("Emp") & "") '業績人員

                        If ckPrnPs.Checked Then
                            ' The memo goes to column 10, which the width loop (0 to 9) did not
                            ' set, so it keeps the sheet's default width.
                            p_CellType = r_idx.CreateCell(10)
                            p_CellType.CellStyle = myCellStyle_Memo
                            p_CellType.SetCellValue(TmpTb.Rows(i)("Ps") & "") '備註欄內容
                        End If

                        '合計加總
                        sum_Cnt(5) += TmpTb.Rows(i)("Qty")
                        sum_Cnt(7) += TmpTb.Rows(i)("amt")

                        i_line += 1
                        TmpLine += 1
                        ' A row is created for the next line after every data row, so after the
                        ' loop r_idx is an empty row.
                        r_idx = mySheet.CreateRow(TmpLine)
                        ProgressBar1.Value += 1
                    Next 'i

                    ' With 3 data rows on 7–9, the loop ends at TmpLine 10 (left blank) and the
                    ' totals go on row 11.
                    TmpLine += 1
                    r_idx = mySheet.CreateRow(TmpLine)

                    Dim p1_CellType As HSSFCell
                    p1_CellType = r_idx.CreateCell(0)
                    p1_CellType.CellStyle = myCellStyle_Sum
                    p1_CellType.SetCellValue(fw("合  計 :"))
                    '最後總數加總
                    p1_CellType = r_idx.CreateCell(1)
                    p1_CellType.CellStyle = myCellStyle_Sum
                    p1_CellType.SetCellValue("")

                    p1_CellType = r_idx.CreateCell(2)
                    p1_CellType.CellStyle = myCellStyle_Sum
                    p1_CellType.SetCellValue("")

                    p1_CellType = r_idx.CreateCell(3)
                    p1_CellType.CellStyle = myCellStyle_Sum
                    p1_CellType.SetCellValue("")

                    p1_CellType = r_idx.CreateCell(4)
                    p1_CellType.CellStyle = myCellStyle_SumU
                    ' The quantity total sits under the quantity column (4) and the amount total
                    ' under the actual-return-price column (7); the other cells are blank but
                    ' styled so the top border runs the full width.
                    p1_CellType.SetCellValue(FormatRound(sum_Cnt(5)))

                    p1_CellType = r_idx.CreateCell(5)
                    p1_CellType.CellStyle = myCellStyle_SumU
                    p1_CellType.SetCellValue("")

                    p1_CellType = r_idx.CreateCell(6)
                    p1_CellType.CellStyle = myCellStyle_SumU
                    p1_CellType.SetCellValue("")

                    p1_CellType = r_idx.CreateCell(7)
                    p1_CellType.CellStyle = myCellStyle_SumU
                    p1_CellType.SetCellValue(FormatRound(sum_Cnt(7)))

                    p1_CellType = r_idx.CreateCell(8)
                    p1_CellType.CellStyle = myCellStyle_SumU
                    p1_CellType.SetCellValue("")

                    p1_CellType = r_idx.CreateCell(9)
                    p1_CellType.CellStyle = myCellStyle_SumU
                    p1_CellType.SetCellValue("")

                    ' Freezes the first 7 rows (0–6), i.e. the heading block down to the lower
                    ' header row.
                    mySheet.CreateFreezePane(0, 7) '設定凍結

                    '設定列印方向
                    mySheet.PrintSetup.PaperSize = 9 '定義紙張格式 9:A4 8=A3
                    mySheet.PrintSetup.Landscape = True    '定義方向 True = 橫向 False = 縱向
                    '設定邊界
                    mySheet.VerticallyCenter = False  '垂直置中
                    mySheet.HorizontallyCenter = True  '水平置中
                    '设置页面按A4纸大小一页打印此工作簿
                    mySheet.PrintSetup.FitWidth = 1    ' 页宽
                    mySheet.PrintSetup.FitHeight = 1   ' 页高
                    mySheet.FitToPage = False       '按纸张大小一页
                    '设置放大比例 1－400
                    mySheet.PrintSetup.Scale = 100
                    '設定格線方向
                    mySheet.DisplayGridlines = True  '定義格線
                    mySheet.IsPrintGridlines = False  '定義格線列印
                    '設定留白
                    mySheet.SetMargin(MarginType.TopMargin, 0.3)
                    mySheet.SetMargin(MarginType.LeftMargin, 0.3)
                    mySheet.SetMargin(MarginType.RightMargin, 0.3)
                    mySheet.SetMargin(MarginType.BottomMargin, 0.3)

                    '寫入資料
                    myWorkbook.Write(memStream)
                    memStream.Flush()
                    memStream.Position = 0  '設置指針到流的起始

                    Dim strFilefold As String = ""

                    Dim byteBuf As Byte() = memStream.ToArray()
                    ' The name is the current time down to milliseconds (17 digits), so each run
                    ' gets its own file in Apppath\TEMP.
                    strFilefold = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
                    ' FileMode.Create makes the file, or overwrites one with the same name.
                    Dim fs As New FileStream(strFilefold, IO.FileMode.Create)
                    fs.Write(byteBuf, 0, byteBuf.Length)
                    fs.Flush()
                    fs.Close()

                    '直接開啟
                    Dim errmsg = ""
                    ' A False result from pub_open_prnExcel is turned into an error carrying its
                    ' message.
                    If Not pub_open_prnExcel(X1, strFilefold, errmsg) Then Err.Description = errmsg : Err.Raise(1)

                Catch ex As Exception
                    Err.Description = Err.Description
                    ' Raises again so the outer Catch shows the message.
                    Err.Raise(1)
                    Exit Sub
                End Try

            Else
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
                Exit Sub
            End If

        Catch ex As Exception
            ' The no-data case and any raised error end here.
            Call ShowMsg(Me, ex, Err, "", True)
        Finally
            ' Always runs: restores the buttons and progress bar, then frees the table.
            Button1.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            Call TmpTb.Dispose()
            GC.Collect()
        End Try
    End Sub

    Private Sub TxtC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC.DoubleClick
        Dim sArrayData() As String = Nothing
        Dim aArrayData() As Double = Nothing
        Dim eArrayData() As String = Nothing
        Dim dArrayData() As String = Nothing
        Dim tmpTable As New DataTable
        Dim ReturnCheck As Boolean = False
        Dim tmp_Err As String = ""
        Dim ExcuteFlag As String = ""
        Dim from1 As Form = Nothing
        ' cusqryhead returns its results through the ByRef arguments; ReturnCheck tells whether a
        ' customer was chosen.
        cusqryhead(sArrayData, aArrayData, eArrayData, dArrayData, ReturnCheck, tmp_Err, ExcuteFlag, from1)
        If ReturnCheck Then
            ' Index 1 holds the customer code, which goes into the query; index 2 holds the name
            ' shown beside it and printed in the conditions.
            TxtC.Text = eArrayData(1)
            LabC.Text = eArrayData(2)
        Else
            ' Cancelling the lookup clears both fields, so the customer filter is dropped rather
            ' than kept from before.
            TxtC.Text = ""
            LabC.Text = ""
        End If
    End Sub

    Private Sub TxtItem_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtItem.DoubleClick
        Dim sArrayData() As String = Nothing
        Dim eArrayData() As String = Nothing

        Dim tmp_Check As Boolean = False
        Dim tmpTable As New DataTable
        ' itemqryhead fills sArrayData and sets tmp_Check when a product is chosen.
        itemqryhead(sArrayData, eArrayData, tmp_Check, tmpTable, Me)
        If tmp_Check Then
            ' Index 1 is the product code and index 2 its name; both are cleared when nothing is
            ' picked.
            TxtItem.Text = sArrayData(1)
            TL.Text = sArrayData(2)
        Else
            TxtItem.Text = ""
            TL.Text = ""
        End If
    End Sub

    Private Sub ComboWarehouse_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboWarehouse.SelectionChangeCommitted
        ' The employee list is built from the chosen warehouse, so it is reloaded whenever the
        ' user commits a new warehouse.
        Call ComboLists(Me.ComboEmp, funEmpSql("A", Me.ComboWarehouse))
    End Sub

    Private Sub TxtC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC.KeyPress
        ' Chr(13) is Enter; the typed text is looked up only when Enter is pressed.
        If e.KeyChar = Chr(13) Then
            Dim tmp_Cusid As String = ""
            Dim tmp_Cusname As String = ""
            ' The fields are replaced only when the lookup succeeds and returns a non-empty code;
            ' otherwise the typed text stays as entered.
            If sub_Get_Cusid(TxtC.Text, tmp_Cusid, tmp_Cusname) AndAlso tmp_Cusid <> "" Then
                TxtC.Text = tmp_Cusid
                LabC.Text = tmp_Cusname
            End If
        End If
    End Sub

    Private Sub TxtItem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtItem.TextChanged
        ' Clearing the code also clears the name label, so an old product name cannot appear in
        ' the printed conditions.
        If TxtItem.Text.Trim = "" Then TL.Text = ""
    End Sub

    Private Sub LinkLabType_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabType.LinkClicked
        ' Opens the multi-select category picker, which writes the chosen categories into TxtType
        ' for later reading by gItemTypeAll_PrnfromGetvalue.
        Call gItemTypeAll_Prnfrom(Me, ComboType, TxtType, "", "I")
    End Sub
    Private Sub ComboType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboType.SelectedIndexChanged
        ' Choosing a single category in the combo clears the multi-select categories in TxtType,
        ' and Txtitem2 is cleared by the same call.
        Call gItemTypeAll_PrnfromClear(ComboType, TxtType)
        Call gItemTypeAll_PrnfromClear(ComboType, Txtitem2)
    End Sub
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        Dim sArrayData As String() = Nothing
        Dim keyString As String = ""
        Dim uploadCK As Boolean = False
        Dim all_Itemstr As String = ""

        Try
            ' The earlier selection and the single product code are cleared first, so only one of
            ' the two product filters is active.
            Txtitem2.Text = ""
            Txtitem2.Tag = ""
            Txtitem2.BackColor = UnLockColor
            TxtItem.Text = ""

            Call frmItemSelectAll.gHelp(sArrayData, "0", "2", "", keyString, PuWarehouse, , , Me)

            ' An empty array or a blank first element leaves the list empty and uploadCK false.
            If sArrayData.Length > 0 Then
                If Trim(sArrayData(0)) <> "" Then
                    For i As Integer = 0 To sArrayData.Length - 1
                        ' Each chosen code goes through SqlInsert followed by a comma, e.g. two
                        ' codes give "v1,v2," and the line below trims it to "v1,v2".
                        all_Itemstr &= String.Format("{0},", SqlInsert(sArrayData(i)))
                        uploadCK = True
                    Next
                End If
            End If
            If all_Itemstr.Length > 0 Then all_Itemstr = all_Itemstr.Substring(0, all_Itemstr.Length - 1)
            ' Tag and Text hold the same list; gItemeAll_PrnfromGetvalue reads it when printing.
            Txtitem2.Tag = all_Itemstr '保留在TAG，之後抓參數代入
            Txtitem2.Text = all_Itemstr
            If uploadCK Then
                ' When any item was chosen, Txtitem2 is shown on top of TxtItem at the same
                ' position and width.
                Txtitem2.Visible = True
                Txtitem2.Left = TxtItem.Left
                Txtitem2.Top = TxtItem.Top
                Txtitem2.Width = TxtItem.Width

            End If
        Catch ex As Exception
            ' If sArrayData comes back as Nothing, reading Length throws, and this Catch hides
            ' Txtitem2 and clears its list.
            Txtitem2.Visible = False
            Txtitem2.Tag = ""
            Txtitem2.Text = ""
        End Try

    End Sub

End Class
