Partial Module Fun_App10
    ''' <summary>value rounded half away from zero to n decimals (to a whole number when bolInt).</summary>
    Public Function FRd_9Q(ByVal value As Object, ByVal n As Integer, Optional ByVal bolInt As Boolean = False) As Double
        Return Math.Round(CDBL_X(value), If(bolInt, 0, Math.Max(0, n)), MidpointRounding.AwayFromZero)
    End Function
    ''' <summary>Now as yyyy/MM/dd HH:mm:ss.</summary>
    Public Function dayHms() As String
        Return Fun_Days.getDay_yyyy_MM_dd_HH_mm_ss()
    End Function

    ' Members of Fun_App10 that its pieces and the forms call.
    ''' <summary>The part of a date difference that Ft_datediff counts (3 = days, as Fun_App10.4 passes it to MLogin.Ft_datediff).</summary>
    Public Enum Mssql_Filed_datediff
        DateDiff_Year = 1
        DateDiff_Month = 2
        DateDiff_Day = 3
    End Enum
    ''' <summary>dFirst becomes n months before day (with bolWhole the first of that month), dEnd the day itself.</summary>
    Public Sub month_between(ByVal day As Object, ByVal n As Integer, ByRef dFirst As String, ByRef dEnd As String, Optional ByVal bolWhole As Boolean = False)
        Dim d As Date = DateAdd(DateInterval.Month, -n, CDate(day))
        dFirst = If(bolWhole, New Date(d.Year, d.Month, 1), d).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
        dEnd = CDate(day).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
    End Sub

    ' A form's query "select ... from ... where ... order by ..." taken apart, so that a form can
    ' widen its where part and put the order back after it.
    Private Function SqlPart(ByVal sql As String, ByVal part As Integer) As String
        Dim u As String = sql.ToLower
        Dim f As Integer = u.IndexOf(" from ")
        Dim o As Integer = u.LastIndexOf(" order by ")
        If o < 0 Then o = sql.Length
        Dim w As Integer = u.LastIndexOf(" where ", o)
        If f < 0 Then f = 0
        If w < f Then w = o
        Select Case part
            Case 0 : Return sql.Substring(f, w - f)
            Case 1 : Return sql.Substring(w, o - w)
            Case Else : Return sql.Substring(o)
        End Select
    End Function
    Public Function Pub_SetWhereStr_from(ByVal sql As String) As String
        Return SqlPart(sql, 0)
    End Function
    Public Function Pub_SetWhereStr_where(ByVal sql As String) As String
        Return SqlPart(sql, 1)
    End Function
    Public Function Pub_SetWhereStr_order(ByVal sql As String) As String
        Return SqlPart(sql, 2)
    End Function

    ' The coupon check of the sale.
    ''' <summary>
    ''' Coupon by折價卷碼 (its first 4 characters name the scheme in TBA112) may be used on by消費日期 for by消費金額 with the
    ''' services (mydt1) and products (mydt2) sold: not void (C15), not used before (TBB111), inside its days (C08: C09~C10) and
    ''' weekdays (C06: C07, Sunday 1), the amount reaching C04, and with C14 "N" some line among its items (TBA112ITEM.A02).
    ''' </summary>
    Public Function fun_CoupTBB009Chack(ByRef DB As EZTSlogic.ClassDB, ByVal by折價卷碼 As String, ByVal by消費日期 As String, ByVal by消費金額 As String,
                                        ByVal mydt1 As DataTable, ByVal mydt2 As DataTable, ByRef ErrMessage As String) As Boolean
        Dim code As String = by折價卷碼.Trim
        Dim dt As DataTable = SqlP_Table(DB, "select C04,C06,C07,C08,C09,C10,C14,C15 from TBA112 where A01=?", Left(code, 4))
        If dt.Rows.Count = 0 Then ErrMessage = fw("無此折價券相關資料，") : Return False
        Dim r As DataRow = dt.Rows(0), used As String = SqlP_Get(DB, "select A02 from TBB111 where A01=?", code)
        Dim rowCodes = Function(t As DataTable) If(t Is Nothing, New List(Of String), t.AsEnumerable.SelectMany(
            Function(x) {Trim(x("C01") & ""), If(t.Columns.Contains("kindid"), Trim(x("kindid") & ""), "")}).ToList)
        If Trim(r("C15") & "") = "Y" Then
            ErrMessage = fw("折價券已失效，")
        ElseIf used <> "" Then
            ErrMessage = fw("折價券已使用，銷售單號:") & used
        ElseIf Trim(r("C08") & "") = "Y" AndAlso (by消費日期 < Trim(r("C09") & "") OrElse (Trim(r("C10") & "") <> "" AndAlso by消費日期 > Trim(r("C10") & ""))) Then
            ErrMessage = fw("折價券不在使用期間，") & Trim(r("C09") & "") & "~" & Trim(r("C10") & "")
        ElseIf Trim(r("C06") & "") = "Y" AndAlso Not Split(Trim(r("C07") & ""), ",").Contains(CStr(Weekday(CDate(by消費日期)))) Then
            ErrMessage = fw("折價券今日不可使用，")
        ElseIf CDBL_X(by消費金額) < CDBL_X(r("C04")) Then
            ErrMessage = fw("消費金額須滿") & FormatRound(r("C04"), False, False) & fw("元，")
        ElseIf Trim(r("C14") & "") = "N" AndAlso Not SqlP_Table(DB, "select A02 from TBA112ITEM where A01=?", Left(code, 4)).AsEnumerable.Any(
                Function(x) rowCodes(mydt1).Concat(rowCodes(mydt2)).Contains(Trim(x("A02") & ""))) Then
            ErrMessage = fw("無折價券限制的項目，")
        Else
            Return True
        End If
        Return False
    End Function

    ' Stock (TBB005: A01 item, A02, A03 site, C01 quantity; TBB005GS the same per batch A04..A07) moved by a document's lines.
    ''' <summary>Head table, its site column(s) (out, in for transfers), and the item and quantity columns of the lines of kind.</summary>
    Private Function StockKind(ByVal kind As String) As String()
        Select Case kind.ToUpper
            Case "TBB015", "TBB015U", "TBB015D", "TBB015BOM", "TBB015GS" : Return {"TBB014", "C18", "", "C01", "C04"}
            Case "TBB011", "TBB011GS" : Return {"TBB009", "C43", "", "C01", "C02"}
            Case "TBB011R", "TBB011RGS" : Return {"TBB009R", "C43", "", "C01", "C02"}
            Case "TBB019", "TBB019GS" : Return {"TBB018", "C11", "", "C02", "C04"}
            Case "TBB021", "TBB021GS" : Return {"TBB020", "C10", "", "C02", "C04"}
            Case "TBB017", "TBB017GS" : Return {"TBB016", "C13", "", "C01", "C03"}
            Case "TBB108", "TBB108GS" : Return {"TBB107", "C02", "C03", "C01", "C02"}
            Case "TBB007", "TBB007GS" : Return {"TBB006", "C13", "", "C01", "C02"}
        End Select
        Return Nothing
    End Function
    ''' <summary>
    ''' Stock after document no (store A02) of kind: each line's quantity times sign is added at the document's site (and taken
    ''' from the in-site of a transfer). A receipt or return in (+1) or out (-1), a sale or issue taken back (+1) or made (-1).
    ''' The lines are read from table lines (a work table while saving).
    ''' </summary>
    Public Function fun_whstock(ByRef DB As EZTSlogic.ClassDB, ByVal kind As String, ByVal lines As String, ByVal bolAll As Boolean, ByVal sign As Integer,
                                ByVal no As String, ByVal A02 As String, ByRef errMessage As String) As Boolean
        Dim k() As String = StockKind(kind)
        If k Is Nothing Then errMessage = fw("庫存更新參數錯誤:") & kind : Return False
        Try
            Dim h As DataTable = SqlP_Table(DB, "select " & k(1) & If(k(2) = "", "", "," & k(2)) & " from " & k(0) & " where A01=?", no)
            If h.Rows.Count = 0 Then Return True
            Dim sql As String = "select " & k(3) & ",sum(" & k(4) & ") from " & lines & " where A01=?" & If(A02 = "", "", " and A02=?") & " group by " & k(3)
            For Each r As DataRow In SqlP_Table(DB, sql, If(A02 = "", {no}, {no, A02})).Rows
                For s As Integer = 0 To h.Columns.Count - 1
                    StockAdd(DB, "TBB005", {Trim(r(0) & ""), "A", Trim(h.Rows(0)(s) & "")}, If(s = 0, sign, -sign) * CDBL_X(r(1)))
                Next
            Next
            Return True
        Catch ex As Exception
            errMessage = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>As fun_whstock per batch: the batch lines (GS: C01 item, C02 site, C03..C06 batch keys, C07 quantity) of document no; day stamps the rows changed.</summary>
    Public Function fun_whstock_GS(ByRef DB As EZTSlogic.ClassDB, ByVal kind As String, ByVal lines As String, ByVal day As String, ByVal sign As Integer,
                                   ByVal no As String, ByRef errMessage As String) As Boolean
        Dim k() As String = StockKind(kind)
        If k Is Nothing Then errMessage = fw("庫存更新參數錯誤:") & kind : Return False
        Try
            Dim inWh As String = If(k(2) = "", "", SqlP_Get(DB, "select " & k(2) & " from " & k(0) & " where A01=?", no))
            For Each r As DataRow In SqlP_Table(DB, "select C01,C02,C03,C04,C05,C06,sum(C07) from " & lines & " where A01=? group by C01,C02,C03,C04,C05,C06", no).Rows
                Dim key = Function(wh As String) New Object() {Trim(r(0) & ""), "A", wh, Trim(r(2) & ""), Trim(r(3) & ""), Trim(r(4) & ""), Trim(r(5) & "")}
                StockAdd(DB, "TBB005GS", key(Trim(r(1) & "")), sign * CDBL_X(r(6)), day)
                If inWh <> "" Then StockAdd(DB, "TBB005GS", key(inWh), -sign * CDBL_X(r(6)), day)
            Next
            Return True
        Catch ex As Exception
            errMessage = ex.Message
            Return False
        End Try
    End Function
    Private Sub StockAdd(ByRef DB As EZTSlogic.ClassDB, ByVal tb As String, ByVal key() As Object, ByVal qty As Double, Optional ByVal day As String = "")
        If qty = 0 Then Return
        Dim cols() As String = {"A01", "A02", "A03", "A04", "A05", "A06", "A07"}.Take(key.Length).ToArray
        Dim where As String = String.Join(" and ", cols.Select(Function(c) c & "=?"))
        Dim stamp As String = If(tb = "TBB005GS", ",C02=?", "")
        If SqlP_Exec(DB, "update " & tb & " set C01=C01+?" & stamp & " where " & where, New Object() {qty}.Concat(If(stamp = "", {}, {day})).Concat(key).ToArray) = 0 Then
            SqlP_Exec(DB, "insert into " & tb & " (" & String.Join(",", cols) & ",C01" & If(stamp = "", ",C03,C04,C05", ",C02") & ") values (" &
                      String.Join(",", cols.Select(Function(c) "?")) & ",?" & If(stamp = "", ",0,0,0", ",?") & ")", key.Concat({qty}).Concat(If(stamp = "", {}, {day})).ToArray)
        End If
    End Sub

    ' Write-off after a batch receipt, and what each kind of batch line settles.
    ''' <summary>The document table and column that a batch receipt line (TBB101, C04 kind) raises by its amount: a sale (銷貨收入)
    ''' TBB009.C38, a purchase return refunded (進貨退回) TBB016.C12, an other income (其他收入) TBB171.C09, an order's deposit (訂單訂金) TBB009L.C92.</summary>
    Public Function fun_收款沖帳欄(ByRef DB As EZTSlogic.ClassDB, ByVal kind As String) As String()
        If kind = DB.puAllPay_InCode_銷貨收入 Then Return {"TBB009", "C38"}
        If kind = DB.puAllPay_InCode_進貨退回 Then Return {"TBB016", "C12"}
        If kind = DB.puAllPay_InCode_其他收入 Then Return {"TBB171", "C09"}
        Return If(kind = DB.puAllPay_InCode_訂單訂金, {"TBB009L", "C92"}, Nothing)
    End Function
    ''' <summary>As fun_收款沖帳欄 for a batch payment line (TBB101AP): a purchase (A) TBB014.C17, a sales return refunded (B) TBB009R.C38,
    ''' an other expense (D) TBB167.C09, a purchase order's deposit (採購訂金) TBB022.C29.</summary>
    Public Function fun_付款沖帳欄(ByRef DB As EZTSlogic.ClassDB, ByVal kind As String) As String()
        If kind = "A" Then Return {"TBB014", "C17"}
        If kind = "B" Then Return {"TBB009R", "C38"}
        If kind = "D" Then Return {"TBB167", "C09"}
        Return If(kind = DB.puAllPay_OutCode_採購訂金, {"TBB022", "C29"}, Nothing)
    End Function
    ''' <summary>
    ''' After a batch receipt (kind A) is copied from its work tables, which its callers drop only after this call: each document that a
    ''' line of the batch collects (TBB101Temp: C01 document, C03 amount, C04 kind) has what it took raised by the line (fun_收款沖帳欄),
    ''' and each sales return set off (TBB106Temp) its C38, as the receipt list's 刪除 takes them back. money is the receipt's cash (a
    ''' wallet settlement's sale amount): it names no document, the lines carry each document's share.
    ''' </summary>
    Public Function fun_應收整批沖帳(ByRef DB As EZTSlogic.ClassDB, ByVal kind As String, ByVal money As String, ByRef errMessage As String) As Boolean
        Try
            For Each r As DataRow In SqlP_Table(DB, "select C04,C01,sum(C03) from " & Ft_TableTemp("TBB101Temp") & " group by C04,C01").Rows
                Dim t() As String = fun_收款沖帳欄(DB, Trim(r(0) & ""))
                If t IsNot Nothing Then SqlP_Exec(DB, "update " & t(0) & " set " & t(1) & "=" & Ft_IIF_Isnull(t(1), "0") & "+? where A01=?", CDBL_X(r(2)), Trim(r(1) & ""))
            Next
            For Each r As DataRow In SqlP_Table(DB, "select C01,sum(C03) from " & Ft_TableTemp("TBB106Temp") & " group by C01").Rows
                SqlP_Exec(DB, "update TBB009R set C38=" & Ft_IIF_Isnull("C38", "0") & "+? where A01=?", CDBL_X(r(1)), Trim(r(0) & ""))
            Next
            Return True
        Catch ex As Exception
            errMessage = ex.Message
            Return False
        End Try
    End Function
End Module
