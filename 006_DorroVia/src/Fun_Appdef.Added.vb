Partial Module Fun_Appdef
    ''' <summary>
    ''' The voucher of prepayment by單號 (TBB183): the prepayment C06, input tax C07 and remittance fee C08 on the debit side; what was
    ''' paid, in cash (C05 "A") or from the bank, on the credit side.
    ''' </summary>
    Public Function fun_傳票_預付貨款_Add(ByRef DB As EZTSlogic.ClassDB, ByVal by單號 As String, ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        Return fun_傳票_預收付(DB, "TBB183", DB.puACC_InCode_預付貨款單, "預付貨款單號:", by單號, ref傳票編碼, errMessage)
    End Function
    ''' <summary>
    ''' The voucher of advance receipt by單號 (TBB187): what was received, in cash (C05 "A") or into the bank, and the fee C08 on the
    ''' debit side; the advance C06 and output tax C07 on the credit side.
    ''' </summary>
    Public Function fun_傳票_預收貨款_Add(ByRef DB As EZTSlogic.ClassDB, ByVal by單號 As String, ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        Return fun_傳票_預收付(DB, "TBB187", DB.puACC_InCode_預收貨款單, "預收貨款單號:", by單號, ref傳票編碼, errMessage)
    End Function
    Private Function fun_傳票_預收付(ByRef DB As EZTSlogic.ClassDB, ByVal tb As String, ByVal code As String, ByVal title As String, ByVal by單號 As String, ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        Return fun_傳票_單據(DB, tb, "C01,C03,C05,C06,C07,C08", by單號, "C03", "", code, title,
            Function(x, r, c)
                Dim cash As String = If(Trim(r("C05") & "") = "A", x.puAC_Ce_現金, pub_autoCode_銀行存款)
                If tb = "TBB183" Then
                    Return New List(Of Object()) From {New Object() {x.puAC_Ce_預付貨款, c("C06"), x.puACC_借}, New Object() {x.puAC_Ce_進項稅額, c("C07"), x.puACC_借},
                        New Object() {x.puAC_Ce_整批付款_匯款手續費, c("C08"), x.puACC_借}, New Object() {cash, c("C06") + c("C07") + c("C08"), x.puACC_貸}}
                End If
                Return New List(Of Object()) From {New Object() {cash, c("C06") + c("C07") - c("C08"), x.puACC_借}, New Object() {x.puAC_Ce_整批付款_匯款手續費, c("C08"), x.puACC_借},
                    New Object() {x.puAC_Ce_預收貨款, c("C06"), x.puACC_貸}, New Object() {x.puAC_Ce_營業稅額, c("C07"), x.puACC_貸}}
            End Function, ref傳票編碼, errMessage)
    End Function
    ''' <summary>
    ''' The voucher of document by單號 of table tb, unless the books are not kept (PuC836 "B") or the document is missing: dated its
    ''' C01, at the site in its column whCol (byWhID when whCol is ""), with the lines (account, amount, 借/貸) that lines makes of the
    ''' ClassDB, the document's row (its columns cols) and its amounts (0 for a column the row lacks).
    ''' </summary>
    Private Function fun_傳票_單據(ByRef DB As EZTSlogic.ClassDB, ByVal tb As String, ByVal cols As String, ByVal by單號 As String, ByVal whCol As String, ByVal byWhID As String,
                                 ByVal code As String, ByVal title As String, ByVal lines As Func(Of EZTSlogic.ClassDB, DataRow, Func(Of String, Double), List(Of Object())),
                                 ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        ref傳票編碼 = ""
        If PuC836 = "B" Then Return True
        Try
            Dim dt As DataTable = SqlP_Table(DB, "select " & cols & " from " & tb & " where A01=?", by單號)
            If dt.Rows.Count = 0 Then Return True
            Dim r As DataRow = dt.Rows(0)
            Dim c As Func(Of String, Double) = Function(k) If(dt.Columns.Contains(k), CDBL_X(r(k)), 0)
            If Not fun_傳票_Post(DB, Trim(r("C01") & ""), If(whCol = "", byWhID, Trim(r(whCol) & "")), code, by單號, title & by單號, lines(DB, r, c), ref傳票編碼, errMessage) Then Throw New Exception(errMessage)
            Return True
        Catch ex As Exception
            errMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>The voucher of payment request by請款單號 (TBB167, lines TBB168: C07 account, C05 amount): each line on the debit side, the total owed to the supplier on the credit side.</summary>
    Public Function fun_傳票_請款單_Add(ByRef DB As EZTSlogic.ClassDB, ByVal by請款單號 As String, ByVal byWhID As String, ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        ref傳票編碼 = ""
        If PuC836 = "B" Then Return True
        Try
            Dim total As Double = 0
            Dim vl As New List(Of Object())
            For Each d As DataRow In SqlP_Table(DB, "select C05,C07 from TBB168 where A01=? order by A02", by請款單號).Rows
                vl.Add(New Object() {Trim(d("C07") & ""), CDBL_X(d("C05")), DB.puACC_借})
                total += CDBL_X(d("C05"))
            Next
            vl.Add(New Object() {DB.puAC_Ce_應付帳款, total, DB.puACC_貸})
            Dim day As String = SqlP_Get(DB, "select C01 from TBB167 where A01=?", by請款單號)
            If Not fun_傳票_Post(DB, day, byWhID, DB.puACC_InCode_請款單, by請款單號, "請款單號:" & by請款單號, vl, ref傳票編碼, errMessage) Then Throw New Exception(errMessage)
            Return True
        Catch ex As Exception
            errMessage = ex.Message
            Return False
        End Try
    End Function

    '--- a sale's (TBB009) or return's (TBB009R) effect on the customer: C04 customer, C01 date, C15 營業收入,
    '--- C25 抵扣儲值, C26 儲值, C47 儲值回饋, C49 消費回饋; its lines TBB011/TBB011R (C10 card sold) and TBB010/TBB010R (C20 card used)
    Private Function DocHead(ByRef DB As EZTSlogic.ClassDB, ByVal tb As String, ByVal A01 As String) As DataRow
        Dim dt As DataTable = SqlP_Table(DB, "select * from " & tb & " where A01=?", A01.Trim)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
    End Function

    ''' <summary>True when the payment rows (C01 amounts) add up to the total.</summary>
    Public Function fun_PayARGridChack(ByVal dt As DataTable, ByVal total As Object) As Boolean
        Dim sum As Double = 0
        For Each r As DataRow In dt.Rows
            If r.RowState <> DataRowState.Deleted AndAlso dt.Columns.Contains("C01") Then sum += CDBL_X(r("C01"))
        Next
        Return Math.Round(sum - CDBL_X(total), 4) = 0
    End Function

    ''' <summary>
    ''' Checks the customer's stored-value account (TBB144 A02 'A', added when missing) against what the
    ''' document uses (C25) and adds (C26, C47, C49); rC24 gets the balance after it. A return (bolReturn)
    ''' works the other way. Without a customer none of them may be used; a short balance sets open_cus.
    ''' </summary>
    Public Function Pro_chackCash(ByRef DB As EZTSlogic.ClassDB, ByVal cust As String, ByVal C14 As String, ByRef rC24 As String,
                                  ByVal C25 As String, ByVal C26 As String, ByVal C47 As String, ByVal C49 As String,
                                  ByRef rMsg As String, ByVal bolReturn As Boolean, ByRef open_cus As Boolean) As Boolean
        rMsg = "" : rC24 = ""
        Dim move As Double = CDBL_X(C26) + CDBL_X(C47) + CDBL_X(C49) - CDBL_X(C25)
        If bolReturn Then move = -move
        If cust.Trim = "" Then
            If CDBL_X(C14) <> 0 OrElse CDBL_X(C25) <> 0 OrElse CDBL_X(C26) <> 0 Then rMsg = fw("使用卡券或儲值，請先輸入顧客。") : open_cus = True : Return False
            Return True
        End If
        Try
            If SqlP_Get(DB, "select A01 from TBB144 where A01=? and A02='A'", cust.Trim) = "" Then
                SqlP_Exec(DB, "insert into TBB144 (A01,A02,C01,C02,C03,C04,C05,C06) values (?,'A','',0,'','',0,'')", cust.Trim)
            End If
            Dim bal As Double = CDBL_X(SqlP_Get(DB, "select C02 from TBB144 where A01=? and A02='A'", cust.Trim)) + move
            If bal < 0 Then
                rMsg = fw("儲值餘額不足") & " " & FormatRound(bal - move, False)
                open_cus = True
                Return False
            End If
            rC24 = bal.ToString
            Return True
        Catch ex As Exception
            rMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Adds sign × (C25 − C26 − C47 − C49) of the document to the customer's stored value; rAmount gets the change.</summary>
    Public Function fun_customerCardChange(ByRef DB As EZTSlogic.ClassDB, ByVal tb As String, ByVal A01 As String, ByVal A02 As Object, ByVal sign As Integer,
                                           ByVal bolOnlyCount As Boolean, ByRef rAmount As Decimal, ByRef rErr As String) As Boolean
        Try
            Dim h As DataRow = DocHead(DB, tb, A01)
            rAmount = 0
            If h Is Nothing OrElse Trim(h("C04") & "") = "" Then Return True
            rAmount = CDec(sign * (CDBL_X(h("C25")) - CDBL_X(h("C26")) - CDBL_X(h("C47")) - CDBL_X(h("C49"))))
            If bolOnlyCount OrElse rAmount = 0 Then Return True
            If SqlP_Exec(DB, "update TBB144 set C02=" & Ft_IIF_Isnull("C02", "0") & "+? where A01=? and A02='A'", rAmount, Trim(h("C04") & "")) = 0 Then
                SqlP_Exec(DB, "insert into TBB144 (A01,A02,C01,C02,C03,C04,C05,C06) values (?,'A','',?,'','',0,'')", Trim(h("C04") & ""), rAmount)
            End If
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Adds sign × the document's C15 to the customer's 累計消費 (TBA037.C35).</summary>
    Public Function fun_customerConsumption(ByRef DB As EZTSlogic.ClassDB, ByVal tb As String, ByVal A01 As String, ByVal A02 As Object, ByVal sign As Integer, ByRef rErr As String) As Boolean
        Try
            Dim h As DataRow = DocHead(DB, tb, A01)
            If h Is Nothing OrElse Trim(h("C04") & "") = "" Then Return True
            SqlP_Exec(DB, "update TBA037 set C35=" & Ft_IIF_Isnull("C35", "0") & "+? where A01=?", sign * CDBL_X(h("C15")), Trim(h("C04") & ""))
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function

    '--- cards (TBA151 card, TBA153 its services A02 and counts C02) the customer holds in TBB147: A01 customer,
    '--- A02 card, A03 service, A04 the sale that sold it, C01 sale date, C02 valid until, C03 count left
    ''' <summary>Cards sold on the sale (TBB011.C10) go into TBB147 (bolApply) or out again.</summary>
    Public Sub CardCustorAdd(ByRef DB As EZTSlogic.ClassDB, ByVal bolApply As Boolean, ByVal A01 As String, ByVal A02 As Object)
        Dim h As DataRow = DocHead(DB, "TBB009", A01)
        If h Is Nothing Then Exit Sub
        SqlP_Exec(DB, "delete from TBB147 where A04=?", A01.Trim)
        If Not bolApply OrElse Trim(h("C04") & "") = "" Then Exit Sub
        Dim dt As DataTable = SqlP_Table(DB, "select a.C10,b.A02,sum(a.C02*b.C02) as Qty from TBB011 a inner join TBA153 b on a.C10=b.A01 where a.A01=? and a.C10<>'' group by a.C10,b.A02", A01.Trim)
        For Each r As DataRow In dt.Rows
            SqlP_Exec(DB, "insert into TBB147 (A01,A02,A03,A04,C01,C02,C03) values (?,?,?,?,?,'',?)",
                      Trim(h("C04") & ""), Trim(r("C10") & ""), Trim(r("A02") & ""), A01.Trim, Trim(h("C01") & ""), CDBL_X(r("Qty")))
        Next
    End Sub
    ''' <summary>Cards sold on the sale are valid for their card's days (TBA151.C02) from the sale date; no days, no limit.</summary>
    Public Sub CardCustorDays(ByRef DB As EZTSlogic.ClassDB, ByVal bolApply As Boolean, ByVal A01 As String, ByVal A02 As Object)
        If Not bolApply Then Exit Sub   'CardCustorAdd(False) has taken the rows out
        For Each r As DataRow In SqlP_Table(DB, "select distinct a.A02,a.C01,b.C02 from TBB147 a inner join TBA151 b on a.A02=b.A01 where a.A04=?", A01.Trim).Rows
            Dim days As Double = CDBL_X(r("C02"))
            If days > 0 AndAlso IsDate(r("C01")) Then
                SqlP_Exec(DB, "update TBB147 set C02=? where A04=? and A02=?", CDate(r("C01")).AddDays(days).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture), A01.Trim, Trim(r("A02") & ""))
            End If
        Next
    End Sub
    ''' <summary>Services paid with a card (TBB010.C20 card, C21 the sale that sold it, C22 count) take their count off TBB147, or give it back.</summary>
    Public Sub CardCustorEDIT(ByRef DB As EZTSlogic.ClassDB, ByVal bolApply As Boolean, ByVal A01 As String, ByVal A02 As Object)
        Dim h As DataRow = DocHead(DB, "TBB009", A01)
        If h Is Nothing OrElse Trim(h("C04") & "") = "" Then Exit Sub
        For Each r As DataRow In SqlP_Table(DB, "select C01,C20,C21,C22 from TBB010 where A01=? and C20<>''", A01.Trim).Rows
            Dim sql As String = "update TBB147 set C03=C03-? where A01=? and A02=? and A03=?"
            Dim qty As Double = If(bolApply, 1, -1) * If(CDBL_X(r("C22")) = 0, 1, CDBL_X(r("C22")))
            If Trim(r("C21") & "") = "" Then
                SqlP_Exec(DB, sql, qty, Trim(h("C04") & ""), Trim(r("C20") & ""), Trim(r("C01") & ""))
            Else
                SqlP_Exec(DB, sql & " and A04=?", qty, Trim(h("C04") & ""), Trim(r("C20") & ""), Trim(r("C01") & ""), Trim(r("C21") & ""))
            End If
        Next
    End Sub
    ''' <summary>A card used on the sale must still be valid on the sale date (TBB147.C02).</summary>
    Public Sub CardCustorEditMaxDay(ByRef DB As EZTSlogic.ClassDB, ByVal bolApply As Boolean, ByVal A01 As String, ByVal A02 As Object)
        If Not bolApply Then Exit Sub
        Dim h As DataRow = DocHead(DB, "TBB009", A01)
        If h Is Nothing OrElse Trim(h("C04") & "") = "" Then Exit Sub
        Dim late As String = SqlP_Get(DB, "select top 1 b.A02 from TBB010 a inner join TBB147 b on a.C20=b.A02 and a.C01=b.A03 where a.A01=? and b.A01=? and b.C02<>'' and b.C02<?",
                                       A01.Trim, Trim(h("C04") & ""), Trim(h("C01") & ""))
        If late <> "" Then Err.Description = fw("卡券已過有效日期:") & late : Err.Raise(1)
    End Sub

    '--- customer points TBB152 (A01, C02 document, C03 customer, C04 valid until, C05 points, C06 used, C07 expired, C11 source) and their use TBB153
    '--- (A01 TBB152 row, A02 seq, C01 source table TBB009/TBB009R, C02 document, C03 date, C04 points, C06 customer)
    ''' <summary>
    ''' Takes amount off the customer's points for the document, soonest expiring first (leReduction: gives back what the
    ''' document took). False with rErr when the points don't cover it.
    ''' </summary>
    Public Function fun_ADEDDD_TBB153(ByRef DB As EZTSlogic.ClassDB, ByVal docNo As String, ByVal docDate As String, ByVal cust As String, ByVal amount As String,
                                      ByVal source As String, ByVal leReduction As Boolean, ByRef rErr As String) As Boolean
        Dim tb As String = If(source = pub_TBB152_來源_銷退, "TBB009R", "TBB009")
        Try
            For Each r As DataRow In SqlP_Table(DB, "select A01,sum(C04) as C04 from TBB153 where C02=? and C01=? group by A01", docNo.Trim, tb).Rows
                SqlP_Exec(DB, "update TBB152 set C06=C06-? where A01=?", CDBL_X(r("C04")), Trim(r("A01") & ""))
            Next
            SqlP_Exec(DB, "delete from TBB153 where C02=? and C01=?", docNo.Trim, tb)
            Dim rest As Double = CDBL_X(amount)
            If leReduction OrElse rest <= 0 Then Return True
            For Each r As DataRow In SqlP_Table(DB, "select A01,C05-C06-C07 as Bal from TBB152 where C03=? and C05-C06-C07>0 and (C04='' or C04>=?) order by C04,A01", cust.Trim, docDate.Trim).Rows
                Dim take As Double = Math.Min(rest, CDBL_X(r("Bal")))
                Dim seq As Integer = CINT_X(SqlP_Get(DB, "select max(A02) from TBB153 where A01=? and A02<99999", Trim(r("A01") & ""))) + 1
                SqlP_Exec(DB, "insert into TBB153 (A01,A02,C01,C02,C03,C04,C05,C06,C07,C08) values (?,?,?,?,?,?,'',?,0,0)", Trim(r("A01") & ""), seq, tb, docNo.Trim, docDate.Trim, take, cust.Trim)
                SqlP_Exec(DB, "update TBB152 set C06=C06+? where A01=?", take, Trim(r("A01") & ""))
                rest -= take
                If rest <= 0 Then Return True
            Next
            rErr = fw("顧客票券餘額不足:") & " " & rest
            Return False
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Deletes the payment request (請款單) made from a sale or a return.</summary>
    Public Function fun_auto_請款單_刪除(ByRef DB As EZTSlogic.ClassDB, ByVal saleNo As String, ByVal returnNo As String, ByRef rErr As String) As Boolean
        Return fun_DelTBB012(DB, DB.Pu_TBB012_請款單, If(saleNo.Trim <> "", saleNo, returnNo), "A", rErr)
    End Function
    ''' <summary>Deletes the petty-cash entry (零用金) made from a sale or a return.</summary>
    Public Function fun_auto_零用金_刪除(ByRef DB As EZTSlogic.ClassDB, ByVal saleNo As String, ByVal returnNo As String, ByRef rErr As String) As Boolean
        Return fun_DelTBB012(DB, DB.puACC_InCode_零用金申請單, If(saleNo.Trim <> "", saleNo, returnNo), "A", rErr)
    End Function

    ''' <summary>The first time a sale's margin is worked out, each line keeps its item's average cost (TBA011.C34) in TBB011.C27.</summary>
    Public Function fun_up_Sales_cost(ByVal saleNo As String, ByVal saleDate As String, ByRef rErr As String) As Boolean
        Try
            Exec_SqlMSAC(AdoConn1, Ft_Update_Join("TBB011", "TBA011", "a.C27=b.C34", "a.C01=b.A01",
                         "a.A01=" & SqlInsert(saleNo) & " and " & Ft_IIF_Isnull("a.C27", "0") & "=0"))
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Lines of a sale (TBB009 → TBB011) or an order/quotation (TBB009L → TBB011L) sold under the staff price (PuC879 B, D)
    ''' or the average cost (C, E); False lists them in rMsg.
    ''' </summary>
    Public Function fun_售價_員工價_chack(ByRef DB As EZTSlogic.ClassDB, ByVal A01 As String, ByVal tb As String, ByRef rMsg As String) As Boolean
        Dim refCol As String = If(PuC879 = "B" Or PuC879 = "D", "b.C06", If(PuC879 = "C" Or PuC879 = "E", "b.C34", ""))
        If refCol = "" Then Return True
        Dim lines As String = tb.Replace("TBB009", "TBB011")
        Dim dt As DataTable = SqlP_Table(DB, "select a.C01,b.C01 as Name,a.C04/a.C02 as Price," & refCol & " as RefPrice from " & lines &
                                         " a inner join TBA011 b on a.C01=b.A01 where a.A01=? and a.C02<>0 and a.C04/a.C02<" & refCol, A01.Trim)
        If dt.Rows.Count = 0 Then Return True
        Dim sb As New Text.StringBuilder
        For Each r As DataRow In dt.Rows
            sb.AppendLine(Trim(r("C01") & "") & " " & Trim(r("Name") & "") & " : " & FormatRound(r("Price")) & " < " & FormatRound(r("RefPrice")))
        Next
        rMsg = sb.ToString
        Return False
    End Function

    ''' <summary>Makes the account code an other income/expense item (TBA012) of the same code and name.</summary>
    Public Function fun_AccCodeToOtherCode(ByVal code As String, ByVal name As String, ByRef rErr As String) As Boolean
        Try
            If SqlP_Exec(AdoConn1, "update TBA012 set C01=? where A01=?", name.Trim, code.Trim) = 0 Then
                SqlP_Exec(AdoConn1, "insert into TBA012 (A01,C01,C02,C03,C04,C05,C06,C07,C08) values (?,?,0,'B','B','Y','C',?,'B')", code.Trim, name.Trim, Cdays())
            End If
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' One purchase order (TBB022/TBB023, kind A, lines numbered in A03) per supplier of dt (A01 item, C01 qty, C02 supplier, C03 price), dated day, with
    ''' title in C05, open (C06 '') with its total in C07 and nothing received on its lines (C06 0), as the purchase screen saves one;
    ''' rNos gets their numbers as N'..',N'..'.
    ''' </summary>
    Public Function fun_AD_PurMinSupp(ByRef DB As EZTSlogic.ClassDB, ByVal byC08 As String, ByVal day As String, ByVal byWH As String, ByVal dt As DataTable,
                                      ByVal title As String, ByRef rNos As String, ByRef rErr As String) As Boolean
        rNos = ""
        Try
            For Each sup As String In dt.AsEnumerable.Select(Function(r) Trim(r("C02") & "")).Distinct.ToList
                Dim no As String = NumberMY(DB, "TBB022", "A01", day, False)
                Dim lines() As DataRow = dt.Select("C02=" & SqlInserts(sup))
                SqlP_Exec(DB, "insert into TBB022 (A01,A02,C01,C02,C05,C06,C07,C08,C09) values (?,'A',?,?,?,'',?,?,?)", no, day, sup, fw(title),
                          lines.Sum(Function(r) CDBL_X(r("C01")) * CDBL_X(r("C03"))), byC08, byWH)
                Dim seq As Integer = 0
                For Each r As DataRow In lines
                    seq += 1
                    SqlP_Exec(DB, "insert into TBB023 (A01,A02,A03,C01,C03,C04,C05,C06) values (?,'A',?,?,?,?,?,0)", no, seq, Trim(r("A01") & ""), CDBL_X(r("C01")), CDBL_X(r("C03")), CDBL_X(r("C01")) * CDBL_X(r("C03")))
                Next
                rNos &= If(rNos = "", "", ",") & "N'" & no & "'"
            Next
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Batches (TBB005GS A04 batch, A05 expiry) in stock in warehouse wh for the items (an SQL literal or list), soonest
    ''' expiry first, enough to cover qty (all of them for 0).
    ''' </summary>
    Public Function fun_GetItem_批號_有效日(ByVal items As String, ByVal wh As String, ByVal qty As Double, ByRef rDt As DataTable, ByRef rErr As String) As Boolean
        Try
            Dim dt As New DataTable
            Exec_SqlMSAC(AdoConn1, "select A01,A03,A04,A05,A06,A07,C01 from TBB005GS where A01 in(" & items & ") and A03=" & SqlInsert(wh) & " and C01>0 order by A05,A04", False, dt)
            rDt = dt.Clone
            Dim rest As Double = qty
            For Each r As DataRow In dt.Rows
                If qty > 0 AndAlso rest <= 0 Then Exit For
                rDt.ImportRow(r)
                rest -= CDBL_X(r("C01"))
            Next
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>For a transfer: the batches of the items in the out warehouse, with its stock Ws1 and the in warehouse's Ws2.</summary>
    Public Function fun_GetItem_批號_有效日_調撥用(ByVal items As String, ByVal whOut As String, ByVal whIn As String, ByVal qty As Double, ByRef rDt As DataTable, ByRef rErr As String) As Boolean
        If Not fun_GetItem_批號_有效日(items, whOut, qty, rDt, rErr) Then Return False
        rDt.Columns.Add("Ws1", GetType(Double)) : rDt.Columns.Add("Ws2", GetType(Double))
        For Each r As DataRow In rDt.Rows
            r("Ws1") = CDBL_X(r("C01"))
            r("Ws2") = CDBL_X(SqlP_Get(AdoConn1, "select sum(C01) from TBB005GS where A01=? and A03=? and A04=? and A05=? and A06=? and A07=?",
                                       Trim(r("A01") & ""), whIn.Trim, r("A04") & "", r("A05") & "", r("A06") & "", r("A07") & ""))
        Next
        Return True
    End Function

    ''' <summary>A receipt's supplier number (C15) and invoice (C23) may stand on no other receipt (TBB014) of the supplier (C02).</summary>
    Public Function fun_ck_廠商單號_發票(ByVal A01 As String, ByVal supplier As String, ByVal supNo As String, ByVal invoice As String, ByRef rErr As String) As Boolean
        rErr = ""
        If supNo.Trim <> "" AndAlso SqlP_Get(AdoConn1, "select A01 from TBB014 where C02=? and C15=? and A01<>?", supplier.Trim, supNo.Trim, A01.Trim) <> "" Then
            rErr = fw("廠商單號重複:") & " " & supNo
        ElseIf invoice.Trim <> "" AndAlso SqlP_Get(AdoConn1, "select A01 from TBB014 where C02=? and C23=? and A01<>?", supplier.Trim, invoice.Trim, A01.Trim) <> "" Then
            rErr = fw("發票號碼重複:") & " " & invoice
        End If
        Return rErr = ""
    End Function

    ''' <summary>The login user may work only in his own warehouses (TBA007WH) where he has any.</summary>
    Public Function fun_chack單據倉庫(ByVal wh As Object, ByRef rErr As String) As Boolean
        rErr = ""
        If PubLoginID.Trim = "" OrElse SqlP_Get(AdoConn1, "select A01 from TBA007WH where A02=?", PubLoginID.Trim) = "" Then Return True
        If SqlP_Get(AdoConn1, "select A01 from TBA007WH where A02=? and A01=?", PubLoginID.Trim, Trim(wh & "")) <> "" Then Return True
        rErr = fw("無此據點的使用權限:") & " " & Trim(wh & "")
        Return False
    End Function

    ''' <summary>The item scanned: by barcode (TBA011.C30) when tag is "A", else by item code. rDt: A01, 批號, 有效日, GS.</summary>
    Public Function fun_TSQL_ItemBaCode(ByVal tag As Object, ByVal caption As String, ByVal formName As String, ByVal input As String, ByRef rDt As DataTable, ByRef rErr As String) As Boolean
        Dim s As String = input.Trim
        If s = "" Then rErr = fw("請輸入") & fw(caption) : Return False
        rDt = SqlP_Table(AdoConn1, "select A01,'' as 批號,'' as 有效日,'' as GS from TBA011 where " & If(Trim(tag & "") = "A", "C30", "A01") & "=?", s)
        If rDt.Rows.Count > 0 Then Return True
        rErr = fw("查無此商品:") & " " & s
        Return False
    End Function

    ''' <summary>
    ''' Before an order (TBB009L) is deleted: it must still stand. rOut gets the order number; an order taken from the
    ''' web shop (kind "B") is also cancelled there when the shop account is set (rDoAPI).
    ''' </summary>
    Public Function pub_ChackDataDelete_訂單刪除(ByVal orderNo As Object, ByVal mode As String, ByVal kind As String, ByRef rOut As String, ByRef rDoAPI As Boolean,
                                                  ByRef rErr As String, ByVal formName As String) As Boolean
        rOut = Trim(orderNo & "") : rDoAPI = False
        If SqlP_Get(AdoConn1, "select A01 from TBB009L where A01=?", rOut) = "" Then rErr = fw("此訂單已被刪除:") & " " & rOut : Return False
        rDoAPI = kind = "B" AndAlso Fun_AppAPI.pub_E蝦皮_EZID_V2 <> 0
        Return True
    End Function

    ' Cash receipts and payments of a single document as batch records (TBB100/TBB101, TBB100AP/TBB101AP), the vouchers of
    ' purchases and of batch receipts and payments, the save of a whole quotation, the buyer's tax ID check and a sale's member carrier.

    ''' <summary>
    ''' Cash received for sale by銷售單號: one batch receipt in TBB100 (cash C02) with one TBB101 row (type 銷貨收入, payment 00001),
    ''' and the sale's received amount C38 raised by it. ref收款單號 is the receipt number, "" when the amount is 0.
    ''' </summary>
    Public Function PRO_MONEY1_營業收入(ByRef DB As EZTSlogic.ClassDB, ByVal by銷售單號 As String, ByRef ref收款單號 As String, ByVal by日期 As String,
                                    ByVal by金額 As String, ByVal by備註 As String, ByRef errMessage As String) As Boolean
        ref收款單號 = ""
        Try
            Dim amt As Double = CDBL_X(by金額)
            If amt = 0 Then Return True
            Dim dt As DataTable = SqlP_Table(DB, "select C04,C43 from TBB009 where A01=?", by銷售單號)
            If dt.Rows.Count = 0 Then Throw New Exception("銷售單號不存在:" & by銷售單號)
            Dim no As String = NumberMY(DB, "TBB100", "A01", by日期, False)
            SqlP_Exec(DB, "insert into TBB100 (A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15) values (?,?,?,0,0,'','','',?,?,0,0,0,0,0,0)",
                      no, by日期, amt, Trim(dt.Rows(0)("C43") & ""), Left(by備註 & amt.ToString, 1000))
            SqlP_Exec(DB, "insert into TBB101 (A01,A02,C01,C02,C03,C04,C05,C06) values (?,1,?,?,?,?,'','00001')",
                      no, by銷售單號, Trim(dt.Rows(0)("C04") & ""), amt, DB.puAllPay_InCode_銷貨收入)
            SqlP_Exec(DB, "update TBB009 set C38=C38+? where A01=?", amt, by銷售單號)
            ref收款單號 = no
            Return True
        Catch ex As Exception
            errMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Pays in cash what purchase by進貨單號 still owes (its total C04+C12+C13+C14+C25-C24 less the paid C17): one batch payment
    ''' in TBB100AP (cash C02) with one TBB101AP row (type A), and C17 raised by it. ref付款單號 is "" when nothing is owed.
    ''' </summary>
    Public Function PRO_MONEY1_PAY(ByRef DB As EZTSlogic.ClassDB, ByVal by進貨單號 As String, ByRef ref付款單號 As String, ByVal by日期 As String,
                                   ByVal by備註 As String, ByRef errMessage As String) As Boolean
        ref付款單號 = ""
        Try
            Dim dt As DataTable = SqlP_Table(DB, "select C02,C18,C04+C12+C13+C14+C25-C24-" & Ft_IIF_Isnull("C17", "0") & " as 未付 from TBB014 where A01=?", by進貨單號)
            If dt.Rows.Count = 0 Then Throw New Exception("進貨單號不存在:" & by進貨單號)
            Dim amt As Double = CDBL_X(dt.Rows(0)("未付"))
            If amt = 0 Then Return True
            Dim no As String = NumberMY(DB, "TBB100AP", "A01", by日期, False)
            SqlP_Exec(DB, "insert into TBB100AP (A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15) values (?,?,?,0,0,'','','',?,?,0,0,0,0,0,0)",
                      no, by日期, amt, Trim(dt.Rows(0)("C18") & ""), Left(by備註, 1000))
            SqlP_Exec(DB, "insert into TBB101AP (A01,A02,C01,C02,C03,C04,C05) values (?,1,?,?,?,'A','')", no, by進貨單號, Trim(dt.Rows(0)("C02") & ""), amt)
            SqlP_Exec(DB, "update TBB014 set C17=" & Ft_IIF_Isnull("C17", "0") & "+? where A01=?", amt, by進貨單號)
            ref付款單號 = no
            Return True
        Catch ex As Exception
            errMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>One voucher: its header, then one line per non-zero amount of lines (account, amount, 借/貸).</summary>
    Private Function fun_傳票_Post(ByRef DB As EZTSlogic.ClassDB, ByVal by日期 As String, ByVal byWhID As String, ByVal by來源 As String, ByVal by來源單號 As String,
                                  ByVal by摘要 As String, ByVal lines As List(Of Object()), ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        Dim str傳票編碼 As String = "", n As Integer = 0
        If Not fun_傳票主檔_InUp(DB, by日期, byWhID, by來源, by來源單號, by摘要, str傳票編碼, errMessage) Then Return False
        For Each l As Object() In lines
            If CDBL_X(l(1)) = 0 Then Continue For
            n += 1
            If Not fun_傳票明細_InUp(DB, str傳票編碼, n, l(0) & "", by來源, by來源單號, CDBL_X(l(1)).ToString, l(2), by摘要, errMessage) Then Return False
        Next
        ref傳票編碼 = str傳票編碼
        Return True
    End Function

    ''' <summary>
    ''' The voucher of purchase by進貨單號 (TBB014): goods with discount and rounding (C04+C14+C25), other costs C12 and input tax C13
    ''' on the debit side; the deposit used C24 and the total owed on the credit side.
    ''' </summary>
    Public Function fun_傳票_進貨_Add(ByRef DB As EZTSlogic.ClassDB, ByVal by進貨單號 As String, ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        Return fun_傳票_單據(DB, "TBB014", "C01,C18,C04,C12,C13,C14,C24,C25", by進貨單號, "C18", "", DB.puACC_InCode_進貨, "進貨單號:",
            Function(x, r, c) New List(Of Object()) From {
                New Object() {x.puAC_Ce_進貨, c("C04") + c("C14") + c("C25"), x.puACC_借},
                New Object() {x.puAC_Ce_進貨其他費用, c("C12"), x.puACC_借},
                New Object() {x.puAC_Ce_進項稅額, c("C13"), x.puACC_借},
                New Object() {x.puAC_Ce_預付貨款, c("C24"), x.puACC_貸},
                New Object() {x.puAC_Ce_應付帳款, c("C04") + c("C12") + c("C13") + c("C14") + c("C25") - c("C24"), x.puACC_貸}}, ref傳票編碼, errMessage)
    End Function

    ''' <summary>
    ''' The voucher of batch receipt by收款單號 (TBB100): cash C02, cash discount C03, remittance C04 and cheques C11 to the bank,
    ''' the expense C10, the sale-return offset C12 and the advance C15 on the debit side; each TBB101 row (sales and other income to
    ''' receivables, supplier refunds to payables, order deposits) and the income C14 on the credit side.
    ''' </summary>
    Public Function fun_傳票_收款_Add(ByRef DB As EZTSlogic.ClassDB, ByVal by收款單號 As String, ByVal byWhID As String, ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        Return fun_傳票_單據(DB, "TBB100", "*", by收款單號, "", byWhID, DB.puACC_InCode_整批收款, "整批收款單號:",
            Function(x, r, c)
                Dim lines As New List(Of Object()) From {
                    New Object() {x.puAC_Ce_現金, c("C02"), x.puACC_借},
                    New Object() {x.puAC_Ce_銷貨折扣, c("C03"), x.puACC_借},
                    New Object() {pub_autoCode_銀行存款, c("C04") + c("C11"), x.puACC_借},
                    New Object() {x.puAC_Ce_整批付款_匯款手續費, c("C10"), x.puACC_借},
                    New Object() {x.puAC_Ce_應收帳款, c("C12"), x.puACC_借},
                    New Object() {x.puAC_Ce_預收貨款, c("C15"), x.puACC_借},
                    New Object() {x.puAC_Ce_服務收入, c("C14"), x.puACC_貸}}
                For Each d As DataRow In SqlP_Table(x, "select C03,C04 from TBB101 where A01=? order by A02", by收款單號).Rows
                    Dim code As String = Trim(d("C04") & "")
                    lines.Add(New Object() {If(code = x.puAllPay_InCode_進貨退回, x.puAC_Ce_應付帳款, If(code = x.puAllPay_InCode_訂單訂金, x.puAC_Ce_訂金, x.puAC_Ce_應收帳款)), d("C03"), x.puACC_貸})
                Next
                Return lines
            End Function, ref傳票編碼, errMessage)
    End Function

    ''' <summary>
    ''' The voucher of batch payment by付款單號 (TBB100AP, as 整批付款 writes it): each TBB101AP row (purchases to payables, sale-return
    ''' refunds to receivables, purchase deposits to advances) and the remittance fee C13 on the debit side; cash C02, the discount
    ''' C03, remittance C04, cheques C11 and the fee from the bank, each unpaid amount taken as income (TBB102AP, its account A02),
    ''' the purchase returns set off C12 and the prepayments set off C15 on the credit side.
    ''' </summary>
    Public Function fun_傳票_付款_Add(ByRef DB As EZTSlogic.ClassDB, ByVal by付款單號 As String, ByVal byWhID As String, ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        Return fun_傳票_單據(DB, "TBB100AP", "*", by付款單號, "", byWhID, DB.puACC_InCode_整批付款, "整批付款單號:",
            Function(x, r, c)
                Dim lines As New List(Of Object())
                For Each d As DataRow In SqlP_Table(x, "select C03,C04 from TBB101AP where A01=? order by A02", by付款單號).Rows
                    Dim code As String = Trim(d("C04") & "")
                    lines.Add(New Object() {If(code = "B", x.puAC_Ce_應收帳款, If(code = x.puAllPay_OutCode_採購訂金, x.puAC_Ce_預付貨款, x.puAC_Ce_應付帳款)), d("C03"), x.puACC_借})
                Next
                lines.Add(New Object() {x.puAC_Ce_整批付款_匯款手續費, c("C13"), x.puACC_借})
                lines.Add(New Object() {x.puAC_Ce_現金, c("C02"), x.puACC_貸})
                lines.Add(New Object() {x.puAC_Ce_進貨其他費用, c("C03"), x.puACC_貸})
                lines.Add(New Object() {pub_autoCode_銀行存款, c("C04") + c("C11") + c("C13"), x.puACC_貸})
                For Each d As DataRow In SqlP_Table(x, "select A02,C01 from TBB102AP where A01=?", by付款單號).Rows
                    lines.Add(New Object() {Trim(d("A02") & ""), d("C01"), x.puACC_貸})
                Next
                lines.Add(New Object() {x.puAC_Ce_應付帳款, c("C12"), x.puACC_貸})
                lines.Add(New Object() {x.puAC_Ce_預付貨款, c("C15"), x.puACC_貸})
                Return lines
            End Function, ref傳票編碼, errMessage)
    End Function

    ''' <summary>The freight a sale or return A01 (dated day, at site wh) pays the carrier as a voucher of its own (其他收入支出 of A01):
    ''' 銷貨運費 on the debit side, 應付帳款 on the credit side; nothing when freight is 0.</summary>
    Public Function pub_支付貨運行(ByRef DB As EZTSlogic.ClassDB, ByVal A01 As String, ByVal freight As String, ByVal day As String, ByVal wh As String, ByRef rErr As String) As Boolean
        Dim amt As Double = CDBL_X(freight), no As String = ""
        If amt = 0 Then Return True
        Dim memo As String = fw("支付貨運行") & ":" & A01
        Return fun_傳票主檔_InUp(DB, day, wh, DB.puACC_InCode_其他收入支出, A01, memo, no, rErr) AndAlso
            fun_傳票明細_InUp(DB, no, 1, DB.puAC_Ce_銷貨運費, DB.puACC_InCode_其他收入支出, A01, amt.ToString, DB.puACC_借, memo, rErr) AndAlso
            fun_傳票明細_InUp(DB, no, 2, DB.puAC_Ce_應付帳款, DB.puACC_InCode_其他收入支出, A01, amt.ToString, DB.puACC_貸, memo, rErr)
    End Function

    ''' <summary>Saves a whole order quotation: header TBB009L (or the table byHead names), lines TBB010L, items TBB011L (set items in TBB011LGR), batch keys TBB011LGS.</summary>
    Public Function fun_save_報價單(ByRef DB As EZTSlogic.ClassDB, ByVal byfrmName As String, ByVal byAddorEdit As Short, ByVal bydt_Master As DataTable,
                                 ByVal bydt_服務 As DataTable, ByVal bydt_商品 As DataTable, ByVal bydt_組合 As DataTable, ByRef refMax單號 As String, ByRef referrMessage As String, Optional ByVal byHead As String = "") As Boolean
        Return fun_save_報價(DB, "L", byAddorEdit, bydt_Master, bydt_服務, bydt_商品, bydt_組合, refMax單號, referrMessage, byHead)
    End Function
    ''' <summary>Saves a whole foreign quotation: header TBB009Q, lines TBB010Q, items TBB011Q, batch keys TBB011QGS.</summary>
    Public Function fun_save_國外報價單(ByRef DB As EZTSlogic.ClassDB, ByVal byfrmName As String, ByVal byAddorEdit As Short, ByVal bydt_Master As DataTable,
                                   ByVal bydt_服務 As DataTable, ByVal bydt_商品 As DataTable, ByRef refMax單號 As String, ByRef referrMessage As String) As Boolean
        Return fun_save_報價(DB, "Q", byAddorEdit, bydt_Master, bydt_服務, bydt_商品, Nothing, refMax單號, referrMessage)
    End Function

    ''' <summary>
    ''' The header row as given (a new one gets its number, date and time; an edit keeps those and its creation stamp), the
    ''' customer's remarks txtPS/txtPS1 (TBA037 C20/C40), every line and item with a code, numbered anew, and the totals as the
    ''' forms' DtillUpdate sums them: C10 items, C11 lines, C15 = C35+C36+C10+C11.
    ''' </summary>
    Private Function fun_save_報價(ByRef DB As EZTSlogic.ClassDB, ByVal s As String, ByVal byAddorEdit As Short, ByVal dt1 As DataTable, ByVal dt2 As DataTable,
                                 ByVal dt3 As DataTable, ByVal dt4 As DataTable, ByRef refMax單號 As String, ByRef referrMessage As String, Optional ByVal byHead As String = "") As Boolean
        referrMessage = ""
        If dt1.Rows.Count <> 1 Then
            referrMessage = "送入資料異常!!工程師!!"
            Return False
        End If
        Try
            Dim r As DataRow = dt1.Rows(0), tbH As String = If(byHead <> "", byHead, "TBB009" & s)
            Dim A01 As String = Trim(r("A01") & ""), A02 As String = If(Trim(r("A02") & "") = "", "A", Trim(r("A02") & ""))
            Dim cols As List(Of DataColumn) = dt1.Columns.Cast(Of DataColumn).Where(Function(x) Not x.ColumnName.StartsWith("txtPS")).ToList
            If byAddorEdit = 1 Then
                A01 = NumberMY(DB, tbH, "A01", Cdays())
                r("A01") = A01 : r("A02") = A02 : r("C01") = Cdays() : r("C02") = Format(TimeOfDay, "HH:mm")
                SqlP_Exec(DB, "insert into " & tbH & " (" & String.Join(",", cols.Select(Function(x) x.ColumnName)) & ") values (" &
                          String.Join(",", cols.Select(Function(x) "?")) & ")", cols.Select(Function(x) fun_報價值(r, x.ColumnName, x)).ToArray)
            Else
                Dim up As List(Of DataColumn) = cols.Where(Function(x) Not {"A01", "A02", "C01", "C02", "C81", "C83"}.Contains(x.ColumnName.ToUpper)).ToList
                Dim v As New List(Of Object)(up.Select(Function(x) fun_報價值(r, x.ColumnName, x)))
                v.Add(A01) : v.Add(A02)
                If SqlP_Exec(DB, "update " & tbH & " set " & String.Join(",", up.Select(Function(x) x.ColumnName & "=?")) & " where A01=? and A02=?", v.ToArray) = 0 Then
                    Throw New Exception("資料異常,請重新按下!!更新。")
                End If
            End If
            If dt1.Columns.Contains("txtPS") AndAlso Trim(r("C04") & "") <> "" Then
                SqlP_Exec(DB, "update TBA037 set C20=?,C40=? where A01=?", r("txtPS") & "", r("txtPS1") & "", Trim(r("C04") & ""))
            End If

            SqlP_Exec(DB, "delete from TBB010" & s & " where A01=? and A02=?", A01, A02)
            SqlP_Exec(DB, "delete from TBB011" & s & " where A01=? and A02=?", A01, A02)
            SqlP_Exec(DB, "delete from TBB011" & s & "GS where A01=?", A01)
            If s = "L" Then SqlP_Exec(DB, "delete from TBB011LGR where A01=?", A01)
            Dim n As Integer = 0, n服務 As Integer = 0, sum服務 As Double = 0, sum商品 As Double = 0, errRow As String = ""
            For Each d As DataRow In dt2.Select("", "", DataViewRowState.CurrentRows)
                If Trim(d("C01") & "") = "" Then Continue For
                n += 1
                fun_報價列_Insert(DB, "TBB010" & s, d, A01, A02, n, "C14", "G1Flag")
                sum服務 += CDBL_X(d("C03"))
            Next
            n服務 = n : n = 0
            For Each d As DataRow In dt3.Select("", "", DataViewRowState.CurrentRows)
                If Trim(d("C01") & "") = "" Then Continue For
                If Not ChackFun.ChacNegativeNumberQty(If(dt3.Columns.Contains("C01Name"), d("C01Name") & "", d("C01") & ""), d("C02") & "", d("C04") & "", errRow) Then Throw New Exception(errRow)
                n += 1
                Dim 組合 As Boolean = s = "L" AndAlso dt3.Columns.Contains("C17") AndAlso Trim(d("C17") & "") <> ""
                fun_報價列_Insert(DB, If(組合, "TBB011LGR", "TBB011" & s), d, A01, A02, n, "C18", "G2Flag", "C26", "DedPoint")
                sum商品 += CDBL_X(d("C04"))
                If Not 組合 AndAlso publeB5GS AndAlso dt3.Columns.Contains("GS1") AndAlso (Trim(d("GS1") & "") <> "" OrElse Trim(d("GS2") & "") <> "") Then
                    SqlP_Exec(DB, "insert into TBB011" & s & "GS (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11) values (?,?,?,?,?,?,?,'','',?,0,'','','')",
                              A01, A02, n, Trim(d("C01") & ""), Trim(r("C63") & ""), Trim(d("GS1") & "").ToUpper, Trim(d("GS2") & ""), CDBL_X(d("C02")))
                End If
            Next
            If dt4 IsNot Nothing AndAlso s = "L" Then
                For Each d As DataRow In dt4.Select("", "", DataViewRowState.CurrentRows)
                    If Trim(d("C01") & "") = "" Then Continue For
                    n += 1
                    fun_報價列_Insert(DB, "TBB011LGR", d, A01, A02, n)
                Next
            End If
            If n服務 + n = 0 Then Throw New Exception(fw("錯誤!!無任何明細資料，無法存檔!!"))
            SqlP_Exec(DB, "update " & tbH & " set C10=?,C11=?,C14=0,C30=0,C15=" & Ft_IIF_Isnull("C35", "0") & "+" & Ft_IIF_Isnull("C36", "0") & "+? where A01=? and A02=?",
                      sum商品, sum服務, sum商品 + sum服務, A01, A02)
            refMax單號 = A01
            Return True
        Catch ex As Exception
            referrMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>One row d into table tb under A01/A02/A03: each of tb's columns from d's column of the same name, or of its alias
    ''' (map: column, alias, ...), else blank or 0 by the column's type.</summary>
    Private Sub fun_報價列_Insert(ByRef DB As EZTSlogic.ClassDB, ByVal tb As String, ByVal d As DataRow, ByVal A01 As String, ByVal A02 As String, ByVal A03 As Integer, ByVal ParamArray map() As String)
        Dim sch As DataTable = SqlP_Table(DB, "select * from " & tb & " where 1=0")
        Dim names As New List(Of String), vals As New List(Of Object)
        For Each col As DataColumn In sch.Columns
            Dim nm As String = col.ColumnName.ToUpper
            names.Add(col.ColumnName)
            If nm = "A01" Then
                vals.Add(A01)
            ElseIf nm = "A02" Then
                vals.Add(A02)
            ElseIf nm = "A03" Then
                vals.Add(A03)
            Else
                Dim i As Integer = Array.IndexOf(map, nm)
                vals.Add(fun_報價值(d, If(i >= 0 AndAlso i Mod 2 = 0 AndAlso d.Table.Columns.Contains(map(i + 1)), map(i + 1), col.ColumnName), col))
            End If
        Next
        SqlP_Exec(DB, "insert into " & tb & " (" & String.Join(",", names) & ") values (" & String.Join(",", names.Select(Function(x) "?")) & ")", vals.ToArray)
    End Sub

    ''' <summary>d's value of column name as column col of the table takes it: text trimmed, a number from text, blank or 0 when missing.</summary>
    Private Function fun_報價值(ByVal d As DataRow, ByVal name As String, ByVal col As DataColumn) As Object
        Dim v As Object = If(d.Table.Columns.Contains(name), d(name), DBNull.Value)
        If col.DataType Is GetType(String) Then Return Trim(v & "")
        If col.DataType Is GetType(Date) Then Return If(IsDBNull(v), CObj(DBNull.Value), v)
        Return CDBL_X(v)
    End Function

    ''' <summary>A buyer's unified business number (統一編號): 8 digits whose weighted digit sum (weights 1,2,1,2,1,2,4,1) divides by 5,
    ''' or does so plus 1 when the seventh digit is 7.</summary>
    Public Function fun_chack_isRocInvoice(ByVal by統一編號 As String, ByRef referrMessage As String) As Boolean
        Dim no As String = by統一編號.Trim, sum As Integer = 0, w() As Integer = {1, 2, 1, 2, 1, 2, 4, 1}
        If no.Length = 8 AndAlso no.All(Function(ch) ch >= "0"c AndAlso ch <= "9"c) Then
            For i As Integer = 0 To 7
                Dim p As Integer = (AscW(no(i)) - 48) * w(i)
                sum += p \ 10 + p Mod 10
            Next
            If sum Mod 5 = 0 OrElse (no(6) = "7"c AndAlso (sum + 1) Mod 5 = 0) Then Return True
        End If
        referrMessage = "統一編號錯誤:" & no
        Return False
    End Function

    ' Members of Fun_Appdef that its pieces, frmMain and the customer screen call: costs of
    ' receipts and assemblies, batch issue lines, the site lock, the card expiry, and the order and carrier PDFs.
    ''' <summary>
    ''' Average cost (TBA011.C34) after receipt no of table tb (kind "1": lines TBB015, C01 item, C04 quantity, C07 amount):
    ''' the stock before it at the old cost plus the receipt at its own. A receipt taken back (mode R or D, or bolDel) leaves it;
    ''' sales (5, TBB011) and returns (6, TBB011R) give their lines without a cost (C27) the average cost.
    ''' </summary>
    Public Sub CostAvg1(ByRef DB As EZTSlogic.ClassDB, ByVal tb As String, ByVal no As String, ByVal kind As String, ByVal mode As String, ByVal bolDel As Boolean)
        Select Case kind
            Case "1"
                If bolDel OrElse mode = "R" OrElse mode = "D" Then Return
                For Each r As DataRow In SqlP_Table(DB, "select C01,sum(C04) as Q,sum(C07) as M from TBB015 where A01=? group by C01", no).Rows
                    Dim q As Double = CDBL_X(r("Q")), item As String = Trim(r("C01") & "")
                    If q <= 0 Then Continue For
                    Dim stock As Double = CDBL_X(SqlP_Get(DB, "select sum(C01) from TBB005 where A01=?", item))
                    Dim old As Double = CDBL_X(SqlP_Get(DB, "select C34 from TBA011 where A01=?", item))
                    Dim avg As Double = If(stock > q, ((stock - q) * old + CDBL_X(r("M"))) / stock, CDBL_X(r("M")) / q)
                    SqlP_Exec(DB, "update TBA011 set C34=? where A01=?", Math.Round(avg, 4), item)
                Next
            Case "5", "6"
                Exec_SqlMSAC(DB, Ft_Update_Join(If(kind = "5", "TBB011", "TBB011R"), "TBA011", "a.C27=b.C34", "a.C01=b.A01",
                                                "a.A01=" & SqlInsert(no) & " and " & Ft_IIF_Isnull("a.C27", "0") & "=0"))
        End Select
    End Sub

    ''' <summary>The manufacturing cost of assembly receipt no spread over its lines (TBB015.C12) by their amounts (C07), the last line taking the rounding.</summary>
    Private Function pri_Bom_gb1Average(ByRef DB As EZTSlogic.ClassDB, ByVal fee As Double, ByVal no As String, ByRef errmsg As String) As Boolean
        Try
            Dim dt As DataTable = SqlP_Table(DB, "select A03,C07 from TBB015 where A01=? order by A03", no)
            Dim total As Double = dt.AsEnumerable.Sum(Function(r) CDBL_X(r("C07"))), given As Double = 0
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim part As Double = If(i = dt.Rows.Count - 1, fee - given, If(total = 0, 0, RoundS(fee * CDBL_X(dt.Rows(i)("C07")) / total, 2)))
                given += part
                SqlP_Exec(DB, "update TBB015 set C12=? where A01=? and A03=?", part, no, dt.Rows(i)("A03"))
            Next
            Return True
        Catch ex As Exception
            errmsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Issue no's lines (TBB019, and TBB019GS at site wh) for qty of item, taken from the batches of dt (A04 batch, A05 expiry,
    ''' A06, A07, C01 stock) earliest first; what they lack goes on a line without batch. iq counts the lines.
    ''' </summary>
    Private Function pri_BOM組裝_領料單_批號_有效日(ByVal dt As DataTable, ByVal no As String, ByVal wh As String, ByVal item As String, ByRef iq As Integer,
                                              ByVal qty As Double, ByRef SbSql As Text.StringBuilder, ByRef errmsg As String) As Boolean
        Try
            Dim left As Double = qty
            For Each r As DataRow In dt.Select("", "A05,A04").Concat(New DataRow() {Nothing})
                Dim take As Double = If(r Is Nothing, left, Math.Min(left, CDBL_X(r("C01"))))
                If take <= 0 Then Continue For
                iq += 1 : left -= take
                SqlP_Exec(AdoConn1, "insert into TBB019 (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08) values (?,'A',?,'',?,'',?,0,0,'','')", no, iq, item, take)
                SqlP_Exec(AdoConn1, "insert into TBB019GS (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11) values (?,'A',?,?,?,?,?,?,?,0,'','','','')",
                          no, iq, item, wh, If(r Is Nothing, "", r("A04") & ""), If(r Is Nothing, "", r("A05") & ""), If(r Is Nothing, "", r("A06") & ""), take)
            Next
            Return True
        Catch ex As Exception
            errmsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>The quantity each receipt line counts against its purchase order (C08): what it receives (C04).</summary>
    Private Sub fun_up_進貨明細_purQty(ByRef dt As DataTable, ByVal supplier As String, ByVal day As String)
        For Each r As DataRow In dt.Rows
            If Trim(r("C08") & "") <> "" Then r("C03") = CDBL_X(r("C04"))
        Next
    End Sub

    ''' <summary>False (with msg) when the user is held to his sites (PuWarehouseInLock) and document no of tb belongs to another.</summary>
    Public Function fun_chack_LockWh(ByVal tb As String, ByVal no As Object, ByRef msg As String) As Boolean
        If Not PuWarehouseInLock Then Return True
        Dim wh As String = SqlP_Get(AdoConn1, "select " & If(tb = "TBB009L", "C63", If(tb = "TBB014", "C18", "C43")) & " from " & tb & " where A01=?", Trim(no & ""))
        If wh = "" OrElse PuWarehouseInValue.Contains("'" & wh & "'") Then Return True
        msg = fw("無此據點權限，無法開啟。據點:") & wh
        Return False
    End Function

    ''' <summary>Notes in the log (TBC001) that this machine starts its invoice work, with its id.</summary>
    Public Sub pub_inv_ID()
        funLog("INV", get_sysid(), 0, 0, "INV|" & Environment.MachineName, PuWarehouse)
    End Sub

    ''' <summary>Member (C36) and VIP (C37) cards whose validity (C38, C39) has passed are taken off the customers.</summary>
    Public Sub fun_卡到期自動清除(ByRef DB As EZTSlogic.ClassDB)
        Try
            SqlP_Exec(DB, "update TBA037 set C36='',C38='' where C38<>'' and C38<?", Cdays())
            SqlP_Exec(DB, "update TBA037 set C37='',C39='' where C39<>'' and C39<?", Cdays())
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>The order's packing slip as a PDF file (path), the same slip the Shopee orders print.</summary>
    Private Function prigetPDF_訂單出貨單(ByVal frmName As String, ByVal no As String, ByRef path As String, ByRef msg As String,
                                      ByVal bolList As Boolean, ByVal bolTemp As Boolean, ByVal bolPrnAdd As Boolean, ByVal strSeat As String) As Boolean
        Return prigetPDF_訂單出貨單_蝦皮API(frmName, no, path, msg)
    End Function
    ''' <summary>Shopee label of the first API: the same label as the second (store shopId, carrier platform, order, shipping number cod, store text shopType).</summary>
    Private Function prigetPDF_蝦皮貨運(ByVal v1 As Long, ByVal shopId As Long, ByVal key As String, ByVal platform As String, ByVal orderNo As String, ByVal cod As String,
                                    ByVal shopType As String, ByRef path As String, ByRef msg As String) As Boolean
        Dim id As String = "", n1 As Integer, n2 As Integer
        Return prigetPDF_蝦皮貨運_V2(shopId, platform, orderNo, cod, shopType, path, msg, id, n1, n2, "", "")
    End Function
    ''' <summary>Carriers whose label no part of the program makes (Kerry, and stores other than 7-11, FamilyMart, Hi-Life).</summary>
    Private Function NoCarrier(ByVal name As String, ByRef path As String, ByRef msg As String) As Boolean
        path = "" : msg = fw(name) & fw(" 托運單服務未設定，無法取得托運單。")
        Return False
    End Function
    ''' <summary>
    ''' The store label (7-11, FamilyMart, Hi-Life) of shipping number sno as a PDF in TEMP (path), made by the
    ''' platform's label part: SyvoVio for Yahoo's orders (bolYahoo), JalraVik for the others.
    ''' </summary>
    Private Function prigetPDF_超商貨運(ByVal store As String, ByVal sno As String, ByVal bolYahoo As Boolean, ByRef path As String, ByRef msg As String) As Boolean
        path = Apppath & "\TEMP\" & getDayyyyyMMddHHmmssfff() & ".pdf" : msg = ""
        If Trim(sno) = "" Then path = "" : msg = fw("貨運單號空白!!無法處理") : Return False
        Try
            Select Case store
                Case "(7-11)"
                    IO.File.WriteAllBytes(path, If(bolYahoo, SyvoVio.Core.產生711出貨單PDF(Trim(sno)), JalraVik.Core.產生711出貨單PDF(Trim(sno))))
                Case "(FamilyMart)"
                    IO.File.WriteAllBytes(path, If(bolYahoo, SyvoVio.Core.產生全家出貨單PDF(Trim(sno)), JalraVik.Core.產生全家出貨單PDF(Trim(sno))))
                Case "(Hi-Life)"
                    If bolYahoo Then SyvoVio.Core.產生萊爾富出貨單PDF(Trim(sno), path) Else JalraVik.Core.產生萊爾富出貨單PDF(Trim(sno), path)
                Case Else
                    Return NoCarrier(store, path, msg)
            End Select
            Return True
        Catch ex As Exception
            path = "" : msg = ex.Message
            Return False
        End Try
    End Function
    Private Function prigetPDF_大榮貨運(ByVal no As String, ByVal sno As String, ByRef path As String, ByRef msg As String) As Boolean
        Return NoCarrier("大榮貨運", path, msg)
    End Function
    Private Function prigetPDF_711貨運(ByVal no As String, ByVal sno As String, ByRef path As String, ByRef msg As String) As Boolean
        Return prigetPDF_超商貨運(no, sno, False, path, msg)
    End Function
    Private Function prigetPDF_雅虎拍賣(ByVal store As String, ByVal storeId As String, ByRef path As String, ByRef msg As String) As Boolean
        Return prigetPDF_超商貨運(store, storeId, True, path, msg)
    End Function
    Private Function prigetPDF_露天貨運(ByVal a As String, ByVal b As String, ByVal c As String, ByVal i As Integer, ByRef path As String, ByRef msg As String) As Boolean
        Return prigetPDF_超商貨運(a, b, False, path, msg)
    End Function
    ''' <summary>The Shopee columns the printing reads (store, order, state, package) added to the orders when missing.</summary>
    Private Sub fun_shopee_列印處理(ByRef dt As DataTable, ByRef msg As String)
        For Each c As String In {"shopee_store_id", "shopee_order_id", "shopee_order_state", "shopee_package_number"}
            If Not dt.Columns.Contains(c) Then dt.Columns.Add(c, GetType(String)).DefaultValue = ""
        Next
    End Sub

    ' The sale promotion engine (多元折扣 kept by frmCostFeedback5/6 in TBA160..TBA165) and the prepayment balance.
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

    ' The refund or offset of a sale return as a batch payment (TBB100AP/TBB101AP, type B), the shift check of a new sale or
    ' return, the download of a stored picture, and the issue of an e-invoice at either provider.

    ''' <summary>
    ''' Refunds return by退回單號 in cash: one batch payment in TBB100AP (cash C02) with one TBB101AP row (type B, the return
    ''' and its customer), and the return's paid C38 raised by it. ref付款單號 is "" when the amount is 0.
    ''' </summary>
    Public Function PRO_MONEY1_SALE_R(ByRef DB As EZTSlogic.ClassDB, ByVal by退回單號 As String, ByRef ref付款單號 As String, ByVal by日期 As String,
                                      ByVal by金額 As String, ByVal by備註 As String, ByRef errMessage As String) As Boolean
        Return pri_SALE_R(DB, by退回單號, ref付款單號, by日期, by金額, by備註, True, errMessage)
    End Function
    ''' <summary>
    ''' Sets return by退回單號 off against what its sale (C33) still owes: the same batch payment with no cash (C02 0, the
    ''' offset in C12, as the daily totals read it), and the paid C38 of the return and of the sale raised by it.
    ''' </summary>
    Public Function PRO_Discount1_SALE_R(ByRef DB As EZTSlogic.ClassDB, ByVal by退回單號 As String, ByRef ref付款單號 As String, ByVal by日期 As String,
                                         ByVal by金額 As String, ByVal by備註 As String, ByRef errMessage As String) As Boolean
        Return pri_SALE_R(DB, by退回單號, ref付款單號, by日期, by金額, by備註, False, errMessage)
    End Function
    Private Function pri_SALE_R(ByRef DB As EZTSlogic.ClassDB, ByVal A01 As String, ByRef rNo As String, ByVal day As String,
                                ByVal money As String, ByVal memo As String, ByVal cash As Boolean, ByRef errMessage As String) As Boolean
        rNo = ""
        Try
            Dim amt As Double = CDBL_X(money)
            If amt = 0 Then Return True
            Dim dt As DataTable = SqlP_Table(DB, "select C04,C33,C43 from TBB009R where A01=?", A01)
            If dt.Rows.Count = 0 Then Throw New Exception("銷退單號不存在:" & A01)
            Dim r As DataRow = dt.Rows(0), no As String = NumberMY(DB, "TBB100AP", "A01", day, False)
            SqlP_Exec(DB, "insert into TBB100AP (A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15) values (?,?,?,0,0,'','','',?,?,0,0,?,0,0,0)",
                      no, day, If(cash, amt, 0), Trim(r("C43") & ""), Left(memo, 1000), If(cash, 0, amt))
            SqlP_Exec(DB, "insert into TBB101AP (A01,A02,C01,C02,C03,C04,C05) values (?,1,?,?,?,'B','')", no, A01, Trim(r("C04") & ""), amt)
            SqlP_Exec(DB, "update TBB009R set C38=" & Ft_IIF_Isnull("C38", "0") & "+? where A01=?", amt, A01)
            If Not cash Then SqlP_Exec(DB, "update TBB009 set C38=" & Ft_IIF_Isnull("C38", "0") & "+? where A01=?", amt, Trim(r("C33") & ""))
            rNo = no
            Return True
        Catch ex As Exception
            errMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The shift check before a new sale or return of warehouse wh is stamped day and time: a document goes into the shift
    ''' still open, not back into one already past. When sales or returns of wh (C43) already stand later than day+time
    ''' (C01+C02, as pub_Cast_交接班 sums a shift), day becomes the latest of their dates; False when it was moved.
    ''' </summary>
    Public Function fun_Cast_交接班檢查(ByRef DB As EZTSlogic.ClassDB, ByVal wh As String, ByRef day As String, ByVal time As String) As Boolean
        Dim kept As Boolean = True
        For Each tb As String In {"TBB009", "TBB009R"}
            Dim d As String = SqlP_Get(DB, "select max(C01) from " & tb & " where C43=? and C01+C02>?", wh, day & time)
            If d > day Then day = d : kept = False
        Next
        Return kept
    End Function

    ''' <summary>Fetches picture name of kind (ImageTable A01/A02) from the database into Apppath\Image; False when it failed.</summary>
    Public Function fun_fileDown(ByVal kind As String, ByVal name As String) As Boolean
        Dim f As String = ""
        Return New EZTSlogic.BImages().fun_fileDown(AdoConn1, Apppath, kind, name, f)
    End Function

    ''' <summary>
    ''' Issues an e-invoice for sale at provider c16 (5 the first, 6 the second, as the void reads TBINVO.C16) and records it:
    ''' TBINVO (C19 the provider's number) with its lines TBINVOD (C01 "C", a sale, as the voids look for them), all in one
    ''' transaction that stands only when the provider accepted. lines holds 項目代碼, 項目名稱, 數量, 金額 and, for items
    ''' free of tax, free = "Y". kind is the carrier (3 mobile bar code, 6 the member's certificate) of number carrier. When
    ''' group is another sale (one invoice for several sales), no new invoice is issued: the sale records group's number.
    ''' rNo gets the invoice number, rA01 the record's key, rErr the reason of a failure.
    ''' </summary>
    Public Function pub_電子發票開立(ByRef DB As EZTSlogic.ClassDB, ByVal c16 As Integer, ByVal wh As String, ByVal sale As String, ByVal day As String,
                                ByVal time As String, ByVal title As String, ByVal taxID As String, ByVal sales As Double, ByVal tax As Double,
                                ByVal remark As String, ByVal lines As IEnumerable, ByVal kind As String, ByVal carrier As String, ByVal page As Integer,
                                ByRef rNo As String, ByRef rA01 As String, ByRef rErr As String, Optional ByVal group As String = "") As Boolean
        rErr = ""
        DB.objCmd.Transaction = DB.Cn.BeginTransaction
        Try
            rA01 = Get_Number("TBINVO", "A01", 10, DB)
            SqlP_Exec(DB, "insert into TBINVO (A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15,C16,C17,C18,C19) values (?,?,?,?,'','A',?,?,'',?,'Y','',?,?,?,0,?,?,?,'')",
                      rA01, day, title, taxID, sales, tax, remark, time, ctime7f(), page, c16, sale, wh)
            Dim n As Integer = 0
            For Each r As DataRow In lines
                Dim isFree As Boolean = r.Table.Columns.Contains("free") AndAlso Trim(r("free") & "") = "Y"
                n += 1
                SqlP_Exec(DB, "insert into TBINVOD (A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12) values (?,?,'C',?,?,?,?,?,?,'','',0,0,0)",
                          rA01, n, Trim(r("項目代碼") & ""), r("項目名稱") & "", CDBL_X(r("數量")), CDBL_X(r("金額")), remark, If(isFree, "Y", ""))
            Next
            If group <> "" AndAlso group <> sale Then
                rNo = SqlP_Get(DB, "select C19 from TBINVO where C10='Y' and C17=? and C16=?", group, c16)
                If rNo = "" Then Throw New Exception(fw("彙開發票尚未開立:") & group)
            Else
                Dim code As String, id As String
                If PuC109 = "B" Then
                    code = If(c16 = 5, PuC283, PuC393) : id = If(c16 = 5, PuC284, PuC394)
                Else
                    Dim k As DataTable = SqlP_Table(DB, If(c16 = 5, "select C283,C284", "select C393,C394") & " from TBA001WHM where A01=?", wh)
                    If k.Rows.Count = 0 Then Throw New Exception(fw("未設定電子發票帳號:") & wh)
                    code = Trim(k.Rows(0)(0) & "") : id = Trim(k.Rows(0)(1) & "")
                End If
                Dim s As DataTable = SqlP_Table(DB, "select C37,C72,C05 from TBA001WH where A01=?", wh)
                If Not pub_電子發票上傳(c16, code, id, s, sale, day, title, taxID, sales, tax, remark, lines, kind, carrier, rNo, rErr) Then Throw New Exception(rErr)
            End If
            SqlP_Exec(DB, "update TBINVO set C19=? where A01=?", rNo, rA01)
            If group <> "" Then SqlP_Exec(DB, "update TBINVO set C23=?,C30=? where A01=?", group, group, rA01)
            DB.objCmd.Transaction.Commit()
            Return True
        Catch ex As Exception
            DB.objCmd.Transaction.Rollback()
            rErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends the invoice of sale to provider c16 (5 at pub電子發票_Url, 6 at pub電子發票_Url_光貿) under account code/id:
    ''' seller s (TBA001WH C37, C72, C05), the buyer, the carrier and one item a line of lines, as pub_電子發票開立 takes
    ''' them. rNo gets the provider's invoice number, rErr the reason of a refusal.
    ''' </summary>
    Public Function pub_電子發票上傳(ByVal c16 As Integer, ByVal code As String, ByVal id As String, ByVal s As DataTable, ByVal sale As String, ByVal day As String,
                               ByVal title As String, ByVal taxID As String, ByVal sales As Double, ByVal tax As Double, ByVal remark As String,
                               ByVal lines As IEnumerable, ByVal kind As String, ByVal carrier As String, ByRef rNo As String, ByRef rErr As String) As Boolean
        Dim dtI As New DataTable, free As Double = 0, sum As Double = 0
        For Each c As String In {"Description", "UnitPrice", "Quantity", "Amount", "Unit", "TaxType"}
            dtI.Columns.Add(c, GetType(Object))
        Next
        For Each r As DataRow In lines
            Dim q As Double = CDBL_X(r("數量")), a As Double = CDBL_X(r("金額"))
            Dim isFree As Boolean = r.Table.Columns.Contains("free") AndAlso Trim(r("free") & "") = "Y"
            dtI.Rows.Add(r("項目名稱") & "", If(q = 0, a, a / q), If(q = 0, 1, q), a, "", If(isFree, "3", "1"))
            sum += a
            If isFree Then free += a
        Next
        Dim dtS As New DataTable, dtB As New DataTable
        For Each c As String In {"Identifier", "Name", "Address", "OrderId", "BuyerIdentifier", "BuyerName", "BuyerEmailAddress", "mainremark", "CarrierType",
                                 "CarrierID1", "CarrierID2", "NPOBAN", "SalesAmount", "FreeTaxSalesAmount", "ZeroTaxSalesAmount", "TaxAmount", "TotalAmount", "DetailVat"}
            dtS.Columns.Add(c, GetType(Object))
        Next
        Dim buyer As String = If(taxID = "", "0000000000", taxID)
        dtS.Rows.Add(If(s.Rows.Count = 0, "", Trim(s.Rows(0)(0) & "")), If(s.Rows.Count = 0, "", Trim(s.Rows(0)(1) & "")), If(s.Rows.Count = 0, "", Trim(s.Rows(0)(2) & "")),
                     sale, buyer, title, "", remark, If(carrier = "", "", If(kind = "3", "3J0002", "CQ0001")), carrier, carrier, "",
                     sales - free, free, 0, tax, sales + tax, If(Math.Abs(sum - (sales + tax)) < 1, 1, 0))
        dtB.Columns.Add("Identifier") : dtB.Columns.Add("Name")
        dtB.Rows.Add(buyer, title)
        If c16 = 5 Then
            Dim d As String = If(IsDate(day), CDate(day).ToString("yyyy-MM-dd"), Now.ToString("yyyy-MM-dd")), t As String = ""
            Return New EZInvoice.InvoiceClient().fun_Add_InvoiceB2C(dtS, dtB, dtI, pub電子發票_Url, code, id, rNo, d, t, rErr)
        End If
        Dim dtR As New DataTable
        For Each c As String In {"code", "msg", "invoice_number", "invoice_time", "random_number", "barcode", "qrcode_left", "qrcode_right", "base64_data"}
            dtR.Columns.Add(c)
        Next
        If Not New EZInvoice.amegoClass().fun_jsonc0401(dtS, dtI, pub電子發票_Url_光貿, code, id, dtR, rErr) Then Return False
        rNo = dtR.Rows(0)("invoice_number") & ""
        Return True
    End Function
    ''' <summary>The payable cheques (TBB162) of batch payment no, one for each of its cheques (TBB103AP), drawn on bank at site wh.</summary>
    Public Function fun_付款_應付票據(ByRef DB As EZTSlogic.ClassDB, ByVal no As String, ByVal day As String, ByVal wh As String, ByVal bank As String, ByVal memo As String, ByRef errMessage As String) As Boolean
        Return fun_付款_應付票據_SysTem(DB, no, day, wh, bank, memo, errMessage)
    End Function
End Module
