''' <summary>
''' The record work that the other-expense screen (frmPayment: head TBB167, lines TBB168, supplier TBA006, voucher of kind
''' 請款單 and its income/expense record TBB012, as frmBOMCombi writes a payment request) and the other-income screen
''' (frmOtherDS1: TBB171, TBB172, customer TBA037, voucher of kind 其他收入) share; bolIncome picks the pair.
''' Head: C01 date, C02 supplier or customer, C03 memo, C04 site, C08 total, C12 voucher (TBB167), C13/C14 made and changed at,
''' C15/C16 by whom. Lines: A02 line number, C01 the account's name, C02 memo, C03 quantity, C04 price (as the slips print them
''' and frmBOMCombi writes them), C05 amount, C07 account (TBA140).
''' </summary>
Module Fun_OtherSlip
    Private Function HeadTable(ByVal bolIncome As Boolean) As String
        Return If(bolIncome, "TBB171", "TBB167")
    End Function
    Private Function LineTable(ByVal bolIncome As Boolean) As String
        Return If(bolIncome, "TBB172", "TBB168")
    End Function
    ''' <summary>The voucher kind (TBB154 C17) of the slips.</summary>
    Public Function pub_OtherSlipVoucherKind(ByVal bolIncome As Boolean) As String
        Return If(bolIncome, AdoConn1.puACC_InCode_其他收入, AdoConn1.puACC_InCode_請款單)
    End Function

    ''' <summary>The table that a slip opened from a document names in C05 (C06 its number), as the sale's and return's voucher links
    ''' read them: an order (pu_GAflagType_訂單) TBB009L, a purchase order (pu_GAflagType_採購) TBB022, else kind is that table.</summary>
    Public Function pub_OtherSlipSourceTable(ByVal kind As String) As String
        If kind = AdoConn1.pu_GAflagType_訂單 Then Return "TBB009L"
        Return If(kind = AdoConn1.pu_GAflagType_採購, "TBB022", kind)
    End Function

    ''' <summary>The lines of slip A01 in dt as the screens' grid shows them (add and delete buttons, the account's name); tb names
    ''' another table of the same layout (the purchase request's lines TBB166).</summary>
    Public Sub pub_OtherSlipLines(ByVal bolIncome As Boolean, ByVal dt As DataTable, ByVal A01 As String, Optional ByVal tb As String = "")
        pub_FillLines(dt, "select '+' as G1A,'DL' as G1D,a.C01,a.C02,a.C03,a.C04,a.C05,a.C07,b.C01 as C07Name from " & If(tb = "", LineTable(bolIncome), tb) &
                      " a left join TBA140 b on a.C07=b.A01 where a.A01=? order by a.A02", A01.Trim)
    End Sub

    ''' <summary>dt ends in an empty line to type into (its columns made when it has none).</summary>
    Public Sub pub_OtherSlipBlankLine(ByVal dt As DataTable)
        For Each c As String In {"G1A", "G1D", "C01", "C02", "C03", "C04", "C05", "C07", "C07Name"}
            If Not dt.Columns.Contains(c) Then dt.Columns.Add(c, If(c = "C03" OrElse c = "C04" OrElse c = "C05", GetType(Double), GetType(String)))
        Next
        Dim r As DataRow = dt.NewRow
        r("G1A") = "+" : r("G1D") = "DL"
        dt.Rows.Add(r)
    End Sub

    ''' <summary>Each line with an account gets its amount (price x quantity, rounded as the program rounds); the total of the slip.</summary>
    Public Function pub_OtherSlipTotal(ByVal dt As DataTable) As Double
        Dim sum As Double = 0
        For Each r As DataRow In dt.Rows
            If r.RowState = DataRowState.Deleted OrElse Trim(r("C07") & "") = "" Then Continue For
            r("C05") = RoundS(CDBL_X(r("C03")) * CDBL_X(r("C04")), intRound)
            sum += CDBL_X(r("C05"))
        Next
        Return sum
    End Function

    ''' <summary>Puts the account code/name picked into line r (a new line when r is Nothing), price 0 and quantity 1 for a new one
    ''' (a line brought in with its quantity keeps it and its price).</summary>
    Public Sub pub_OtherSlipSetAccount(ByVal dt As DataTable, ByVal r As DataRow, ByVal code As String, ByVal name As String)
        If r Is Nothing OrElse r.RowState = DataRowState.Detached OrElse r.RowState = DataRowState.Deleted Then
            r = dt.Select("C07 is null or C07=''").FirstOrDefault
            If r Is Nothing Then pub_OtherSlipBlankLine(dt) : r = dt.Rows(dt.Rows.Count - 1)
        End If
        If Trim(r("C07") & "") = "" AndAlso IsDBNull(r("C03")) Then r("C03") = 1 : r("C04") = 0
        r("C07") = code.Trim : r("C07Name") = name.Trim : r("C01") = name.Trim
        If dt.Select("C07 is null or C07=''").Length = 0 Then pub_OtherSlipBlankLine(dt)
    End Sub

    ''' <summary>What the screens check before saving: the date, the supplier or customer, the site and at least one line with an account.</summary>
    Public Function pub_OtherSlipCheck(ByVal bolIncome As Boolean, ByVal day As String, ByVal party As String, ByVal wh As String, ByVal dt As DataTable) As String
        Dim msg As String = ChackFun.ChackDay(day, "日期") & ChackFun.ChackData(party, If(bolIncome, "顧客代號", "廠商代號"), 14) & ChackFun.ChackData(wh, "據點代號", 10)
        If dt.Select("C07<>''").Length = 0 Then msg &= fw("錯誤!!無任何明細資料，無法存檔!!")
        Return msg
    End Function

    ''' <summary>What batch payments (TBB101AP) or batch receipts of other income (TBB101 kind D) already took on slip A01.</summary>
    Public Function pub_OtherSlipPaid(ByVal bolIncome As Boolean, ByVal A01 As String) As Double
        If bolIncome Then Return CDBL_X(SqlValueP(AdoConn1, "select sum(C03) from TBB101 where C01=? and C04=?", A01.Trim, AdoConn1.puAllPay_InCode_其他收入))
        Return CDBL_X(SqlValueP(AdoConn1, "select sum(C03) from TBB101AP where C01=?", A01.Trim))
    End Function

    ''' <summary>The payment state that LabelPAY1 shows: 未付款/未收款, 未付清/未收清 尚餘 n, or 已付款/已收款 n.</summary>
    Public Function pub_OtherSlipPayState(ByVal bolIncome As Boolean, ByVal total As Double, ByVal paid As Double) As String
        Dim w As String = If(bolIncome, "收", "付")
        If paid <= 0 Then Return fw("未" & w & "款")
        If paid < total Then Return fw("未" & w & "清 尚餘") & " " & FormatRound(total - paid)
        Return fw("已" & w & "款") & " " & FormatRound(paid)
    End Function

    ''' <summary>Takes back what slip A01 posted: its voucher and, for an expense, its income/expense record.</summary>
    Private Function Undo(ByVal bolIncome As Boolean, ByVal A01 As String, ByRef msg As String) As Boolean
        Return fun_傳票_Del(AdoConn1, pub_OtherSlipVoucherKind(bolIncome), A01, msg) AndAlso
            (bolIncome OrElse fun_DelTBB012(AdoConn1, AdoConn1.Pu_TBB012_請款單, A01, "A", msg))
    End Function

    ''' <summary>
    ''' Saves a slip in one transaction: head is the row to write (the current one when editing, a new one of the list's columns
    ''' when adding, flag 1), its lines those of dt with an account. An edit first takes back its voucher; the head gets its number
    ''' (A01, new on adding), the stamps and the total, the lines are written again, then the voucher is posted (an expense also
    ''' makes its income/expense record, TBB012, and keeps the voucher in C12). False with msg when something refuses.
    ''' </summary>
    Public Function pub_OtherSlipSave(ByVal bolIncome As Boolean, ByVal flag As Short, ByVal head As DataRow, ByVal dt As DataTable, ByRef A01 As String, ByRef msg As String) As Boolean
        Dim total As Double = pub_OtherSlipTotal(dt)
        Dim day As String = Trim(head("C01") & ""), wh As String = Trim(head("C04") & "")
        Dim partyTb As String = If(bolIncome, "TBA037", "TBA006")
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
        Try
            If SqlValueP(AdoConn1, "select A01 from " & partyTb & " where A01=?", Trim(head("C02") & "")) = "" Then Throw New Exception(fw(If(bolIncome, "顧客代號不存在!!", "廠商代號不存在,請重新輸入!!")))
            If Not CheckCloseDate(wh, day, msg, "") Then Throw New Exception(msg)
            Dim t As String = getDay_19()
            If flag = 2 Then
                If Not Undo(bolIncome, A01, msg) Then Throw New Exception(msg)
            Else
                A01 = NumberMY(AdoConn1, HeadTable(bolIncome), "A01", day, False)
                For Each c As String In {"C13", "C15"}
                    If head.Table.Columns.Contains(c) Then head(c) = If(c = "C13", t, PubLoginID)
                Next
            End If
            Dim values As New Dictionary(Of String, Object) From {{"A01", A01}, {"C08", total}, {"C14", t}, {"C16", PubLoginID}}
            For Each kv In values
                If head.Table.Columns.Contains(kv.Key) Then head(kv.Key) = kv.Value
            Next
            Dim one As DataTable = head.Table.Clone
            one.PrimaryKey = Nothing
            one.ImportRow(head)
            pub_DtillWrite(AdoConn1, HeadTable(bolIncome), A01, "", one, "A01")
            SqlExecP(AdoConn1, "delete from " & LineTable(bolIncome) & " where A01=?", A01)
            Dim n As Integer = 0, voucher As String = "", other As String = ""
            For Each r As DataRow In dt.Select("C07<>''")
                n += 1
                SqlExecP(AdoConn1, "insert into " & LineTable(bolIncome) & " (A01,A02,C01,C02,C03,C04,C05,C07) values (?,?,?,?,?,?,?,?)",
                         A01, n, Trim(r("C07Name") & ""), Trim(r("C02") & ""), CDBL_X(r("C03")), CDBL_X(r("C04")), CDBL_X(r("C05")), Trim(r("C07") & ""))
            Next
            If bolIncome Then
                If Not fun_傳票_其他收入_Add(AdoConn1, A01, wh, voucher, msg) Then Throw New Exception(msg)
            Else
                sub_OtherMather(AdoConn1, other, day, AdoConn1.Pu_TBB012_支出碼, "0", "0", strUserName, AdoConn1.Pu_TBB012_請款單, A01, wh, "")
                For Each r As DataRow In dt.Select("C07<>''")
                    If Not fun_AccCodeToOtherCode(Trim(r("C07") & ""), Trim(r("C07Name") & ""), msg) Then Throw New Exception(msg)
                    sub_OtherInData(AdoConn1, other, Trim(r("C07") & ""), Trim(head("C03") & ""), CDBL_X(r("C05")))
                Next
                sub_OtherMatherUpSum(AdoConn1, other)
                If Not fun_傳票_請款單_Add(AdoConn1, A01, wh, voucher, msg) Then Throw New Exception(msg)
                SqlExecP(AdoConn1, "update TBB167 set C12=? where A01=?", voucher, A01)
            End If
            AdoConn1.objCmd.Transaction.Commit()
            msg = ""
            Return True
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            msg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Deletes slip A01 in one transaction: its voucher (and an expense's income/expense record), lines and head.</summary>
    Public Function pub_OtherSlipDelete(ByVal bolIncome As Boolean, ByVal A01 As String, ByRef msg As String) As Boolean
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
        Try
            If Not Undo(bolIncome, A01, msg) Then Throw New Exception(msg)
            SqlExecP(AdoConn1, "delete from " & LineTable(bolIncome) & " where A01=?", A01)
            SqlExecP(AdoConn1, "delete from " & HeadTable(bolIncome) & " where A01=?", A01)
            AdoConn1.objCmd.Transaction.Commit()
            Return True
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            msg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>LabelPAY1 of the slips: not (fully) paid opens the batch payment or receipt (asking first when part is paid), else the list of them.</summary>
    Public Sub pub_OtherSlipPayOpen(ByVal owner As Form, ByVal bolIncome As Boolean, ByVal state As String)
        Dim pay As Boolean = InStr_fw(state, "未") <> 0 AndAlso (InStr_fw(state, "尚餘") = 0 OrElse
            MsgBox_fw(fw("是否要進行付款作業?") + vbCrLf2 + fw("如要查看、刪除付款單，請按【否】"), MsgBoxStyle.YesNo, "") = vbYes)
        Dim f As Form
        If bolIncome Then
            f = If(pay, CType(New frmARToReverseAll, Form), New frmARToReverse)
        Else
            f = If(pay, CType(New frmAPToReverseAll, Form), New frmAPToReverse)
        End If
        f.Owner = owner
        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>The account of a line, picked from the account list of the slip's side (6 expenses, 4 income), as frmACS limits it.</summary>
    Public Function pub_OtherSlipPickAccount(ByVal owner As Form, ByVal bolIncome As Boolean, ByRef code As String, ByRef name As String) As Boolean
        Dim a() As String = Nothing
        Dim sel As New sHelpSEL With {.Owner = owner}
        If Not sel.gHelp("TBA140", owner.Name, a, If(bolIncome, "4", "6")) OrElse a Is Nothing Then Return False
        code = a(0) : name = a(1)
        Return True
    End Function

    ''' <summary>The control of that name on the slip screen frm (both screens name their fields alike).</summary>
    Friend Function Part(Of T As Control)(ByVal frm As Form, ByVal name As String) As T
        Return CType(frm.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' subShowData of the slip screens: the current slip of rs in the TxtXnn/ComboXnn fields, its supplier or customer (LKC02), lines
    ''' (dt2, with an empty one to type into while adding or editing, flag 1 or 2), voucher link (Linksummons) and payment state (LabelPAY1).
    ''' </summary>
    Public Sub pub_OtherSlipShow(ByVal frm As Form, ByVal bolIncome As Boolean, ByVal rs As BindingSource, ByVal dt2 As DataTable, ByVal flag As Short)
        Dim cur As DataRowView = If(rs.Count > 0 AndAlso rs.Position >= 0, CType(rs.Current, DataRowView), Nothing)
        Dim no As String = If(cur Is Nothing, "", Trim(cur("A01") & ""))
        pub_ShowRecord(frm, cur)
        Part(Of LinkLabel)(frm, "LKC02").Text = If(cur Is Nothing, "", SqlValueP(AdoConn1, "select C02 from " & If(bolIncome, "TBA037", "TBA006") & " where A01=?", Trim(cur("C02") & "")))
        If no = "" Then dt2.Clear() Else pub_OtherSlipLines(bolIncome, dt2, no)
        If flag <> 0 OrElse dt2.Columns.Count = 0 Then pub_OtherSlipBlankLine(dt2)
        Dim pay As LinkLabel = Part(Of LinkLabel)(frm, "LabelPAY1")
        pay.Visible = (no <> "")
        If no <> "" Then
            fun_get傳票號碼(AdoConn1, pub_OtherSlipVoucherKind(bolIncome), no, Part(Of LinkLabel)(frm, "Linksummons"))
            pay.Text = pub_OtherSlipPayState(bolIncome, CDBL_X(cur("C08")), pub_OtherSlipPaid(bolIncome, no)) : pay.Tag = pay.Text
        End If
    End Sub

    ''' <summary>Locks/UnLocks and SetButtons2 of the slip screens: browsing (flag 0) or typing a slip (1 adding, 2 editing); the number and
    ''' total are never typed, the site only while adding, the lines (and 數量清空) only while typing.</summary>
    Public Sub pub_OtherSlipMode(ByVal frm As Form, ByVal flag As Short)
        pub_LockInputs(frm, flag = 0)
        pub_SetButtons2(frm, flag = 0, True, False)
        Part(Of ToolStrip)(frm, "ToolStrip1").Items("cmdZero").Visible = (flag <> 0)
        Part(Of TextBox)(frm, "TxtA01").ReadOnly = True : Part(Of TextBox)(frm, "TxtC08").ReadOnly = True
        Part(Of ComboBox)(frm, "ComboC04").Enabled = (flag = 1)
        Part(Of DataGridView)(frm, "DataGridView1").ReadOnly = (flag = 0)
        Part(Of LinkLabel)(frm, "Linksummons").Enabled = (flag = 0)
    End Sub

    ''' <summary>A new slip: today, the login site, no lines but an empty one.</summary>
    Public Sub pub_OtherSlipNew(ByVal frm As Form, ByVal dt2 As DataTable)
        pub_ShowRecord(frm, Nothing)
        Part(Of TextBox)(frm, "TxtA01").Text = fw("自動編號")
        Part(Of TextBox)(frm, "TxtC01").Text = Cdays()
        Part(Of ComboBox)(frm, "ComboC04").SelectedValue = PuWarehouse
        For Each l As String In {"LKC02", "LabelPAY1"}
            Part(Of LinkLabel)(frm, l).Text = ""
        Next
        dt2.Clear()
        pub_OtherSlipBlankLine(dt2)
    End Sub

    ''' <summary>The row to save: a copy of the current slip when editing (flag 2), else a new row of the list's columns, with every
    ''' TxtCnn/ComboCnn field of frm in its column (the reverse of pub_ShowRecord); a new slip of a screen opened from a document
    ''' names it in C05/C06 (source: its table and number).</summary>
    Public Function pub_OtherSlipHead(ByVal frm As Form, ByVal dt1 As DataTable, ByVal rs As BindingSource, ByVal flag As Short, Optional ByVal source() As String = Nothing) As DataRow
        Dim t As DataTable = dt1.Clone
        t.PrimaryKey = Nothing
        ' The list's key A01 stays non-null in a clone; a new slip gets its number only on saving.
        For Each c As DataColumn In t.Columns : c.AllowDBNull = True : Next
        If flag = 2 AndAlso rs.Count > 0 Then t.ImportRow(CType(rs.Current, DataRowView).Row) Else t.Rows.Add(t.NewRow())
        Dim r As DataRow = t.Rows(0)
        Dim take As Action(Of Control) = Nothing
        take = Sub(parent As Control)
                   For Each c As Control In parent.Controls
                       Dim col As String = System.Text.RegularExpressions.Regex.Match(c.Name, "^(?:Txt|Combo)(C\d+)$", System.Text.RegularExpressions.RegexOptions.IgnoreCase).Groups(1).Value
                       If col <> "" AndAlso t.Columns.Contains(col) Then
                           If t.Columns(col).DataType Is GetType(String) Then r(col) = If(TypeOf c Is ComboBox, CType(c, ComboBox).SelectedValue & "", c.Text).Trim
                       ElseIf c.HasChildren Then
                           take(c)
                       End If
                   Next
               End Sub
        take(frm)
        If flag <> 2 AndAlso source IsNot Nothing AndAlso source(1) <> "" Then r("C05") = source(0) : r("C06") = source(1)
        Return r
    End Function

    ''' <summary>After a save, the list (dt1, keyed on A01) holds slip A01 as stored and rs shows it.</summary>
    Public Sub pub_OtherSlipReload(ByVal bolIncome As Boolean, ByVal dt1 As DataTable, ByVal rs As BindingSource, ByVal A01 As String)
        If dt1.PrimaryKey.Length = 0 AndAlso dt1.Columns.Contains("A01") Then dt1.PrimaryKey = New DataColumn() {dt1.Columns("A01")}
        dt1.Merge(SqlTableP(AdoConn1, "select * from " & HeadTable(bolIncome) & " where A01=?", A01), False, MissingSchemaAction.Add)
        rs.ResetBindings(False)
        rs.Position = rs.Find("A01", A01)
    End Sub

    ''' <summary>查詢 of the slip screens: a slip picked from those of a date range (frmPaymentQuest, frmOtherDSQuest1 for income); the list
    ''' (dt1) becomes the slips of that range and site with the picked one, which rs shows. False when nothing was picked.</summary>
    Public Function pub_OtherSlipQuest(ByVal owner As Form, ByVal bolIncome As Boolean, ByVal dt1 As DataTable, ByVal rs As BindingSource, ByVal wh As String) As Boolean
        Dim aField() As String = Nothing, aLen() As Double = Nothing, aWhere() As String = Nothing, aWhereE() As String = Nothing
        Dim q As frmPaymentQuest = If(bolIncome, New frmOtherDSQuest1, New frmPaymentQuest)
        q.Owner = owner
        q.TxtC01L.Text = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
        q.TxtC01R.Text = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")
        If Not q.gHelp(fw(If(bolIncome, "其他收入查詢", "其他支出查詢")), fun_FormQuestSQL(q, False), aField, aLen, aWhere, aWhereE, "", wh) Then Return False
        dt1.Clear()
        dt1.Merge(SqlTableP(AdoConn1, "select * from " & HeadTable(bolIncome) & " where (C01 between ? and ? and C04=?) or A01=? order by A01", aWhereE(0), aWhereE(1), aWhereE(3), aWhere(1)), False, MissingSchemaAction.Add)
        rs.ResetBindings(False)
        rs.Position = rs.Find("A01", aWhere(1))
        Return True
    End Function
End Module

''' <summary>
''' The record cycle of a slip screen (frmPayment, frmOtherDS1; bolIncome picks the pair as in Fun_OtherSlip): the handlers of its
''' buttons, links and lines grid, joined to the screen's own controls when it loads. The list (dt1, rs) and lines (dt2) are the
''' screen's own tables; myDataFlag is 0 browsing, 1 adding, 2 editing.
''' </summary>
Public Class OtherSlipScreen
    Private ReadOnly frm As Form, IsIncome As Boolean, mydt1 As DataTable, mydt2 As DataTable, myRS As BindingSource
    Private myDataFlag As Short = 0
    Private TxtA01, TxtC01, TxtC02, TxtC08 As TextBox, ComboC04 As ComboBox
    Private WithEvents DataGridView1 As DataGridView
    Private WithEvents LKC02, Linksummons, LabelPAY1, lklC03 As LinkLabel
    Private WithEvents cmdOD As ToolStripButton
    ''' <summary>The document the screen was opened from (its table and number, frmPayment.gHelp_備註來源), which a new slip names.</summary>
    Public Source() As String = {"", ""}
    Private WithEvents cmdClose, cmdHelp, cmdFirst, cmdPrevious, cmdNext, cmdLast, cmdAdd, cmdEdit, cmdCancel, cmdUpdate, cmdDelete, Cquest, Ccopy, cmdPrn, cmdPrn2, cmdPAdd, cmdZero As ToolStripButton
    ' The lines grid's columns as both screens' designers add them.
    Private Const ColAdd As Integer = 0, ColDel As Integer = 1, ColC03 As Integer = 4, ColC04 As Integer = 5, ColC07 As Integer = 7

    Public Sub New(ByVal frm As Form, ByVal bolIncome As Boolean, ByVal dt1 As DataTable, ByVal dt2 As DataTable, ByVal rs As BindingSource)
        Me.frm = frm : IsIncome = bolIncome : mydt1 = dt1 : mydt2 = dt2 : myRS = rs
        TxtA01 = Part(Of TextBox)(frm, "TxtA01") : TxtC01 = Part(Of TextBox)(frm, "TxtC01") : TxtC02 = Part(Of TextBox)(frm, "TxtC02") : TxtC08 = Part(Of TextBox)(frm, "TxtC08")
        ComboC04 = Part(Of ComboBox)(frm, "ComboC04") : DataGridView1 = Part(Of DataGridView)(frm, "DataGridView1")
        LKC02 = Part(Of LinkLabel)(frm, "LKC02") : Linksummons = Part(Of LinkLabel)(frm, "Linksummons") : LabelPAY1 = Part(Of LinkLabel)(frm, "LabelPAY1")
        Dim b = Function(name As String) CType(Part(Of ToolStrip)(frm, "ToolStrip1").Items(name), ToolStripButton)
        cmdClose = b("cmdClose") : cmdHelp = b("cmdHelp") : cmdFirst = b("cmdFirst") : cmdPrevious = b("cmdPrevious") : cmdNext = b("cmdNext") : cmdLast = b("cmdLast")
        cmdAdd = b("cmdAdd") : cmdEdit = b("cmdEdit") : cmdCancel = b("cmdCancel") : cmdUpdate = b("cmdUpdate") : cmdDelete = b("cmdDelete") : Cquest = b("Cquest")
        Ccopy = b("Ccopy") : cmdPrn = b("cmdPrn") : cmdPrn2 = b("cmdPrn2") : cmdPAdd = b("cmdPAdd") : cmdZero = b("cmdZero")
        ' The expense screen's 申購轉入 and 支出說明; purchase requests become expenses only, so the income screen's 申購轉入 has no handler.
        If Not bolIncome Then cmdOD = b("cmdOD") : lklC03 = Part(Of LinkLabel)(frm, "lklC03")
    End Sub

    ''' <summary>Shows the current slip of the list with its lines, voucher and payment state.</summary>
    Private Sub subShowData()
        pub_OtherSlipShow(frm, IsIncome, myRS, mydt2, myDataFlag)
        TxtC08.Text = FormatRound(If(myDataFlag = 0, CDBL_X(TxtC08.Text), pub_OtherSlipTotal(mydt2)))
    End Sub

    ''' <summary>Browsing: the current slip shown, its fields locked.</summary>
    Public Sub Browse()
        myDataFlag = 0
        subShowData()
        pub_OtherSlipMode(frm, myDataFlag)
    End Sub

    ''' <summary>The slip print of the screen (frmOtherDS1prn for income, else frmPaymentprn): slip no, or "" for the slips of a date range.</summary>
    Private Sub Print(ByVal no As String)
        Dim f As Form = If(IsIncome, CType(New frmOtherDS1prn, Form), New frmPaymentprn)
        f.Owner = frm
        CObj(f).gHelp(no)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        frm.Close()
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(frm.Name, "", "")
    End Sub

    Private Sub cmdFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MoveFirst() : subShowData() Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MovePrevious() : subShowData() Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then myRS.MoveNext() : subShowData() Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then myRS.MoveLast() : subShowData() Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>A new slip: today, the login site, an empty line, the fields open.</summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        myDataFlag = 1
        pub_OtherSlipNew(frm, mydt2)
        TxtC08.Text = FormatRound(0)
        pub_OtherSlipMode(frm, myDataFlag)
        TxtC02.Focus()
    End Sub

    ''' <summary>Editing is refused once something of the slip is paid or its site's period is closed.</summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim msg As String = ""
        Try
            If pub_OtherSlipPaid(IsIncome, TxtA01.Text) <> 0 Then MsgBox_fw(LabelPAY1.Text & vbCrLf2 & fw("無法修改與刪除."), MsgBoxStyle.OkOnly, "") : Exit Sub
            If Not CheckCloseDate(ComboC04.SelectedValue & "", TxtC01.Text, msg, "") Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
            myDataFlag = 2
            subShowData()
            pub_OtherSlipMode(frm, myDataFlag)
        Catch ex As Exception
            myDataFlag = 0
            ShowMsg(frm, ex, Err, "", False)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Browse()
    End Sub

    ''' <summary>Saves the slip (head, lines, voucher) and shows it as stored; a refusal leaves the slip open to correct.</summary>
    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        DataGridView1.EndEdit()
        TxtC08.Text = FormatRound(pub_OtherSlipTotal(mydt2))
        Dim msg As String = pub_OtherSlipCheck(IsIncome, TxtC01.Text, TxtC02.Text.Trim, ComboC04.SelectedValue & "", mydt2)
        If msg <> "" Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        Dim no As String = TxtA01.Text.Trim
        If Not pub_OtherSlipSave(IsIncome, myDataFlag, pub_OtherSlipHead(frm, mydt1, myRS, myDataFlag, Source), mydt2, no, msg) Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        myDataFlag = 0
        CObj(frm).PrileByReceivedOK = True
        Try
            pub_OtherSlipReload(IsIncome, mydt1, myRS, no)
            subShowData()
        Catch ex As Exception
            ShowMsg(frm, ex, Err, "", False)
        End Try
        pub_OtherSlipMode(frm, myDataFlag)
    End Sub

    ''' <summary>Deletes the slip after asking, unless something of it is paid.</summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim msg As String = ""
        Try
            If pub_OtherSlipPaid(IsIncome, TxtA01.Text) <> 0 Then MsgBox_fw(LabelPAY1.Text & vbCrLf2 & fw("無法修改與刪除."), MsgBoxStyle.OkOnly, "") : Exit Sub
        Catch ex As Exception
            ShowMsg(frm, ex, Err, "", False) : Exit Sub
        End Try
        If MsgBox_fw(LanguageText("1222", ""), MsgBoxStyle.YesNo, "") <> vbYes Then Exit Sub
        If Not pub_OtherSlipDelete(IsIncome, TxtA01.Text.Trim, msg) Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        CObj(frm).PrileByReceivedOK = True
        myRS.RemoveCurrent()
        subShowData()
    End Sub

    ''' <summary>查詢: a slip picked from those of a date range; the list becomes the slips of that range and site.</summary>
    Private Sub Cquest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cquest.Click
        Try
            If pub_OtherSlipQuest(frm, IsIncome, mydt1, myRS, ComboC04.SelectedValue & "") Then subShowData()
        Catch ex As Exception
            ShowMsg(frm, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>歷史代入: a past slip, picked as 查詢 picks one, becomes a new slip of today with its supplier or customer, memo and lines,
    ''' as the purchase screens' 歷史代入 takes a past document as a new one.</summary>
    Private Sub Ccopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ccopy.Click
        Try
            If Not pub_OtherSlipQuest(frm, IsIncome, mydt1, myRS, ComboC04.SelectedValue & "") Then Exit Sub
            myDataFlag = 1
            subShowData()
            TxtA01.Text = fw("自動編號") : TxtC01.Text = Cdays()
            LabelPAY1.Visible = False
            pub_OtherSlipMode(frm, myDataFlag)
        Catch ex As Exception
            myDataFlag = 0
            ShowMsg(frm, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>列印: this slip on the slip print.</summary>
    Private Sub cmdPrn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrn.Click
        If TxtA01.Text.Trim = "" OrElse myDataFlag <> 0 Then Exit Sub
        Print(TxtA01.Text.Trim)
    End Sub

    ''' <summary>收支表: the slips of a date range on the same print, as the main window's 其他收支 opens it.</summary>
    Private Sub cmdPrn2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrn2.Click
        Print("")
    End Sub

    ''' <summary>商品新增: a line of an account picked from the list.</summary>
    Private Sub cmdPAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPAdd.Click
        Dim code As String = "", name As String = ""
        If myDataFlag = 0 OrElse Not pub_OtherSlipPickAccount(frm, IsIncome, code, name) Then Exit Sub
        pub_OtherSlipSetAccount(mydt2, Nothing, code, name)
        TxtC08.Text = FormatRound(pub_OtherSlipTotal(mydt2))
    End Sub

    ''' <summary>數量清空: every line's quantity (and so its amount) to 0.</summary>
    Private Sub cmdZero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdZero.Click
        If myDataFlag = 0 Then Exit Sub
        For Each r As DataRow In mydt2.Select("C07<>''")
            r("C03") = 0
        Next
        TxtC08.Text = FormatRound(pub_OtherSlipTotal(mydt2))
    End Sub

    ''' <summary>申購轉入: a purchase request of kind 請款單 (TBB165 C05 'A'), picked from the site's (frmPurchaseQuest1), becomes a new slip of
    ''' today with its supplier, memo, site and lines (TBB166, laid out as TBB168), as the purchase order's 申購轉入 takes requests in.</summary>
    Private Sub cmdOD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOD.Click
        If myDataFlag <> 0 Then Exit Sub
        Dim aRet() As String = Nothing, aSelFlag() As String = Nothing, refSQL As String = ""
        Dim q As New frmPurchaseQuest1 With {.Owner = frm}
        If Not q.gHelp(fw("申購單查詢"), "", Nothing, Nothing, aRet, aSelFlag, "", ComboC04.SelectedValue & "", refSQL) Then Exit Sub
        Try
            Dim h As DataTable = SqlTableP(AdoConn1, "select C02,C03,C04,C05 from TBB165 where A01=?", aRet(1))
            If h.Rows.Count = 0 Then Exit Sub
            If Trim(h.Rows(0)("C05") & "") <> "A" Then MsgBox_fw(fw("申購單:") & aRet(1) & vbCrLf2 & fw("不是請款單，無法轉入其他支出。"), MsgBoxStyle.OkOnly, "") : Exit Sub
            cmdAdd_Click(cmdAdd, EventArgs.Empty)
            TxtC02.Text = Trim(h.Rows(0)("C02") & "") : Part(Of TextBox)(frm, "TxtC03").Text = h.Rows(0)("C03") & ""
            ComboC04.SelectedValue = Trim(h.Rows(0)("C04") & "")
            pub_OtherSlipLines(False, mydt2, aRet(1), "TBB166")
            pub_OtherSlipBlankLine(mydt2)
            TxtC08.Text = FormatRound(pub_OtherSlipTotal(mydt2))
            LKC02.Text = SqlValueP(AdoConn1, "select C02 from TBA006 where A01=?", TxtC02.Text)
        Catch ex As Exception
            ShowMsg(frm, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>支出說明: the memo of a saved slip, edited and saved at once with the slip's last change (frmMessage), as the documents' 備註 links do.</summary>
    Private Sub lklC03_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lklC03.LinkClicked
        If myDataFlag <> 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim memo As TextBox = Part(Of TextBox)(frm, "TxtC03"), note As String = memo.Text
        Dim f As New frmMessage With {.Owner = frm}
        If f.gHelp(TxtA01.Text.Trim, note, "4") Then
            memo.Text = note
            If myRS.Current IsNot Nothing Then CType(myRS.Current, DataRowView)("C03") = note
        End If
        f.Dispose()
    End Sub

    ''' <summary>The add button (G1A) or the account (C07) of a line picks its account; DL deletes the line.</summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count Then Exit Sub
        If e.ColumnIndex = ColDel Then
            mydt2.Rows.RemoveAt(e.RowIndex)
            If mydt2.Select("C07 is null or C07=''").Length = 0 Then pub_OtherSlipBlankLine(mydt2)
        ElseIf e.ColumnIndex = ColAdd OrElse e.ColumnIndex = ColC07 Then
            Dim code As String = "", name As String = ""
            If pub_OtherSlipPickAccount(frm, IsIncome, code, name) Then pub_OtherSlipSetAccount(mydt2, mydt2.Rows(e.RowIndex), code, name)
        End If
        TxtC08.Text = FormatRound(pub_OtherSlipTotal(mydt2))
    End Sub

    ''' <summary>A typed price or quantity works out the line's amount and the total again.</summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse (e.ColumnIndex <> ColC03 AndAlso e.ColumnIndex <> ColC04) Then Exit Sub
        TxtC08.Text = FormatRound(pub_OtherSlipTotal(mydt2))
    End Sub

    ''' <summary>A grid value that doesn't fit its column is dropped without the grid's own error box.</summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>The supplier or customer of the slip on its own screen.</summary>
    Private Sub LKC02_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LKC02.LinkClicked
        If IsIncome Then
            Dim f As New frmCusomer With {.Owner = frm}
            f.gHelp_Show(TxtC02.Text, "")
        Else
            Dim f As New frmSupplier With {.Owner = frm}
            f.ShowDialog()
        End If
    End Sub

    ''' <summary>The slip's voucher.</summary>
    Private Sub Linksummons_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles Linksummons.LinkClicked
        If Linksummons.Tag & "" = "" Then Exit Sub
        Dim x As New frmSummons
        x.gHelp(Linksummons.Tag, "", "")
        x.Dispose()
    End Sub

    ''' <summary>The payment state: not (fully) settled opens the batch screen to settle it, else the list of settlements; then shown again.</summary>
    Private Sub LabelPAY1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LabelPAY1.LinkClicked
        If myDataFlag <> 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        pub_OtherSlipPayOpen(frm, IsIncome, LabelPAY1.Tag & "")
        subShowData()
    End Sub
End Class
