' The sale promotion engine (多元折扣 kept by frmCostFeedback5/6 in TBA160..TBA165) and the prepayment balance (helper G3).
Partial Module Fun_Appdef
    ''' <summary>
    ''' Applies the promotions in force (TBA160: C02..C03 dates, C04..C10 Monday..Sunday, C11 "Y" void, C14 the kind) on day at store wh
    ''' for customer cust to the item lines mydt3. What an earlier run gave goes first: its lines (DisDelID) and its prices (DisCode with
    ''' DisType A/B/C). Each promotion takes the lines not yet taken of its items or categories (TBA164 C01 A/B, C02 code, C03 set size,
    ''' C05 red A / blue B label) and counts them: quantity (C14 "" and the "any" kinds D/E), amount (F) or whole sets (B/C). The highest
    ''' tier reached (TBA165: C01 threshold, or C19 red and C20 blue counts) prices its lines (C03 basis A unit / C total, C02 type A special
    ''' price / B less / C percent of C04), makes the C18 cheapest units of the sale free (C17 "Y"), and gives its gifts (C05/C06, C07/C08,
    ''' C09/C10) as lines of dtFree for SaleItemAddfree. The threshold kinds ("" and F) price and count labels only at the POS (byPOS), as
    ''' their setup form says. rMsg tells why it failed.
    ''' </summary>
    Public Function fun_折扣活動(ByRef DB As EZTSlogic.ClassDB, ByRef mydt3 As DataTable, ByRef dtFree As DataTable, ByVal day As String, ByVal wh As Object,
                             ByVal cust As String, ByRef rMsg As String, Optional ByVal byPOS As Boolean = False) As Boolean
        rMsg = ""
        Dim t3 As DataTable = mydt3, free As DataTable = dtFree, dd As Date
        Dim S = Function(r As DataRow, c As String) If(r.Table.Columns.Contains(c), Trim(r(c) & ""), "")
        Dim priced = Function(r As DataRow) {"A", "B", "C"}.Contains(S(r, "DisType"))
        Dim note As String = fw("多元折扣")
        Try
            If Not t3.Columns.Contains("DisCode") OrElse Not t3.Columns.Contains("DisDelID") Then Return True
            For i As Integer = t3.Rows.Count - 1 To 0 Step -1
                Dim r As DataRow = t3.Rows(i)
                If r.RowState = DataRowState.Deleted OrElse S(r, "DisCode") = "" Then Continue For
                If S(r, "DisDelID") <> "" Then t3.Rows.Remove(r) : Continue For
                If priced(r) Then
                    r("C06") = 100 : r("C04") = RoundS(CDBL_X(r("C03")) * CDBL_X(r("C02")), intRound_金額) : r("DisType") = ""
                    If InStr_fw(S(r, "C11"), note) <> 0 Then r("C11") = ""
                End If
                r("DisCode") = ""
            Next
            If Not Date.TryParse(day, dd) Then Return True
            Dim sDay As String = dd.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
            Dim custType As String = If(Trim(cust & "") = "", "", SqlP_Get(DB, "select C42 from TBA037 where A01=?", cust.Trim))
            Dim lines As List(Of DataRow) = t3.AsEnumerable.Where(Function(r) r.RowState <> DataRowState.Deleted AndAlso S(r, "C01") <> "" AndAlso
                S(r, "DisType") <> "Y" AndAlso {pub_贈品, pub_加購品, pub_手動折扣}.All(Function(m) InStr_fw(S(r, "C11"), m) = 0)).ToList
            Dim kind As New Dictionary(Of String, String)
            For Each r In lines
                If Not kind.ContainsKey(S(r, "C01")) Then kind(S(r, "C01")) = SqlP_Get(DB, "select C04 from TBA011 where A01=?", S(r, "C01"))
            Next
            For Each p As DataRow In SqlP_Table(DB, "select * from TBA160 where (C11 is null or C11<>'Y') and C14 in (?,'B','C','D','E') order by A01",
                                                If(PuC957 = "B", "", "F")).Rows
                Dim a01 As String = Trim(p("A01") & ""), pk As String = Trim(p("C14") & ""), five As Boolean = pk = "" OrElse pk = "F"
                If (S(p, "C02") <> "" AndAlso sDay < S(p, "C02")) OrElse (S(p, "C03") <> "" AndAlso sDay > S(p, "C03")) Then Continue For
                Dim wk As List(Of Boolean) = Enumerable.Range(4, 7).Select(Function(n) S(p, "C" & n.ToString("00")) = "Y").ToList
                If wk.Contains(True) AndAlso Not wk((CInt(dd.DayOfWeek) + 6) Mod 7) Then Continue For
                If Not (pri_活動限制(DB, "TBA161", a01, sDay) AndAlso pri_活動限制(DB, "TBA162", a01, wh & "") AndAlso pri_活動限制(DB, "TBA163", a01, custType)) Then Continue For
                Dim items As List(Of DataRow) = SqlP_Table(DB, "select C01,C02,C03,C05 from TBA164 where A01=?", a01).AsEnumerable.ToList
                Dim hit = Function(e As DataRow, r As DataRow) If(S(e, "C01") = "B", kind(S(r, "C01")), S(r, "C01")) = S(e, "C02")
                Dim mine As List(Of DataRow) = lines.Where(Function(r) S(r, "DisCode") = "" AndAlso items.Any(Function(e) hit(e, r))).ToList
                If mine.Count = 0 Then Continue For
                Dim M = Function(rs As IEnumerable(Of DataRow)) rs.Sum(Function(r) CDBL_X(r(If(pk = "F", "C04", "C02"))))
                Dim lab = Function(l As String) M(mine.Where(Function(r) items.Any(Function(e) hit(e, r) AndAlso S(e, "C05") = l)))
                Dim measure As Double = If(pk = "B" OrElse pk = "C", items.Min(Function(e) Math.Floor(M(mine.Where(Function(r) hit(e, r))) / Math.Max(1, CDBL_X(e("C03"))))), M(mine))
                Dim labelled As Boolean = items.Any(Function(e) S(e, "C05") <> "")
                If labelled AndAlso five AndAlso Not byPOS Then Continue For
                Dim tier As DataRow = SqlP_Table(DB, "select * from TBA165 where A01=? order by C01 desc", a01).AsEnumerable.FirstOrDefault(
                    Function(t) CDBL_X(t("C01")) > 0 AndAlso If(labelled, lab("A") >= CDBL_X(t("C19")) AndAlso lab("B") >= CDBL_X(t("C20")), measure >= CDBL_X(t("C01"))))
                If tier Is Nothing Then Continue For
                Dim memo As String = note & "[" & S(p, "C01") & "]", ty As String = If(five AndAlso Not byPOS, "", S(tier, "C02"))
                Dim basis As String = S(tier, "C03"), v As Double = CDBL_X(tier("C04"))
                For Each r In mine : r("DisCode") = a01 : Next
                If ty <> "" AndAlso (basis = "A" OrElse basis = "C") Then
                    Dim total As Double = mine.Sum(Function(r) CDBL_X(r("C04")))
                    Dim left As Double = RoundS(Math.Max(0, Math.Min(total, If(ty = "A", v, If(ty = "B", total - v, total * v / 100)))), intRound_金額), whole As Double = left
                    For i As Integer = 0 To mine.Count - 1
                        Dim r As DataRow = mine(i), price As Double = CDBL_X(r("C03")), amt As Double
                        If basis = "A" Then
                            amt = RoundS(Math.Max(0, If(ty = "A", v, If(ty = "B", price - v, price * v / 100))) * CDBL_X(r("C02")), intRound_金額)
                        Else
                            amt = If(i = mine.Count - 1 OrElse total = 0, left, RoundS(CDBL_X(r("C04")) * whole / total, intRound_金額))
                            left -= amt
                        End If
                        pri_活動價(r, amt, ty, memo)
                    Next
                End If
                If S(tier, "C17") = "Y" AndAlso (byPOS OrElse Not five) Then
                    Dim n As Double = CDBL_X(tier("C18"))
                    For Each r In lines.Where(Function(x) Not priced(x) AndAlso CDBL_X(x("C03")) > 0).OrderBy(Function(x) CDBL_X(x("C03"))).ToList
                        If n <= 0 Then Exit For
                        Dim k As Double = Math.Min(n, CDBL_X(r("C02")))
                        n -= k : r("DisCode") = a01
                        pri_活動價(r, RoundS(Math.Max(0, CDBL_X(r("C04")) - CDBL_X(r("C03")) * k), intRound_金額), "C", memo)
                    Next
                End If
                For Each g As Integer In {5, 7, 9}
                    Dim code As String = S(tier, "C" & g.ToString("00")), q As Double = CDBL_X(tier("C" & (g + 1).ToString("00")))
                    Dim it As DataTable = If(code = "" OrElse q <= 0, New DataTable, SqlP_Table(DB, "select C01,C04,C09 from TBA011 where A01=?", code))
                    If it.Rows.Count = 0 Then Continue For
                    Dim f As DataRow = free.NewRow
                    For Each c As DataColumn In free.Columns
                        Dim tc As TypeCode = Type.GetTypeCode(c.DataType)
                        If tc = TypeCode.String Then f(c) = "" Else If tc >= TypeCode.SByte AndAlso tc <= TypeCode.Decimal Then f(c) = 0
                    Next
                    For Each nv In {({"G2D", "DL"}), ({"C01", code}), ({"C01Name", S(it.Rows(0), "C01")}), ({"C02", q}), ({"C03", 0}), ({"C04", 0}), ({"C06", 0}), ({"DefAmt", CDBL_X(it.Rows(0)("C09"))}),
                                    ({"kindid", S(it.Rows(0), "C04")}), ({"C11", pub_贈品 & memo}), ({"C13", ctime4(t3.Rows.Count + free.Rows.Count + 1, "")}),
                                    ({"DisCode", a01}), ({"DisDelID", a01})}
                        If free.Columns.Contains(nv(0)) Then f(nv(0)) = nv(1)
                    Next
                    free.Rows.Add(f)
                Next
            Next
            Return True
        Catch ex As Exception
            rMsg = fw("多元折扣處理錯誤!!") & vbCrLf2 & ex.Message
            Return False
        End Try
    End Function
    ''' <summary>True when the promotion a01 names no values in tb (TBA161 days, TBA162 stores, TBA163 customer types) or names v.</summary>
    Private Function pri_活動限制(ByRef DB As EZTSlogic.ClassDB, ByVal tb As String, ByVal a01 As String, ByVal v As String) As Boolean
        Dim dt As DataTable = SqlP_Table(DB, "select C01 from " & tb & " where A01=?", a01)
        Return dt.Rows.Count = 0 OrElse dt.AsEnumerable.Any(Function(x) Trim(x(0) & "") = v.Trim)
    End Function
    ''' <summary>Line r at amount amt, its percent C06 following, marked with the discount type and the promotion's note.</summary>
    Private Sub pri_活動價(ByVal r As DataRow, ByVal amt As Double, ByVal ty As String, ByVal memo As String)
        Dim full As Double = CDBL_X(r("C03")) * CDBL_X(r("C02"))
        r("C04") = amt : r("C06") = If(full = 0, 0, RoundS(amt / full * 100, 2)) : r("DisType") = ty : r("C11") = memo
    End Sub

    ''' <summary>
    ''' The balance of prepayment A01 kept in TBB183.C10 (written 0 with the prepayment) moves by bySign times its amount C06: -1 before
    ''' the prepayment is changed or deleted, +1 after it is saved. rAmt gets the amount; False with rMsg.
    ''' </summary>
    Public Function fun_預付貨款餘額異動(ByRef DB As EZTSlogic.ClassDB, ByVal bySign As Integer, ByVal A01 As String, ByRef rAmt As Decimal, ByRef rMsg As String) As Boolean
        Try
            rAmt = CDec(CDBL_X(SqlP_Get(DB, "select C06 from TBB183 where A01=?", Trim(A01 & ""))))
            SqlP_Exec(DB, "update TBB183 set C10=" & Ft_IIF_Isnull("C10", "0") & "+? where A01=?", bySign * rAmt, Trim(A01 & ""))
            Return True
        Catch ex As Exception
            rMsg = ex.Message
            Return False
        End Try
    End Function
End Module
