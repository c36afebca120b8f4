Partial Module Fun_App
    ''' <summary>How many different values column col holds in dt (rCount); 1 or less means every line has the same one.</summary>
    Public Sub datatable_group(ByVal dt As DataTable, ByRef rCount As Integer, ByVal col As String)
        rCount = dt.AsEnumerable().Where(Function(r) r.RowState <> DataRowState.Deleted).Select(Function(r) Trim(r(col) & "")).Distinct().Count()
    End Sub
    ''' <summary>fun_get稅額計算 with the amounts rounded to digits decimals (PuC748) instead of whole dollars.</summary>
    Public Sub fun_get稅額計算_9Q(ByRef datax As String, ByRef datax1 As String, ByRef datax2 As String, ByVal TRamt As Object,
                              ByVal fiAmt As Object, ByVal fi As Object, ByRef flagRoundADD As Boolean, ByVal digits As Object)
        Dim rate As Double = CDBL_X(PuC20), total As Double = CDBL_X(TRamt), taxable As Double = total - If(CINT_X(fi) > 0, CDBL_X(fiAmt), 0)
        Dim exact As Double = taxable * rate / (1 + rate)
        Dim tax As Double = Fun_App10.FRd_9Q(exact, CINT_X(digits))
        flagRoundADD = tax <> exact
        datax = Fun_App10.FRd_9Q(total - tax, CINT_X(digits)).ToString : datax1 = tax.ToString : datax2 = total.ToString
    End Sub
    ''' <summary>checkExl of the quotation import forms. Reads the first sheet of filename from row startRow on; cols(0..25) are the
    ''' column letters the form's Combo1..Combo26 chose ("" = not imported) for 訂購日期 .. 折扣, 訂單備註, 商品代碼/數量/單價,
    ''' 服務代碼/單價/數量, 物流方式 .. 預計出貨日. Rows of one 訂購日期 + 訂購人 + 行動電話 make one order of dtO, their items go to dtP
    ''' and their services to dtS. An unknown item or service writes its error in the column after the sheet's data and counts
    ''' in nErr, the other rows in nRight. rY is the first blank row; False when the start row is blank.</summary>
    Public Function pub_報價單Excel檢查(ByVal filename As String, ByVal startRow As Integer, ByVal cols() As String, ByVal dtO As DataTable, ByVal dtP As DataTable,
                                  ByVal dtS As DataTable, ByRef rY As Integer, ByRef nErr As Integer, ByRef nRight As Integer) As Boolean
        Dim oCols() As String = {"訂購日期", "訂購人", "訂購人行動電話", "訂購人電話", "收件人", "收件人行動電話", "收件人電話", "郵遞區號", "收件地址", "服務員", "訂金", "運費", "折扣", "訂單備註",
            "", "", "", "", "", "", "物流方式", "統一編號", "發票抬頭", "顧客付款方式", "收件人EMail", "預計出貨日"}
        PubOpenExcelApplication(X1)
        PubOpenExcel(X1, filename, False, "")
        Dim ws As Object = X1.Worksheets(1)
        Dim errCol As String = GetExcelCol(ws.UsedRange.Columns.Count + 1)
        Dim y As Integer = Math.Max(startRow, 1), v(25) As String
        Do
            For i As Integer = 0 To 25
                v(i) = If(cols(i) & "" = "", "", Trim(CStr(ws.Range(cols(i) & y).Value & "")))
            Next
            If v(0) = "" AndAlso v(1) = "" Then Exit Do
            Dim key As String = v(0) & "|" & v(1) & "|" & v(2), o As DataRow = Nothing
            For Each r As DataRow In dtO.Rows
                If r("訂購日期") & "|" & r("訂購人") & "|" & r("訂購人行動電話") = key Then o = r : Exit For
            Next
            If o Is Nothing Then
                o = dtO.NewRow : o("DL") = "DL" : o("編號") = (dtO.Rows.Count + 1).ToString
                For i As Integer = 0 To 25
                    If oCols(i) <> "" Then o(oCols(i)) = If(dtO.Columns(oCols(i)).DataType Is GetType(Double), CObj(CDBL_X(v(i))), v(i))
                Next
                dtO.Rows.Add(o)
            End If
            Dim msg As String = ""
            If v(14) <> "" Then
                Dim nm As String = SqlP_Get(AdoConn1, "select C01 from TBA011 where A01=?", v(14))
                If nm = "" Then msg &= fw("商品代碼不存在: ") & v(14) & " "
                dtP.Rows.Add("DL", o("編號"), (dtP.Select("編號='" & o("編號") & "'").Length + 1).ToString, v(14), nm, CDBL_X(v(15)), CDBL_X(v(16)))
            End If
            If v(17) <> "" Then
                Dim nm As String = SqlP_Get(AdoConn1, "select C01 from TBA015 where A01=?", v(17))
                If nm = "" Then msg &= fw("服務代碼不存在: ") & v(17)
                dtS.Rows.Add("DL", o("編號"), (dtS.Select("編號='" & o("編號") & "'").Length + 1).ToString, v(17), nm, CDBL_X(v(18)), CDBL_X(v(19)))
            End If
            ws.Range(errCol & y).Value = msg
            If msg = "" Then nRight += 1 Else nErr += 1
            y += 1
        Loop
        rY = y
        Return y > Math.Max(startRow, 1)
    End Function
    ''' <summary>Locks/UnLocks of the record screens: every TxtXnn box and ComboXnn list inside parent read-only (a list disabled)
    ''' in LockColor when bolLock, else editable in UnLockColor.</summary>
    Public Sub pub_LockInputs(ByVal parent As Control, ByVal bolLock As Boolean)
        For Each c As Control In parent.Controls
            If System.Text.RegularExpressions.Regex.IsMatch(c.Name, "^(Txt|Combo)[AC]\d+$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                If TypeOf c Is TextBox Then CType(c, TextBox).ReadOnly = bolLock Else c.Enabled = Not bolLock
                c.BackColor = If(bolLock, LockColor, UnLockColor)
            ElseIf c.HasChildren Then
                pub_LockInputs(c, bolLock)
            End If
        Next
    End Sub

    ''' <summary>SetButtons2 of the record screens: in browse mode (bVal) the tool bar's moves are enabled and its commands shown;
    ''' in input mode only 存檔 (cmdUpdate), 取消 (cmdCancel) and the line commands (cmdPAdd, cmdsercut, cmdprocut).
    ''' 查詢/複製 (Cquest, Ccopy) show only WithQuest, 選取 (CSelect) only WithSelect.</summary>
    Public Sub pub_SetButtons2(ByVal frm As Control, ByVal bVal As Boolean, ByVal WithQuest As Boolean, ByVal WithSelect As Boolean)
        For Each c As Control In frm.Controls
            If c.HasChildren AndAlso Not TypeOf c Is ToolStrip Then pub_SetButtons2(c, bVal, WithQuest, WithSelect)
        Next
        For Each ts As ToolStrip In frm.Controls.OfType(Of ToolStrip)()
            For Each it As ToolStripItem In ts.Items
                Select Case it.Name
                    Case "cmdFirst", "cmdPrevious", "cmdNext", "cmdLast" : it.Enabled = bVal
                    Case "cmdUpdate", "cmdCancel", "cmdPAdd", "cmdsercut", "cmdprocut" : it.Visible = Not bVal
                    Case "Cquest", "Ccopy" : it.Visible = bVal AndAlso WithQuest
                    Case "CSelect" : it.Visible = bVal AndAlso WithSelect
                    Case Else : If TypeOf it Is ToolStripButton Then it.Visible = bVal
                End Select
            Next
        Next
    End Sub

    ''' <summary>DtillUpdate of the record screens: the lines of document A01 (and A02 when the table has it) in table tb are
    ''' replaced by the rows of dt whose keyCol is filled, numbered A03 = 1, 2 ...; each column of tb takes dt's column of the
    ''' same name, 0 or "" where dt has none. Returns the number of lines written.</summary>
    Public Function pub_DtillWrite(ByRef DB As EZTSlogic.ClassDB, ByVal tb As String, ByVal A01 As String, ByVal A02 As String, ByVal dt As DataTable, ByVal keyCol As String) As Integer
        Dim cols As DataColumnCollection = SqlP_Table(DB, "select * from " & tb & " where 1=0").Columns
        Dim hasA02 As Boolean = cols.Contains("A02")
        If hasA02 Then SqlP_Exec(DB, "delete from " & tb & " where A01=? and A02=?", A01, A02) Else SqlP_Exec(DB, "delete from " & tb & " where A01=?", A01)
        Dim names As New List(Of String), n As Integer = 0
        For Each c As DataColumn In cols
            names.Add(c.ColumnName)
        Next
        Dim sql As String = "insert into " & tb & " (" & String.Join(",", names) & ") values (" & String.Join(",", names.Select(Function(x) "?")) & ")"
        For Each r As DataRow In dt.Rows
            If r.RowState = DataRowState.Deleted OrElse Trim(r(keyCol) & "") = "" Then Continue For
            n += 1
            Dim v As New List(Of Object)
            For Each c As DataColumn In cols
                Select Case c.ColumnName.ToUpper
                    Case "A01" : v.Add(A01)
                    Case "A02" : v.Add(A02)
                    Case "A03" : v.Add(n)
                    Case Else
                        Dim x As Object = If(dt.Columns.Contains(c.ColumnName), r(c.ColumnName), DBNull.Value)
                        If IsDBNull(x) OrElse (c.DataType IsNot GetType(String) AndAlso Not IsNumeric(x)) Then x = If(c.DataType Is GetType(String), "", CObj(0))
                        v.Add(x)
                End Select
            Next
            SqlP_Exec(DB, sql, v.ToArray)
        Next
        Return n
    End Function
    ''' <summary>ShowGrid of the Shopee wallet screens (frmQuotationToOD1/OD2): each wallet row shows what is still unpaid on its
    ''' EZ sale (TBB009 C15 - C38) and the batch receipt (TBB101) that took it; the rows are unticked.</summary>
    Public Function pub_錢包對帳_ShowGrid(ByVal gv As DataGridView, ByVal dt As DataTable, ByRef rErr As String) As Boolean
        Try
            For Each r As DataRow In dt.Rows
                Dim sale As String = Trim(r("EZ銷售單號") & "")
                r("SValue") = ""
                If sale = "" Then Continue For
                r("未收款金額") = CDBL_X(SqlP_Get(AdoConn1, "select C15-" & Ft_IIF_Isnull("C38", "0") & " from TBB009 where A01=?", sale))
                r("EZ收款單") = SqlP_Get(AdoConn1, "select max(A01) from TBB101 where C01=?", sale)
            Next
            gv.DataSource = dt
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>pri_支出費用/pri_收入費用 of the Shopee wallet screens: a wallet row short of its EZ amount (蝦皮費用 ≤ -1) is an
    ''' expense, one over it (≥ 1) an income, booked under account code (TBA012) with name into the batch receipt's fee lines
    ''' (TBB102Temp/TBB013Temp, or TBB102UnTemp/TBB013UnTemp for an income) that sb queues; dec adds the amount.</summary>
    Public Function pub_錢包對帳_費用(ByVal bolIncome As Boolean, ByVal code As String, ByVal name As String, ByVal row As DataRow,
                                ByRef leOthOK As Boolean, ByRef dec As Decimal, ByVal sb As System.Text.StringBuilder, ByRef rErr As String) As Boolean
        leOthOK = False
        Dim fee As Decimal = DEC_X(row("蝦皮費用"))
        If (bolIncome AndAlso fee < 1) OrElse (Not bolIncome AndAlso fee > -1) Then Return True
        Try
            Dim amt As Decimal = Math.Abs(fee), un As String = If(bolIncome, "Un", "")
            dec += amt
            sb.AppendLine("Insert into " & Ft_TableTemp("TBB102" & un & "Temp") & " Values(''," & SqlInsert(code) & "," & SqlInsert(amt, True) & "," & SqlInsert(name) & ",'','')")
            sb.AppendLine("insert into " & Ft_TableTemp("TBB013" & un & "Temp") & " (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09) values ('','A',1," &
                          SqlInsert(code) & "," & SqlInsert(name) & "," & SqlInsert(amt, True) & ",'','N','','','','')")
            leOthOK = True
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>After a cell of an item grid is entered, the cursor goes on to the next visible, editable cell of the row.</summary>
    Public Sub fun_datagirdview_EnterNext(ByVal gv As DataGridView, ByVal col As Integer, ByVal row As Integer)
        For c As Integer = col + 1 To gv.ColumnCount - 1
            If gv.Columns(c).Visible AndAlso Not gv.Columns(c).ReadOnly Then
                gv.BeginInvoke(New Action(Sub() If row < gv.RowCount Then gv.CurrentCell = gv.Rows(row).Cells(c)))
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>The rows of sql (values as its ? parameters) in dt, in place of dt's rows, columns added as needed.</summary>
    Public Sub pub_FillLines(ByVal dt As DataTable, ByVal sql As String, ByVal ParamArray values() As Object)
        dt.Clear()
        dt.Merge(SqlP_Table(AdoConn1, sql, values), False, MissingSchemaAction.Add)
    End Sub
    ''' <summary>The lines of purchase document A01/A02 in tb (TBB023 order, TBB023L requisition) as the purchase screens' grid
    ''' shows them: item, purchase unit (TBA115) and its size, stock unit (TBA105), quantity C03, price C04, amount C05, C06, the
    ''' stock at warehouse wh (Qty) and the flag.</summary>
    Public Sub pub_PurLines(ByVal dt As DataTable, ByVal tb As String, ByVal A01 As String, ByVal A02 As String, ByVal wh As String)
        pub_FillLines(dt, "select 'DL' as G1D," & Ft_ImageCol() & " as G1Image,a.C01,b.C01 as C01Name,a.C02,0 as PurQty," & Ft_IIF_Isnull("g.C01", "''") & " as UnitPur,0 as PurQtyMod," &
            Ft_IIF_Isnull("k.C01", "''") & " as Unit,a.C03,a.C04,a.C05,a.C06," & Ft_IIF_Isnull("c.C01", "0") & " as Qty," & Ft_IIF_Isnull("g.C04", "1") & " as UnitQty," &
            Ft_IIF_Isnull("a.C07", "''") & " as Flag,a.A03 from ((((" & tb & " a left join TBA011 b on a.C01=b.A01) left join (select A01,sum(C01) as C01 from TBB005 where A03=? group by A01) c on a.C01=c.A01)" &
            " left join TBA105 k on b.C07=k.A01) left join TBA115 g on b.C58=g.A01) where a.A01=? and a.A02=? order by a.A03", wh, A01.Trim, A02)
    End Sub

    ''' <summary>show_should of the purchase orders: the payment state of the order on LabelPAY1 (text and Tag) from what is paid
    ''' (TBB022 C25) and the deposit asked (C29): 未付款, 訂金未付清 尚餘 n, or 已付款 n.</summary>
    Public Sub pub_應付狀態(ByVal lbl As Control, ByVal paid As Object, ByVal deposit As Object)
        Dim p As Double = CDBL_X(paid), d As Double = CDBL_X(deposit)
        lbl.Tag = If(p <= 0 AndAlso d <= 0, fw("未付款"), If(p < d, fw("訂金未付清 尚餘") & " " & FormatRound(d - p), fw("已付款") & " " & FormatRound(p)))
        lbl.Text = lbl.Tag
    End Sub
    ''' <summary>Adds item code as a line of the purchase grid table dt: qty in the item's unit at price (the item's last purchase
    ''' price, TBA011 C05, when 0), its purchase unit (TBA115) and the stock at warehouse wh. False when the item is not there.</summary>
    Public Function pub_PurLineAdd(ByVal dt As DataTable, ByVal code As String, ByVal wh As String, ByVal qty As Double, ByVal price As Double, Optional ByVal C06 As Double = 0) As Boolean
        Dim it As DataTable = SqlP_Table(AdoConn1, "select a.A01,a.C01,a.C05," & Ft_IIF_Isnull("k.C01", "''") & " as Unit," & Ft_IIF_Isnull("g.C01", "''") & " as UnitPur," &
            Ft_IIF_Isnull("g.C04", "1") & " as UnitQty,(select sum(C01) from TBB005 where A01=a.A01 and A03=?) as Qty from (TBA011 a left join TBA105 k on a.C07=k.A01) left join TBA115 g on a.C58=g.A01 where a.A01=?",
            wh, code.Trim)
        If it.Rows.Count = 0 Then Return False
        Dim s As DataRow = it.Rows(0), r As DataRow = dt.NewRow
        If price = 0 Then price = CDBL_X(s("C05"))
        r("G1D") = "DL" : r("C01") = Trim(s("A01") & "") : r("C01Name") = Trim(s("C01") & "")
        r("C02") = Trim(s("Unit") & "") : r("Unit") = r("C02") : r("UnitPur") = Trim(s("UnitPur") & "") : r("UnitQty") = Math.Max(CDBL_X(s("UnitQty")), 1)
        r("C03") = qty : r("C04") = price : r("C05") = RoundS(qty * price, intRound) : r("C06") = C06
        r("PurQty") = 0 : r("PurQtyMod") = 0 : r("Qty") = CDBL_X(s("Qty")) : r("Flag") = "" : r("A03") = 0
        dt.Rows.Add(r)
        Return True
    End Function
    ''' <summary>pri_組合商品_批號_有效日 of the transfer screens: the component item of a combination item (parent) moved by batch.
    ''' For each batch of lots (TBB005GS rows A04..A07 with stock C01, soonest first) a line of qty's share goes to tbTemp
    ''' (A01, sno, item, quantity, C04 "", C05 parent) and its batch row to tbGS (out warehouse, batch keys, quantity, in
    ''' warehouse), numbered on from sno; the last batch takes what is left.</summary>
    Public Function pub_組合商品_批號(ByVal tbTemp As String, ByVal tbGS As String, ByVal A01 As String, ByVal lots As DataTable, ByVal item As String, ByVal parent As String,
                                 ByVal outWH As String, ByVal inWH As String, ByRef sno As Integer, ByVal qty As Double, ByVal sb As System.Text.StringBuilder, ByRef rErr As String) As Boolean
        Try
            Dim rest As Double = qty
            For i As Integer = 0 To lots.Rows.Count - 1
                If rest <= 0 Then Exit For
                Dim r As DataRow = lots.Rows(i)
                Dim take As Double = If(i = lots.Rows.Count - 1, rest, Math.Min(rest, CDBL_X(r("C01"))))
                sb.AppendLine("insert into " & Ft_TableTemp(tbTemp) & " (A01,A02,C01,C02,C03,C04,C05) values (" & SqlInsert(A01) & "," & SqlInsert(sno, True) & "," &
                              SqlInsert(item) & "," & SqlInsert(take, True) & ",'',''," & SqlInsert(parent) & ")")
                sb.AppendLine("insert into " & tbGS & " (A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11) values (" & SqlInsert(A01) & "," & SqlInsert(sno, True) & "," &
                              SqlInsert(item) & "," & SqlInsert(outWH) & "," & SqlInsert(r("A04") & "") & "," & SqlInsert(r("A05") & "") & "," & SqlInsert(r("A06") & "") & "," &
                              SqlInsert(r("A07") & "") & "," & SqlInsert(take, True) & ",0," & SqlInsert(inWH) & ",'','')")
                rest -= take
                sno += 1
            Next
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>ini_write_ALL/ini_read_ALL of the settings screens: the chosen value of every ComboXnn list and TxtXnn box of frm kept
    ''' in this computer's ini under section (key = the control's name), or read back for the controls the ini holds.</summary>
    Public Sub pub_ini_Settings(ByVal parent As Control, ByVal section As String, ByVal bolWrite As Boolean)
        For Each c As Control In parent.Controls
            If System.Text.RegularExpressions.Regex.IsMatch(c.Name, "^(Txt|Combo)C\d+$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                Dim cb As ComboBox = TryCast(c, ComboBox)
                Dim v As String = If(cb IsNot Nothing, cb.SelectedValue & "", c.Text)
                If bolWrite Then
                    ini_rw(section, c.Name, v, True, True)
                ElseIf ini_rw(section, c.Name, v, False, True) AndAlso v <> "" Then
                    If cb IsNot Nothing Then cb.SelectedValue = v Else c.Text = v
                End If
            ElseIf c.HasChildren Then
                pub_ini_Settings(c, section, bolWrite)
            End If
        Next
    End Sub

    ''' <summary>UP_TBA001WH/UP_TBA001USER/UP_TBA001M of the settings screen: an update of table tb (rows where) setting each of its
    ''' columns that frm shows as ComboXnn / TxtXnn / CheckXnn (a box ticked is "Y") to the value shown, queued on sb.</summary>
    Public Sub pub_UpSettings(ByVal frm As Form, ByVal tb As String, ByVal where As String, ByVal sb As System.Text.StringBuilder)
        Dim sets As New List(Of String)
        For Each col As DataColumn In SqlP_Table(AdoConn1, "select * from " & tb & " where 1=0").Columns
            If Not col.ColumnName Like "C*" Then Continue For
            Dim f() As Control = frm.Controls.Find("Combo" & col.ColumnName, True)
            If f.Length = 0 Then f = frm.Controls.Find("Txt" & col.ColumnName, True)
            If f.Length = 0 Then f = frm.Controls.Find("Check" & col.ColumnName, True)
            If f.Length = 0 Then Continue For
            Dim v As Object = If(TypeOf f(0) Is ComboBox, CType(f(0), ComboBox).SelectedValue, If(TypeOf f(0) Is CheckBox, If(CType(f(0), CheckBox).Checked, "Y", "N"), f(0).Text))
            sets.Add(col.ColumnName & "=" & SqlInsert(v & "", col.DataType IsNot GetType(String)))
        Next
        If sets.Count > 0 Then sb.AppendLine("update " & tb & " set " & String.Join(",", sets) & If(where = "", "", " where " & where))
    End Sub

    ''' <summary>pri_get_uptbcol of the column-widening update (SQL Server): the definitions of all columns of table tb as they stand
    ''' (rCol, each ending in a comma) with the columns col1..col3 widened to nchar(size), and their names (rSel); False with rErr
    ''' when the table has no columns.</summary>
    Public Function pub_get_uptbcol(ByVal tb As String, ByVal size As String, ByVal col1 As String, ByVal col2 As String, ByVal col3 As String,
                                    ByRef rSel As String, ByRef rCol As String, ByRef rErr As String) As Boolean
        Dim dt As DataTable = SqlP_Table(AdoConn1, "select COLUMN_NAME,DATA_TYPE,CHARACTER_MAXIMUM_LENGTH,NUMERIC_PRECISION,NUMERIC_SCALE,IS_NULLABLE from INFORMATION_SCHEMA.COLUMNS where TABLE_NAME=? order by ORDINAL_POSITION", tb)
        If dt.Rows.Count = 0 Then rErr = fw("資料表不存在:") & tb : Return False
        Dim cols As New System.Text.StringBuilder, names As New List(Of String)
        For Each r As DataRow In dt.Rows
            Dim n As String = r("COLUMN_NAME") & "", t As String = r("DATA_TYPE") & ""
            If {col1, col2, col3}.Contains(n) Then
                t = "[nchar](" & size & ")"
            ElseIf t = "decimal" OrElse t = "numeric" Then
                t = "[" & t & "](" & r("NUMERIC_PRECISION") & ", " & r("NUMERIC_SCALE") & ")"
            ElseIf Not IsDBNull(r("CHARACTER_MAXIMUM_LENGTH")) Then
                t = "[" & t & "](" & If(CINT_X(r("CHARACTER_MAXIMUM_LENGTH")) < 0, "max", r("CHARACTER_MAXIMUM_LENGTH") & "") & ")"
            Else
                t = "[" & t & "]"
            End If
            cols.Append("[" & n & "] " & t & If(r("IS_NULLABLE") & "" = "NO", " NOT NULL,", " NULL,"))
            names.Add(n)
        Next
        rCol = cols.ToString : rSel = String.Join(",", names)
        Return True
    End Function
    ''' <summary>The rows of dt as an Excel sheet (title in the first row, column names as headers) saved under TEMP and opened.</summary>
    Public Sub pub_DtToExcel(ByVal dt As DataTable, ByVal title As String)
        Dim wb As New NPOI.HSSF.UserModel.HSSFWorkbook()
        Dim sh As NPOI.SS.UserModel.ISheet = wb.CreateSheet()
        sh.CreateRow(0).CreateCell(0).SetCellValue(title)
        Dim r As NPOI.SS.UserModel.IRow = sh.CreateRow(1)
        For j As Integer = 0 To dt.Columns.Count - 1
            r.CreateCell(j).SetCellValue(dt.Columns(j).ColumnName)
        Next
        For Each d As DataRow In dt.Rows
            r = sh.CreateRow(sh.LastRowNum + 1)
            For j As Integer = 0 To dt.Columns.Count - 1
                If IsNumeric(d(j)) AndAlso dt.Columns(j).DataType IsNot GetType(String) Then r.CreateCell(j).SetCellValue(CDbl(d(j))) Else r.CreateCell(j).SetCellValue(Convert.ToString(d(j)))
            Next
        Next
        Dim f As String = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
        Using fs As New IO.FileStream(f, IO.FileMode.Create)
            wb.Write(fs)
        End Using
        Process.Start(f)
    End Sub
    ''' <summary>PrintSql of the daily and monthly business reports: the working table sumHand5 (Sno, Dsno, Code, CodeName, Ins, Outs,
    ''' Flag) of book A02 between day1 and day2 (and the times tL..tR when given) in warehouse wh (all when blank): sales (TBB009 C15)
    ''' and sales returns (TBB009R C15), then each income (TBB012 C02 "1") and expense ("0") account of TBB013.</summary>
    Public Sub pub_PrintSql_sumHand5(ByRef DB As EZTSlogic.ClassDB, ByVal A02 As String, ByVal day1 As String, ByVal day2 As String, ByVal wh As String,
                                     Optional ByVal tL As String = "", Optional ByVal tR As String = "")
        Dim w As Func(Of String, String, String, String) = Function(a, whCol, tCol) " where " & a & ".A02=" & SqlInsert(A02) & " and " & a & ".C01 between " & SqlInsert(day1) & " and " & SqlInsert(day2) &
            If(wh.Trim = "", "", " and " & a & "." & whCol & "=" & SqlInsert(wh)) & If(tL = "", "", " and " & a & "." & tCol & " between " & SqlInsert(tL) & " and " & SqlInsert(tR))
        Exec_Sql(DB, "Drop table " & Ft_TableTemp("sumHand5"), 0, False, "")
        Exec_Sql(DB, "select '1' as Sno,'1' as Dsno,'4111' as Code," & SqlInsert(fw("銷貨收入")) & " as CodeName," & Ft_IIF_Isnull("sum(s.C15)", "0") & " as Ins,0 as Outs,'' as Flag into " &
                 Ft_TableTemp("sumHand5") & " from TBB009 s" & w("s", "C43", "C02"), 0, False, "")
        Exec_Sql(DB, "insert into " & Ft_TableTemp("sumHand5") & " select '2','1','4171'," & SqlInsert(fw("銷貨退回")) & ",0," & Ft_IIF_Isnull("sum(s.C15)", "0") & ",'' from TBB009R s" & w("s", "C43", "C02"), 0, False, "")
        Exec_Sql(DB, "insert into " & Ft_TableTemp("sumHand5") & " select '3',b.C01,b.C01,max(c.C01),sum(" & Ft_IIF("a.C02='1'", "b.C03", "0") & "),sum(" & Ft_IIF("a.C02='0'", "b.C03", "0") & "),''" &
                 " from ((TBB012 a inner join TBB013 b on a.A01=b.A01 and a.A02=b.A02) left join TBA012 c on b.C01=c.A01)" & w("a", "C19", "C12") & " group by b.C01", 0, False, "")
    End Sub
    ''' <summary>CreateTemp of the item order reports (prnItemOrderMoth, prnItemOrderDl_SP): per item the quantity ordered (TBB011L) on the
    ''' orders (TBB009L, dated C53) the screen's filters pick (TxtDay1..TxtDay2, store ComboC63, state ComboC45, printed ComboC44,
    ''' salesperson ComboEmp, customer TxtC, item TxtItem), with its stock and what is being bought in that store (TBB005), into
    ''' prnItemOrderMoth (商品代碼, 商品名稱, 條碼, 訂單數量, 目前庫存, 差額, 單位, 單價, 折扣, 金額, 配組, 採購未到).</summary>
    Public Sub pub_ItemOrderTemp(ByRef DB As EZTSlogic.ClassDB, ByVal frm As Form)
        Dim c As Func(Of String, String) = Function(n)
                                               Dim f() As Control = frm.Controls.Find(n, True)
                                               If f.Length = 0 Then Return ""
                                               Return Trim(If(TypeOf f(0) Is ComboBox, CType(f(0), ComboBox).SelectedValue & "", f(0).Text))
                                           End Function
        Dim wh As String = c("ComboC63")
        Dim w As String = " where s.C53 between " & SqlInsert(c("TxtDay1")) & " and " & SqlInsert(c("TxtDay2"))
        For Each f In {New With {.col = "s.C63", .v = wh}, New With {.col = "s.C45", .v = c("ComboC45")}, New With {.col = "s.C44", .v = c("ComboC44")},
                       New With {.col = "s.C05", .v = c("ComboEmp")}, New With {.col = "s.C04", .v = c("TxtC")}, New With {.col = "b.C01", .v = c("TxtItem")}}
            If f.v <> "" Then w &= " and " & f.col & "=" & SqlInsert(f.v)
        Next
        Dim stock As String = "(select A01,sum(C01) as C01,sum(C04) as C04 from TBB005" & If(wh = "", "", " where A03=" & SqlInsert(wh)) & " group by A01)"
        Exec_Sql(DB, "select b.C01 as 商品代碼,max(i.C01) as 商品名稱,max(i.C30) as 條碼,sum(b.C02) as 訂單數量," & Ft_IIF_Isnull("max(k.C01)", "0") & " as 目前庫存," &
            Ft_IIF_Isnull("max(k.C01)", "0") & "-sum(b.C02) as 差額,max(" & Ft_IIF_Isnull("u.C01", "''") & ") as 單位,max(b.C03) as 單價,max(b.C06) as 折扣,sum(b.C04) as 金額,'' as 配組," &
            Ft_IIF_Isnull("max(k.C04)", "0") & " as 採購未到 into " & Ft_Tb("prnItemOrderMoth") &
            " from (((TBB009L s inner join TBB011L b on s.A01=b.A01 and s.A02=b.A02) left join TBA011 i on b.C01=i.A01) left join TBA105 u on i.C07=u.A01) left join " & stock & " k on b.C01=k.A01" &
            w & " group by b.C01", 0, False, "")
    End Sub
End Module
