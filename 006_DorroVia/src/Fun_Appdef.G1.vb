Partial Module Fun_Appdef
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

    '--- customer tickets TBB152 (A01, C03 customer, C04 valid until, C05 amount, C06 used, C07 expired) and their use TBB153
    '--- (A01 ticket, A02 seq, C01 date, C02 document, C03 source, C04 amount)
    ''' <summary>
    ''' Takes amount off the customer's tickets for the document, soonest expiring first (leReduction: gives back what the
    ''' document took). False with rErr when the tickets don't cover it.
    ''' </summary>
    Public Function fun_ADEDDD_TBB153(ByRef DB As EZTSlogic.ClassDB, ByVal docNo As String, ByVal docDate As String, ByVal cust As String, ByVal amount As String,
                                      ByVal source As String, ByVal leReduction As Boolean, ByRef rErr As String) As Boolean
        Try
            For Each r As DataRow In SqlP_Table(DB, "select A01,sum(C04) as C04 from TBB153 where C02=? and C03=? group by A01", docNo.Trim, source).Rows
                SqlP_Exec(DB, "update TBB152 set C06=C06-? where A01=?", CDBL_X(r("C04")), Trim(r("A01") & ""))
            Next
            SqlP_Exec(DB, "delete from TBB153 where C02=? and C03=?", docNo.Trim, source)
            Dim rest As Double = CDBL_X(amount)
            If leReduction OrElse rest <= 0 Then Return True
            For Each r As DataRow In SqlP_Table(DB, "select A01,C05-C06-C07 as Bal from TBB152 where C03=? and C05-C06-C07>0 and (C04='' or C04>=?) order by C04,A01", cust.Trim, docDate.Trim).Rows
                Dim take As Double = Math.Min(rest, CDBL_X(r("Bal")))
                Dim seq As Integer = CINT_X(SqlP_Get(DB, "select max(A02) from TBB153 where A01=? and A02<99999", Trim(r("A01") & ""))) + 1
                SqlP_Exec(DB, "insert into TBB153 (A01,A02,C01,C02,C03,C04,C05,C06,C07,C08) values (?,?,?,?,?,?,'','',0,0)", Trim(r("A01") & ""), seq, docDate.Trim, docNo.Trim, source, take)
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
    ''' One purchase order (TBB022/TBB023) per supplier of dt (A01 item, C01 qty, C02 supplier, C03 price), dated day, with
    ''' title in C05; rNos gets their numbers as N'..',N'..'.
    ''' </summary>
    Public Function fun_AD_PurMinSupp(ByRef DB As EZTSlogic.ClassDB, ByVal byC08 As String, ByVal day As String, ByVal byWH As String, ByVal dt As DataTable,
                                      ByVal title As String, ByRef rNos As String, ByRef rErr As String) As Boolean
        rNos = ""
        Try
            For Each sup As String In dt.AsEnumerable.Select(Function(r) Trim(r("C02") & "")).Distinct.ToList
                Dim no As String = NumberMY(DB, "TBB022", "A01", day, False)
                SqlP_Exec(DB, "insert into TBB022 (A01,C01,C02,C05,C08,C09) values (?,?,?,?,?,?)", no, day, sup, fw(title), byC08, byWH)
                Dim seq As Integer = 0
                For Each r As DataRow In dt.Select("C02=" & SqlInserts(sup))
                    seq += 1
                    SqlP_Exec(DB, "insert into TBB023 (A01,A02,C01,C02,C03,C04) values (?,?,?,?,?,?)", no, seq, Trim(r("A01") & ""), CDBL_X(r("C01")), CDBL_X(r("C03")), CDBL_X(r("C01")) * CDBL_X(r("C03")))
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
End Module
