' The refund or offset of a sale return as a batch payment (TBB100AP/TBB101AP, type B), the shift check of a new sale or
' return, the download of a stored picture, and the issue of an e-invoice at either provider (helper S).
Partial Module Fun_Appdef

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
End Module
