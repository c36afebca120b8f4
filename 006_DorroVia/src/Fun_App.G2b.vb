Imports System.Text.RegularExpressions
' Members of Fun_App that its pieces and the sale and receipt forms call and the first commit does not hold (helper G2b).
' Sale lines: services (type A, mydt2: C01 code, C02 price, C03 amount, C07 %, C18 remark, C19 set, C22 quantity) and
' products (type B, mydt3: C01 item, C02 quantity, C03 price, C04 amount, C06 %, C11 remark, C12 set); DefAmt is the list price.
Partial Module Fun_App
    Private Function SaleCol(ByVal type1 As String, ByVal what As String) As String
        Dim a() As String = {"price", "amount", "pct", "memo", "set", "qty"}
        Return If(type1 = "A", {"C02", "C03", "C07", "C18", "C19", "C22"}, {"C03", "C04", "C06", "C11", "C12", "C02"})(Array.IndexOf(a, what))
    End Function
    ''' <summary>Amount of a sale line: price x quantity x % / 100, rounded.</summary>
    Private Sub SaleLineAmount(ByVal type1 As String, ByVal r As DataRow)
        r(SaleCol(type1, "amount")) = RoundS(CDBL_X(r(SaleCol(type1, "price"))) * CDBL_X(r(SaleCol(type1, "qty"))) * CDBL_X(r(SaleCol(type1, "pct"))) / 100, If(type1 = "A", intRound, intRound_金額))
    End Sub

    ''' <summary>
    ''' After lines change: row index (-1 all) of detail tbd of type1. A line whose remark holds flagText (an offer tag such as
    ''' pub_價別 or pub_持卡), or with resetAll any line an offer of price kind or card set, goes back to its list price at 100 %
    ''' so the offers can be applied again. A line edited by hand (bEdit) is tagged pub_手動折扣 while its price or % differs
    ''' from the list. True when a line was touched.
    ''' </summary>
    Public Function offtoTBop(ByVal type1 As String, ByRef tbd As DataTable, ByVal By倉庫代號 As String, ByVal bEdit As Boolean, ByVal index As Integer,
                              Optional ByVal resetAll As Boolean = False, Optional ByVal byTag As Boolean = False, Optional ByVal flagText As String = "") As Boolean
        If tbd Is Nothing OrElse index >= tbd.Rows.Count Then Return False
        Dim memo As String = SaleCol(type1, "memo"), touched As Boolean = index >= 0
        For i As Integer = If(index < 0, 0, index) To If(index < 0, tbd.Rows.Count - 1, index)
            Dim r As DataRow = tbd.Rows(i), m As String = r(memo) & ""
            If Trim(r("C01") & "") = "" Then Continue For
            Dim offer As Boolean = (flagText <> "" AndAlso InStr_fw(m, flagText) <> 0) OrElse
                (resetAll AndAlso (InStr_fw(m, pub_價別) <> 0 OrElse InStr_fw(m, pub_持卡) <> 0))
            If offer AndAlso tbd.Columns.Contains("DefAmt") Then
                r(SaleCol(type1, "price")) = r("DefAmt") : r(SaleCol(type1, "pct")) = "100" : r(memo) = ""
                If tbd.Columns.Contains("DisType") AndAlso Trim(r("DisType") & "") = "K" Then r("DisType") = ""
                SaleLineAmount(type1, r)
                touched = True
            ElseIf bEdit AndAlso index >= 0 AndAlso InStr_fw(m, pub_贈品) = 0 AndAlso InStr_fw(m, pub_加購品) = 0 Then
                Dim byHand As Boolean = CDBL_X(r(SaleCol(type1, "pct"))) <> 100 OrElse
                    (tbd.Columns.Contains("DefAmt") AndAlso CDBL_X(r(SaleCol(type1, "price"))) <> CDBL_X(r("DefAmt")))
                If byHand Then
                    r(memo) = pub_手動折扣
                ElseIf InStr_fw(m, pub_手動折扣) <> 0 Then
                    r(memo) = ""
                End If
            End If
        Next
        Return touched
    End Function

    ''' <summary>Offers of the customer's price kind (TBA037.C42) on the services (loadtb1) and products (loadtb2) of the sale.</summary>
    Public Function offtableKind(ByVal loadtb1 As Boolean, ByVal loadtb2 As Boolean, ByRef TxtC04 As TextBox, ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByVal By倉庫代號 As String) As Boolean
        If TxtC04.Text.Trim = "" Then Return False
        Dim userkind As String = SqlP_Get(AdoConn1, "select C42 from TBA037 where A01=?", TxtC04.Text.Trim)
        If userkind = "" Then Return False
        Dim done As Boolean = False
        For Each t As Object() In {New Object() {loadtb1, "A", mydt2}, New Object() {loadtb2, "B", mydt3}}
            Dim dimid As String = "", tboff As New DataTable, tbd As DataTable = t(2)
            If t(0) AndAlso Kindoffid(tbd, dimid) AndAlso KindofftoTB(t(1), userkind, tboff, dimid) Then done = Kindofftable(t(1), tboff, tbd, By倉庫代號) Or done
        Next
        Return done
    End Function

    ''' <summary>
    ''' Marks, while a document is being edited (flag not 0), the product lines whose quantity is above the stock of column
    ''' colInv (read from dt when given, else from the grid), in the item and name cells; bOne does the current line only.
    ''' </summary>
    Public Sub STKCOLOR(ByVal flag As Integer, ByVal colC01 As Integer, ByVal colName As Integer, ByVal colQty As Integer, ByVal colInv As Integer,
                        ByRef dg As DataGridView, ByRef formx As Form, Optional ByVal bOne As Boolean = False, Optional ByRef dt As DataTable = Nothing)
        If dg.CurrentRow Is Nothing AndAlso bOne Then Return
        Dim g As DataGridView = dg, t As DataTable = dt
        For i As Integer = If(bOne, dg.CurrentRow.Index, 0) To If(bOne, dg.CurrentRow.Index, dg.Rows.Count - 1)
            Dim v = Function(c As Integer) If(t IsNot Nothing AndAlso i < t.Rows.Count, t.Rows(i)(c), g.Rows(i).Cells(c).Value)
            Dim shortOf As Boolean = flag <> 0 AndAlso Trim(v(colC01) & "") <> "" AndAlso CDBL_X(v(colQty)) > CDBL_X(v(colInv))
            For Each c As Integer In {colC01, colName}
                dg.Rows(i).Cells(c).Style.BackColor = If(shortOf, Alertcolor, Color.Empty)
            Next
        Next
    End Sub

    ''' <summary>The columns that update statement logstr changes against the row before (O_TB), as "col:old→new" for the log.</summary>
    Public Sub EDIT_SQL(ByVal logstr As String, ByRef strLog As String, ByVal O_TB As DataTable, ByVal str_ProductCode As String)
        strLog = ""
        If O_TB Is Nothing OrElse O_TB.Rows.Count = 0 Then Return
        Dim s As Integer = logstr.IndexOf(" set ", StringComparison.OrdinalIgnoreCase), w As Integer = logstr.LastIndexOf(" where ", StringComparison.OrdinalIgnoreCase)
        If s < 0 Then Return
        For Each m As Match In Regex.Matches(logstr.Substring(s + 5, If(w > s, w, logstr.Length) - s - 5), "(\w+)\s*=\s*('(?:[^']|'')*'|[^,]*)")
            Dim col As String = m.Groups(1).Value, nv As String = m.Groups(2).Value.Trim
            If nv.StartsWith("'") Then nv = nv.Substring(1, nv.Length - 2).Replace("''", "'")
            If O_TB.Columns.Contains(col) AndAlso Trim(O_TB.Rows(0)(col) & "") <> nv.Trim AndAlso
                Not (IsNumeric(O_TB.Rows(0)(col)) AndAlso IsNumeric(nv) AndAlso CDBL_X(O_TB.Rows(0)(col)) = CDBL_X(nv)) Then
                strLog &= If(strLog = "", str_ProductCode & " ", " ") & col & ":" & Trim(O_TB.Rows(0)(col) & "") & "→" & nv.Trim
            End If
        Next
    End Sub

    ''' <summary>Access form of the stock join: TBB005 of the site that document no1 of table tb names (column col, else its usual one).</summary>
    Public Function Ft_Acc_TBB5單號(ByVal tb As String, ByVal no1 As String, ByVal col As String) As String
        If col = "" Then col = If(tb = "TBB009", "C43", If(tb = "TBB018", "C11", "C13"))
        Return "(select * from TBB005 where A03=(select " & col & " from " & tb & " where A01=" & SqlInsert(no1, False) & "))"
    End Function

    ''' <summary>"" when receipt A01 may still be changed or removed, else why not (a payment TBB101AP holds it).</summary>
    Public Function ChackDataDelete_AppItemInOut(ByVal formName As String, ByVal A01 As String, ByVal A02 As Object, ByVal payText As String) As String
        If A01.Trim = "" OrElse A01 = fw("自動編號") OrElse A01 = "自動編號" Then Return ""
        Dim pay As String = SqlP_Get(AdoConn1, "select A01 from TBB101AP where C01=?", A01.Trim)
        Return If(pay = "", "", fw("此單已有付款單:") & pay & " " & payText & vbCrLf2 & fw("無法修改.刪除,請先刪除付款單。"))
    End Function

    '--- 配對折扣 (paired sets, TBA011PrX: A01 set, A02 member, A03 D service/B product, C01 price (C03 B) or %, C04 quantity) ---
    ''' <summary>Lines without a list price keep their present one as it.</summary>
    Private Function comp_set2(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef msgx As String) As Boolean
        For Each t As Object() In {New Object() {"A", mydt2}, New Object() {"B", mydt3}}
            For Each r As DataRow In CType(t(1), DataTable).Rows
                If CDBL_X(r("DefAmt")) = 0 Then r("DefAmt") = CDBL_X(r(SaleCol(t(0), "price")))
            Next
        Next
        Return True
    End Function
    Private Function CompFree(ByVal type1 As String, ByVal r As DataRow) As Boolean
        Dim cols() As String = If(type1 = "A", {"C19", "C18", "C15"}, {"C17", "C12", "C11", "C10"})
        Return Trim(r("C01") & "") <> "" AndAlso cols.All(Function(c) Trim(r(c) & "") = "")
    End Function
    ''' <summary>Free lines of one item at one price and % are joined into one, so the sets are matched on whole quantities.</summary>
    Private Function comp_add_set1(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef msgx As String) As Boolean
        For Each t As Object() In {New Object() {"A", mydt2}, New Object() {"B", mydt3}}
            Dim tb As DataTable = t(1), type1 As String = t(0), seen As New Dictionary(Of String, DataRow)
            For i As Integer = tb.Rows.Count - 1 To 0 Step -1
                Dim r As DataRow = tb.Rows(i)
                If Not CompFree(type1, r) Then Continue For
                Dim k As String = Trim(r("C01") & "") & "|" & CDBL_X(r(SaleCol(type1, "price"))) & "|" & CDBL_X(r(SaleCol(type1, "pct")))
                If seen.ContainsKey(k) Then
                    r(SaleCol(type1, "qty")) = CDBL_X(r(SaleCol(type1, "qty"))) + CDBL_X(seen(k)(SaleCol(type1, "qty")))
                    SaleLineAmount(type1, r)
                    tb.Rows.Remove(seen(k))
                End If
                seen(k) = r
            Next
        Next
        Return True
    End Function
    ''' <summary>
    ''' Each set of comp is formed as many whole times (prono: prono1 set, times1 times) as the free lines allow; the lines used
    ''' take the set's price, its tag and name, and a line used in part is split.
    ''' </summary>
    Private Function comp_set3(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef comp As DataTable, ByRef prono As DataTable, ByRef msgx As String,
                               ByRef ComboC05 As ComboBox, ByRef DataGridView1 As DataGridView, ByRef DataGridView2 As DataGridView, ByVal ItemColImage As Integer,
                               ByVal By倉庫代號 As String, ByVal bydec匯率 As Decimal) As Boolean
        Dim dtA As DataTable = mydt2, dtB As DataTable = mydt3
        For Each setId As String In comp.AsEnumerable.Select(Function(x) Trim(x("A01") & "")).Distinct.ToList
            Dim members() As DataRow = comp.Select("A01='" & setId.Replace("'", "''") & "'")
            Dim Lines = Function(m As DataRow) If(Trim(m("A03") & "") = "D", dtA, dtB).AsEnumerable.Where(
                Function(r) CompFree(If(Trim(m("A03") & "") = "D", "A", "B"), r) AndAlso Trim(r("C01") & "") = Trim(m("A02") & "")).ToList
            Dim Need = Function(m As DataRow) Math.Max(1, CDBL_X(m("C04")))
            Dim times As Double = members.Min(Function(m) Math.Floor(Lines(m).Sum(Function(r) CDBL_X(r(SaleCol(If(Trim(m("A03") & "") = "D", "A", "B"), "qty")))) / Need(m)))
            If times < 1 Then Continue For
            prono.Rows.Add(setId, times.ToString)
            For Each m As DataRow In members
                Dim type1 As String = If(Trim(m("A03") & "") = "D", "A", "B"), left As Double = Need(m) * times
                For Each r As DataRow In Lines(m)
                    If left <= 0 Then Exit For
                    Dim q As Double = CDBL_X(r(SaleCol(type1, "qty")))
                    If q > left Then
                        Dim rest As DataRow = r.Table.NewRow
                        rest.ItemArray = r.ItemArray
                        rest(SaleCol(type1, "qty")) = q - left
                        SaleLineAmount(type1, rest)
                        r.Table.Rows.InsertAt(rest, r.Table.Rows.IndexOf(r) + 1)
                        q = left
                    End If
                    left -= q
                    r(SaleCol(type1, "qty")) = q
                    r(SaleCol(type1, "price")) = If(Trim(m("C03") & "") = "B", CDBL_X(m("C01")), RoundS(CDBL_X(r("DefAmt")) * CDBL_X(m("C01")) / 100, PuC748))
                    r(SaleCol(type1, "pct")) = "100"
                    r(SaleCol(type1, "set")) = setId
                    r(SaleCol(type1, "memo")) = pub_配對折扣 & "[" & Trim(m("name") & "") & "]"
                    SaleLineAmount(type1, r)
                Next
                m("bingo1") = times : m("bingo2") = "Y"
            Next
        Next
        Return True
    End Function
    ''' <summary>msgx tells which sets were formed and how often.</summary>
    Private Function comp_set5(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef comp As DataTable, ByRef msgx As String) As Boolean
        msgx = String.Join(vbCrLf, comp.Select("bingo2='Y'").Select(Function(m) Trim(m("name") & "") & " x" & m("bingo1")).Distinct)
        Return True
    End Function

    '--- receipts (TBB014 head: C02 supplier, C18 site; TBB015 lines: C01 item, C04 quantity, C05 price) ---
    ''' <summary>A receipt may be taken back for saving again or removal only while no payment holds it.</summary>
    Public Function ItemInCanCelUp(ByVal formName As String, ByVal no As String, ByVal store As Object, ByRef errMsg As String) As Boolean
        errMsg = ChackDataDelete_AppItemInOut(formName, no, store, "")
        Return errMsg = ""
    End Function
    ''' <summary>The supplier's items (TBA006Item: A01 supplier, A02 item, C01 last price) take the lines of receipt no.</summary>
    Public Function ItemInUpdate(ByVal formName As String, ByVal wh As String, ByVal no As String, ByVal store As Object, ByVal day As String, ByVal supplier As String,
                                 ByRef errMsg As String, Optional ByVal taxFlag As String = "", Optional ByVal memo As String = "") As Boolean
        Try
            For Each r As DataRow In SqlP_Table(AdoConn1, "select C01,max(C05) from TBB015 where A01=? group by C01", no).Rows
                If SqlP_Exec(AdoConn1, "update TBA006Item set C01=? where A01=? and A02=?", CDBL_X(r(1)), supplier.Trim, Trim(r(0) & "")) = 0 Then
                    SqlP_Exec(AdoConn1, "insert into TBA006Item (A01,A02,C01) values (?,?,?)", supplier.Trim, Trim(r(0) & ""), CDBL_X(r(1)))
                End If
            Next
            Return True
        Catch ex As Exception
            errMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Whether changing (mode pub_Update) or removing document no of tb (TBB014 receipt, TBB107 transfer) would take the stock
    ''' of the site its goods went into below zero; msg names the items, "" when none. True once checked.
    ''' </summary>
    Public Function fun_CkStackedit(ByRef DB As EZTSlogic.ClassDB, ByVal tb As String, ByVal no As String, ByVal mode As String, ByRef msg As String,
                                    Optional ByVal logKind As String = "") As Boolean
        msg = ""
        Dim sql As String = If(tb = "TBB107", "select b.C01,sum(b.C02) as Q,a.C03 as WH from TBB107 a inner join TBB108 b on a.A01=b.A01 where a.A01=? group by b.C01,a.C03",
                                               "select b.C01,sum(b.C04) as Q,a.C18 as WH from TBB014 a inner join TBB015 b on a.A01=b.A01 where a.A01=? group by b.C01,a.C18")
        Try
            For Each r As DataRow In SqlP_Table(DB, sql, no).Rows
                Dim stock As Double = CDBL_X(SqlP_Get(DB, "select sum(C01) from TBB005 where A01=? and A03=?", Trim(r("C01") & ""), Trim(r("WH") & "")))
                If stock < CDBL_X(r("Q")) Then msg &= Trim(r("C01") & "") & fw(" 庫存:") & stock & fw(" 單據數量:") & CDBL_X(r("Q")) & vbCrLf
            Next
            If msg <> "" Then msg = fw("庫存不足，無法") & If(mode = pub_Update, fw("修改"), fw("刪除")) & ":" & vbCrLf & msg
            Return True
        Catch ex As Exception
            msg = ex.Message
            Return False
        End Try
    End Function
End Module
