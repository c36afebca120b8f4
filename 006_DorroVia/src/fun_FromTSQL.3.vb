' Builds, for a data-entry form, the SQL text of its document-list query and the grid column
' layout used to browse that form's documents. The single function picks a branch by the form's
' lowercased Name. Each branch resizes the four ByRef arrays the caller passed in, fills header
' texts and width factors from index 1 upward, and then assembles the query. The query is a select
' list from fun_FormColHand, a parenthesized join chain, a date window around the global Cdays,
' filters read from the form's combo boxes, and an order by clause. Globals such as Cdays,
' PuTBB9L_C45, PuTBB9L_C45UN, PuWarehouseInValue_失效 and the item-type lists on AdoConn1 are read
' but never written here; the caller gets the arrays back through ByRef and the SQL as the return
' value.
Partial Module fun_FromTSQL
    ''' <summary>
    ''' With no As clause the declared return type is Object, but the only value returned is the
    ''' String sqlX. cFname, leColLen, aRet and aSelFlag are ByRef because the matched branch ReDims
    ''' them, so the caller's variables end up referring to the new arrays and their old contents
    ''' are dropped. The optional flags are read by few branches: bybleFlag1 only by frmDailySale,
    ''' byFlag1 only by frmTransferMaster, and bybleFlag2 by frmTransferMaster and
    ''' frmTransferMaster1.
    ''' </summary>
    Function fun_FormSQL(ByRef objForm As Form, ByRef cFname() As String, ByRef leColLen() As Double, ByRef aRet() As String, ByRef aSelFlag() As String, Optional ByVal bybleFlag1 As Boolean = False, Optional ByVal byFlag1 As String = "", Optional ByVal bybleFlag2 As Boolean = False)
        ' Keeps its initial value when no Case matches, so an unknown form name gets that value
        ' back instead of an exception.
        Dim sqlX As String = ""
        ' Start and end of the branch's date window, produced as yyyy/MM/dd text except where a
        ' branch copies Cdays as is; both are passed through SqlInsert before entering the SQL.
        Dim cDayS0 As String
        Dim cDayE0 As String

        ' Lowercasing here, together with ToLower on every Case literal, makes the match
        ' case-insensitive: a form named "FRMPURCHASE" still lands in the frmPurchase branch. A
        ' new Case must lowercase its literal too, or names containing capitals will never reach
        ' it.
        Dim mName As String = objForm.Name.ToLower
        Select Case mName
            '進貨單
            Case ("frmItemList").ToLower, ("frmItemList13".ToLower)

                cDayS0 = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")
                ' An upper bound of 11 gives twelve slots, 0 to 11. Headers fill 1 to 11, and slot
                ' 0 keeps its default: Nothing for the String arrays and 0 for leColLen.
                ReDim cFname(11), leColLen(11), aRet(11), aSelFlag(11)
                ' leColLen is Double, so each string literal is converted implicitly when stored:
                ' "1" becomes 1 and "2" becomes 2.
                cFname(1) = fw("單號") : leColLen(1) = "1"
                cFname(2) = fw("日期") : leColLen(2) = "1"
                cFname(3) = fw("廠商") : leColLen(3) = "1"
                cFname(4) = fw("總金額") : leColLen(4) = "1"
                cFname(5) = fw("店點") : leColLen(5) = "1"
                cFname(6) = fw("備註") : leColLen(6) = "2"
                cFname(7) = fw("Email通知") : leColLen(7) = "1"
                cFname(8) = fw("最後通知時間") : leColLen(8) = "2"
                cFname(9) = fw("停止進貨") : leColLen(9) = "1"
                cFname(10) = fw("據點") : leColLen(10) = "1"
                cFname(11) = fw("預計到貨日") : leColLen(11) = "1"

                ' The select list for this branch is fetched under the fixed name "frmItemList",
                ' so both form names matched above receive the same columns.
                sqlX = String.Format(" select {0} ", fun_FormColHand("frmItemList", True))

                ' Joins are nested in parentheses, with one "(" after from for each join that
                ' follows. Here there are two joins and two opening parentheses. Adding a join
                ' means adding one more "(" and closing it after the new on clause.
                sqlX = sqlX & " from ((TBB022 a left join TBA006 b on a.C02 = b.A01)"
                sqlX = sqlX & " left join TBA106 e on a.C09=e.A01)"
                ' 1=0 is false for every row, so this query returns the column structure with no
                ' rows, and no date or combo filter is added.
                sqlX = sqlX & " where 1=0"
            ' frmPurchase and frmPurchase3 share this branch. Unlike the frmItemList branch,
            ' fun_FormColHand receives the actual form name, so each of the two names gets its own
            ' select list.
            Case ("frmPurchase").ToLower, ("frmPurchase3").ToLower '採購單
                ' Declared as Object because two different form classes arrive here. The
                ' Controls("ComboA02") and Controls("ComboC09") lookups and their SelectedValue
                ' reads are therefore resolved by control name at run time through late binding.
                Dim frm0 As Object = objForm
                ' The window runs two months either side of Cdays. With Cdays on the 15th, the
                ' bounds are the 15th two months earlier and the 15th two months later. From the
                ' 31st, a target month of 30 days gives the 30th, because DateAdd clamps to the
                ' last day of the month.
                cDayS0 = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")

                ReDim cFname(11), leColLen(11), aRet(11), aSelFlag(11)
                cFname(1) = fw("採購單號") : leColLen(1) = "1"
                cFname(2) = fw("日期") : leColLen(2) = "1"
                cFname(3) = fw("廠商") : leColLen(3) = "1"
                cFname(4) = fw("總金額") : leColLen(4) = "1"
                cFname(5) = fw("店點") : leColLen(5) = "1"
                cFname(6) = fw("備註") : leColLen(6) = "2"
                cFname(7) = fw("Email通知") : leColLen(7) = "1"
                cFname(8) = fw("最後通知時間") : leColLen(8) = "2"
                cFname(9) = fw("停止進貨") : leColLen(9) = "1"
                cFname(10) = fw("據點") : leColLen(10) = "1"
                cFname(11) = fw("預計到貨日") : leColLen(11) = "1"

                sqlX = String.Format(" select {0} ", fun_FormColHand(frm0.Name, True))

                sqlX = sqlX & " from ((TBB022 a left join TBA006 b on a.C02 = b.A01)"
                sqlX = sqlX & " left join TBA106 e on a.C09=e.A01)"
                ' between is inclusive at both ends, so documents dated exactly on cDayS0 or
                ' cDayE0 are listed.
                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                ' Convert.ToString turns a Nothing SelectedValue into empty text. Replace doubles
                ' every single quote, so a value a'b is written as 'a''b' and stays one literal
                ' instead of ending the string early.
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0.Controls("ComboA02").SelectedValue).Replace("'", "''") & "'"
                ' Both combo filters are always appended here, so a blank selection still adds a
                ' condition that compares a.C09 with empty text.
                sqlX = sqlX & " and a.C09='" & Convert.ToString(frm0.Controls("ComboC09").SelectedValue).Replace("'", "''") & "'"
                ' Newest date first; within a date, rows sort by A02 ascending, then by A01
                ' descending.
                sqlX = sqlX & " order by a.C01 desc,a.A02,a.A01 desc "
                ' Clears only this local reference; the form object itself is left as it was.
                frm0 = Nothing
            Case ("frmPurchase0").ToLower '採購單
                ' Typed as the concrete form class, so ComboA02 and ComboC09 are reached as
                ' members and checked at compile time. The assignment from Form is a narrowing
                ' conversion, which is accepted implicitly here.
                Dim frm0 As frmPurchase0 = objForm
                cDayS0 = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")

                ' Ten headers instead of eleven; this branch reads TBB022L rather than TBB022.
                ReDim cFname(10), leColLen(10), aRet(10), aSelFlag(10)
                cFname(1) = fw("申購單號") : leColLen(1) = "1"
                cFname(2) = fw("日期") : leColLen(2) = "1"
                cFname(3) = fw("申購員工") : leColLen(3) = "1"
                cFname(4) = fw("總金額") : leColLen(4) = "1"
                cFname(5) = fw("店點") : leColLen(5) = "1"
                cFname(6) = fw("據點") : leColLen(6) = "1"
                cFname(7) = fw("備註") : leColLen(7) = "2"
                cFname(8) = fw("Email通知") : leColLen(8) = "1"
                cFname(9) = fw("最後通知時間") : leColLen(9) = "2"
                cFname(10) = fw("停止進貨") : leColLen(10) = "1"

                sqlX = String.Format(" select {0} ", fun_FormColHand(frm0.Name, True))

                ' Three joins, hence three opening parentheses. The extra join brings in TBA007 on
                ' a.C08.
                sqlX = sqlX & " from (((TBB022L a left join TBA006 b on a.C02 = b.A01)"
                sqlX = sqlX & " left join TBA106 e on a.C09=e.A01) left join TBA007 f on a.C08 =f.A01) "
                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0.ComboA02.SelectedValue).Replace("'", "''") & "'"
                sqlX = sqlX & " and a.C09='" & Convert.ToString(frm0.ComboC09.SelectedValue).Replace("'", "''") & "'"
                sqlX = sqlX & " order by a.C01 desc,a.A02,a.A01 desc "
                frm0 = Nothing
            Case ("frmPurchase1").ToLower '採購單-原料
                Dim frm0 As frmPurchase1 = objForm
                cDayS0 = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")

                ' Four headers for the TBB165 listing.
                ReDim cFname(4), leColLen(4), aRet(4), aSelFlag(7)
                cFname(1) = fw("申購單號") : leColLen(1) = "1"
                cFname(2) = fw("日期") : leColLen(2) = "1"
                cFname(3) = fw("申購說明") : leColLen(3) = "1"
                cFname(4) = fw("區分") : leColLen(4) = "1"

                sqlX = String.Format(" select {0} ", fun_FormColHand(frm0.Name, True))

                sqlX = sqlX & " from (((TBB165 a left join TBA006 b on a.C02 = b.A01)"
                sqlX = sqlX & " left join TBA106 e on a.C09=e.A01) left join TBA007 f on a.C08 =f.A01) "
                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                ' The value for the a.C09 condition comes from ComboC04, and this branch adds no
                ' A02 filter.
                sqlX = sqlX & " and a.C09='" & Convert.ToString(frm0.ComboC04.SelectedValue).Replace("'", "''") & "'"

                ' Ascending by date and A01, unlike the descending order used in the other
                ' purchase branches.
                sqlX = sqlX & " order by a.C01,a.A01"
                frm0 = Nothing
            Case ("frmPurchaseEn").ToLower
                ' The frmPurchase pattern again, reading TBB022Q.
                Dim frm0 As frmPurchaseEn = objForm
                cDayS0 = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")

                ReDim cFname(11), leColLen(11), aRet(11), aSelFlag(11)
                cFname(1) = fw("國外採購單號") : leColLen(1) = "1"
                cFname(2) = fw("日期") : leColLen(2) = "1"
                cFname(3) = fw("廠商") : leColLen(3) = "1"
                cFname(4) = fw("總金額") : leColLen(4) = "1"
                cFname(5) = fw("店點") : leColLen(5) = "1"
                cFname(6) = fw("備註") : leColLen(6) = "2"
                cFname(7) = fw("Email通知") : leColLen(7) = "1"
                cFname(8) = fw("最後通知時間") : leColLen(8) = "2"
                cFname(9) = fw("停止進貨") : leColLen(9) = "1"
                cFname(10) = fw("據點") : leColLen(10) = "1"
                cFname(11) = fw("預計到貨日") : leColLen(11) = "1"

                sqlX = String.Format(" select {0} ", fun_FormColHand(frm0.Name, True))

                sqlX = sqlX & " from ((TBB022Q a left join TBA006 b on a.C02 = b.A01)"
                sqlX = sqlX & " left join TBA106 e on a.C09=e.A01)"

                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0.ComboA02.SelectedValue).Replace("'", "''") & "'"
                sqlX = sqlX & " and a.C09='" & Convert.ToString(frm0.ComboC09.SelectedValue).Replace("'", "''") & "'"

                sqlX = sqlX & " order by a.C01 desc,a.A02,a.A01 desc "
                frm0 = Nothing
            Case ("frmTransferMaster").ToLower
                Dim frm0 As frmTransferMaster = objForm

                cDayS0 = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")

                ' Six headers; this branch and frmTransferMaster1 list documents with matching
                ' header texts.
                ReDim cFname(6), leColLen(6), aRet(6), aSelFlag(6)
                cFname(1) = fw("調撥單號") : leColLen(1) = "1"
                cFname(2) = fw("日期") : leColLen(2) = "1"
                cFname(3) = fw("調整人") : leColLen(3) = "1"
                cFname(4) = fw("調出據點") : leColLen(4) = "1"
                cFname(5) = fw("調入據點") : leColLen(5) = "1"
                cFname(6) = fw("備註") : leColLen(6) = "1"

                sqlX = String.Format(" Select {0} ", fun_FormColHand(frm0.Name, True))

                ' Three joins and three parentheses. TBA106 is joined twice, as c on C02 and as d
                ' on C03. Because both are inner joins, a row appears only when both C02 and C03
                ' match an A01 in TBA106.
                sqlX = sqlX & " from (((TBB107 a "
                sqlX = sqlX & " left join TBA007 b on a.C04=b.A01) "
                sqlX = sqlX & " inner join TBA106 c on a.C02=c.A01) "
                sqlX = sqlX & " inner join TBA106 d on a.C03=d.A01) "

                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                ' Only rows whose C07 equals empty text qualify in this branch.
                sqlX = sqlX & " and a.C07=''" 'a.C07= 0:申請 1:審核
                ' byFlag1 "B" moves the location filter to a.C03, using ComboC03. Any other value,
                ' including the default, filters a.C02 with ComboC02.
                If byFlag1 = "B" Then
                    sqlX = sqlX & " and a.C03='" & Convert.ToString(frm0.ComboC03.SelectedValue).Replace("'", "''") & "'"
                Else
                    sqlX = sqlX & " and a.C02='" & Convert.ToString(frm0.ComboC02.SelectedValue).Replace("'", "''") & "'"
                End If
                ' bybleFlag2 makes the where clause false through 1=0, so no rows come back but
                ' the columns remain. It is appended before order by, which must stay the last
                ' clause.
                If bybleFlag2 Then
                    sqlX = sqlX & " and 1=0"
                End If
                sqlX = sqlX & " order by a.C01 desc, a.A01 "


                frm0 = Nothing
            Case ("frmTransferMaster1").ToLower
                Dim frm0 As frmTransferMaster1 = objForm

                ' The same two-month window and headers as frmTransferMaster, but reading TBB109.
                cDayS0 = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")

                ReDim cFname(6), leColLen(6), aRet(6), aSelFlag(6)
                cFname(1) = fw("調撥單號") : leColLen(1) = "1"
                cFname(2) = fw("日期") : leColLen(2) = "1"
                cFname(3) = fw("調整人") : leColLen(3) = "1"
                cFname(4) = fw("調出據點") : leColLen(4) = "1"
                cFname(5) = fw("調入據點") : leColLen(5) = "1"
                cFname(6) = fw("備註") : leColLen(6) = "1"

                sqlX = String.Format(" Select {0} ", fun_FormColHand(frm0.Name, True))

                sqlX = sqlX & " from (((TBB109 a "
                sqlX = sqlX & " left join TBA007 b on a.C04=b.A01) "
                sqlX = sqlX & " inner join TBA106 c on a.C02=c.A01) "
                sqlX = sqlX & " inner join TBA106 d on a.C03=d.A01) "

                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                ' Here only rows with C07 equal to '0' qualify.
                sqlX = sqlX & " and a.C07='0'" 'a.C07= 0:申請 1:審核
                sqlX = sqlX & " and a.C02='" & Convert.ToString(frm0.ComboC02.SelectedValue).Replace("'", "''") & "'"
                ' As in frmTransferMaster, the flag empties the result while keeping the statement
                ' valid with its trailing order by.
                If bybleFlag2 Then
                    sqlX = sqlX & " and 1=0"
                End If
                sqlX = sqlX & " order by a.C01 desc, a.A01 "


                frm0 = Nothing

            ' Same table and joins as frmTransferMaster1, but with no C07 condition and no
            ' bybleFlag2 check, so rows of every C07 value within the window are listed.
            Case ("frmTransferRequisition").ToLower
                Dim frm0 As frmTransferRequisition = objForm

                cDayS0 = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")

                ' Six headers, as in the two transfer branches above.
                ReDim cFname(6), leColLen(6), aRet(6), aSelFlag(5)
                cFname(1) = fw("調撥申請單號") : leColLen(1) = "1"
                cFname(2) = fw("日期") : leColLen(2) = "1"
                cFname(3) = fw("調整人") : leColLen(3) = "1"
                cFname(4) = fw("調出據點") : leColLen(4) = "1"
                cFname(5) = fw("調入據點") : leColLen(5) = "1"
                cFname(6) = fw("備註") : leColLen(6) = "1"

                sqlX = String.Format(" Select {0} ", fun_FormColHand(frm0.Name, True))

                sqlX = sqlX & " from (((TBB109 a "
                sqlX = sqlX & " left join TBA007 b on a.C04=b.A01) "
                sqlX = sqlX & " inner join TBA106 c on a.C02=c.A01) "
                sqlX = sqlX & " inner join TBA106 d on a.C03=d.A01) "

                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                ' Only the C02 location is filtered; the incoming location is not.
                sqlX = sqlX & " and a.C02='" & Convert.ToString(frm0.ComboC02.SelectedValue).Replace("'", "''") & "'"

                sqlX = sqlX & " order by a.C01 desc, a.A01 "


                frm0 = Nothing

            Case ("frmQuotation").ToLower '報價單
                Dim frm0 As frmQuotation = objForm
                ' The window ends on Cdays itself and starts 31 days earlier. If the previous
                ' month has 31 days, the start falls on the same day number one month back. cDayE0
                ' is Cdays copied as is, not reformatted.
                cDayS0 = FormatDay(DateAdd(DateInterval.Day, -31, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = Cdays

                ' Thirteen headers, with fractional width factors.
                ReDim cFname(13), leColLen(13), aRet(13), aSelFlag(13)
                ' "1.5" converts to 1.5 and "0.7" to 0.7 in the Double array.
                cFname(1) = fw("報價單號") : leColLen(1) = "1.5"
                cFname(2) = fw("代號") : leColLen(2) = "0.7"
                cFname(3) = fw("日期") : leColLen(3) = "1.5"
                cFname(4) = fw("報價人") : leColLen(4) = "1.5"
                cFname(5) = fw("訂金") : leColLen(5) = "1.5"
                cFname(6) = fw("尚需支付") : leColLen(5) = "1.5"
                cFname(7) = fw("總金額") : leColLen(5) = "1.5"
                cFname(8) = fw("訂購人") : leColLen(6) = "1"
                cFname(9) = fw("訂購人手機") : leColLen(7) = "1.2"
                cFname(10) = fw("備註") : leColLen(8) = "3"
                cFname(11) = fw("狀態") : leColLen(8) = "3"
                cFname(12) = fw("Email通知") : leColLen(8) = "3"
                cFname(13) = fw("最後通知時間") : leColLen(8) = "3"

                ' Select list for the quotation form; rows come from TBB009L.
                sqlX = String.Format(" Select {0} ", fun_FormColHand(frm0.Name, True))

                ' Two joins, two parentheses. TBA106 is aliased h and matched on C63.
                sqlX = sqlX & " from ((TBB009L a "
                sqlX = sqlX & " left join TBA007 b on a.C05= b.a01)"
                sqlX = sqlX & " left join TBA106 h on a.C63= h.A01)"
                ' PuTBB9L_C45 is spliced in raw, so it must already be a comma-separated list of
                ' SQL literals. Both C45 conditions must hold, so a row needs C45 equal to '0',
                ' '0' present in that list, and C48 equal to 'Y'.
                sqlX = sqlX & " where a.C45 in (" & PuTBB9L_C45 & ")  and a.C45='0' and a.C48='Y'"

                ' This branch windows on C53 rather than C01.
                sqlX = sqlX & " and a.C53 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0.ComboA02.SelectedValue).Replace("'", "''") & "'"

                ' Appended only when the global is non-blank after Trim; an empty list would leave
                ' "not in()", which SQL rejects. The list is spliced raw, so it must hold
                ' ready-made literals.
                If Not PuWarehouseInValue_失效.Trim = "" Then sqlX = sqlX & " and a.C63 not in(" & PuWarehouseInValue_失效 & ")"

                ' SelectedValue.ToString is called directly, so SelectedValue must not be Nothing
                ' here. A blank selection skips the C63 filter and lists every location not
                ' excluded by the previous clause.
                If Not frm0.ComboC63.SelectedValue.ToString.Trim = "" Then
                    sqlX = sqlX & " and a.C63='" & Convert.ToString(frm0.ComboC63.SelectedValue).Replace("'", "''") & "'"
                End If
                sqlX = sqlX & " order by a.C53,a.A02,a.A01"
                frm0 = Nothing
            Case ("frmQuotationEn").ToLower  '國外報價單
                Dim frm0 As frmQuotationEn = objForm
                cDayS0 = FormatDay(DateAdd(DateInterval.Day, -31, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = Cdays

                ReDim cFname(13), leColLen(13), aRet(13), aSelFlag(13)
                cFname(1) = fw("國外報價單號") : leColLen(1) = "1.5"
                cFname(2) = fw("代號") : leColLen(2) = "0.7"
                cFname(3) = fw("日期") : leColLen(3) = "1.5"
                cFname(4) = fw("報價人") : leColLen(4) = "1.5"
                cFname(5) = fw("訂金") : leColLen(5) = "1.5"
                cFname(6) = fw("尚需支付") : leColLen(5) = "1.5"
                cFname(7) = fw("總金額") : leColLen(5) = "1.5"
                cFname(8) = fw("訂購人") : leColLen(6) = "1"
                cFname(9) = fw("訂購人手機") : leColLen(7) = "1.2"
                cFname(10) = fw("備註") : leColLen(8) = "3"
                cFname(11) = fw("狀態") : leColLen(8) = "3"
                cFname(12) = fw("Email通知") : leColLen(8) = "3"
                cFname(13) = fw("最後通知時間") : leColLen(8) = "3"

                ' Mirrors frmQuotation but reads TBB009Q.
                sqlX = String.Format(" Select {0} ", fun_FormColHand(frm0.Name, True))

                sqlX = sqlX & " from ((TBB009Q a "
                sqlX = sqlX & " left join TBA007 b on a.C05= b.a01)"
                sqlX = sqlX & " left join TBA106 h on a.C63= h.A01)"
                ' No C48 condition in this branch, so rows pass whatever their C48 value.
                sqlX = sqlX & " where a.C45 in (" & PuTBB9L_C45 & ") and a.C45='0' "

                sqlX = sqlX & " and a.C53 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0.ComboA02.SelectedValue).Replace("'", "''") & "'"

                ' The C63 and exclusion filters come in reverse order compared with frmQuotation;
                ' the resulting row set is the same because both clauses are joined by and.
                If Not frm0.ComboC63.SelectedValue.ToString.Trim = "" Then
                    sqlX = sqlX & " and a.C63='" & Convert.ToString(frm0.ComboC63.SelectedValue).Replace("'", "''") & "'"
                End If

                If Not PuWarehouseInValue_失效.Trim = "" Then sqlX = sqlX & " and a.C63 not in(" & PuWarehouseInValue_失效 & ")"

                sqlX = sqlX & " order by a.C53,a.A02,a.A01"
                frm0 = Nothing

            Case ("frmItemReturn").ToLower '進貨銷退單
                Dim frm0 As frmItemReturn = objForm
                cDayS0 = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")
                ' Six headers for the TBB016 listing.
                ReDim cFname(6), leColLen(6), aRet(5), aSelFlag(5)
                cFname(1) = fw("進貨退回單號") : leColLen(1) = "1"
                cFname(2) = fw("日期") : leColLen(2) = "1"
                cFname(3) = fw("廠商") : leColLen(3) = "1"
                cFname(4) = fw("總金額") : leColLen(4) = "1"
                cFname(5) = fw("店點") : leColLen(5) = "1"
                cFname(6) = fw("據點") : leColLen(6) = "1"

                sqlX = String.Format(" Select {0} ", fun_FormColHand(frm0.Name, True))

                ' TBA106 is aliased x here and matched on C13.
                sqlX = sqlX & " from ((TBB016 a left join TBA006 b on a.C02 =b.A01 )"
                sqlX = sqlX & " left join TBA106 x on a.C13=x.A01)"
                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0.ComboA02.SelectedValue).Replace("'", "''") & "'"
                ' The location filter is always appended, even for a blank selection.
                sqlX = sqlX & " and a.C13='" & Convert.ToString(frm0.ComboC13.SelectedValue).Replace("'", "''") & "'"
                sqlX = sqlX & " order by a.C01 desc,a.A02,a.A01 desc "
                frm0 = Nothing

            Case ("frmMaterialReturn").ToLower '其他入庫(成品)
                Dim frm0 As frmMaterialReturn = objForm
                cDayS0 = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")
                ReDim cFname(6), leColLen(6), aRet(5), aSelFlag(5)
                cFname(1) = fw("入庫單號") : leColLen(1) = "1"
                cFname(2) = fw("日期") : leColLen(2) = "1"
                cFname(3) = fw("類別") : leColLen(3) = "1"
                cFname(4) = fw("總金額") : leColLen(4) = "1"
                cFname(5) = fw("店點") : leColLen(5) = "1"
                cFname(6) = fw("據點") : leColLen(6) = "1"

                sqlX = String.Format(" Select {0} ", fun_FormColHand(frm0.Name, True))
                ' One join only, hence a single opening parenthesis.
                sqlX = sqlX & " from (TBB020 a "
                sqlX = sqlX & " left join TBA106 x on a.C10=x.A01)"

                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                ' AdoConn1.puInItemType is spliced raw as the list of allowed C08 values and must
                ' already be SQL-ready text.
                sqlX = sqlX & " and a.C08 in(" & AdoConn1.puInItemType & ")"
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0.ComboA02.SelectedValue).Replace("'", "''") & "'"
                sqlX = sqlX & " and a.C10='" & Convert.ToString(frm0.ComboC10.SelectedValue).Replace("'", "''") & "'"
                sqlX = sqlX & " order by a.C01 desc,a.A02,a.A01 desc"
                frm0 = Nothing

            Case ("frmMaterialOut").ToLower '其他出庫(原料)
                Dim frm0 As frmMaterialOut = objForm
                cDayS0 = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")
                ReDim cFname(7), leColLen(7), aRet(6), aSelFlag(5)
                cFname(1) = fw("出庫單號") : leColLen(1) = "1"
                cFname(2) = fw("日期") : leColLen(2) = "1"
                cFname(3) = fw("類別") : leColLen(3) = "1"
                cFname(4) = fw("總金額") : leColLen(4) = "1"
                cFname(5) = fw("店點") : leColLen(5) = "1"
                cFname(6) = fw("銷售單號") : leColLen(5) = "1"
                cFname(7) = fw("據點") : leColLen(7) = "1"

                sqlX = String.Format(" Select {0} ", fun_FormColHand(frm0.Name, True))
                ' Same single-join shape as frmMaterialReturn, reading TBB018 with the location in
                ' C11.
                sqlX = sqlX & " from (TBB018 a"
                sqlX = sqlX & " left join TBA106 x on a.C11=x.A01)"
                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & " "
                ' The outgoing counterpart: C08 values come from AdoConn1.puOutItemType.
                sqlX = sqlX & " and a.C08 in(" & AdoConn1.puOutItemType & ")" '顯示所以原料
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0.ComboA02.SelectedValue).Replace("'", "''") & "'"
                sqlX = sqlX & " and a.C11='" & Convert.ToString(frm0.ComboC11.SelectedValue).Replace("'", "''") & "'"
                sqlX = sqlX & " order by a.C01 desc,a.A02,a.A01 desc"
                frm0 = Nothing

            Case ("frmInvtryChange").ToLower '庫存調整單
                ' This branch lists TBB006 documents.
                Dim frm0 As frmInvtryChange = objForm
                cDayS0 = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")
                ReDim cFname(8), leColLen(8), aRet(7), aSelFlag(7)
                cFname(1) = fw("調整單號") : leColLen(1) = "1"
                cFname(2) = fw("日期") : leColLen(2) = "1"
                cFname(3) = fw("調整時間") : leColLen(3) = "1"
                cFname(4) = fw("調整人") : leColLen(4) = "1"
                cFname(5) = fw("總金額") : leColLen(5) = "1"
                cFname(6) = fw("店點") : leColLen(6) = "1"
                cFname(7) = fw("備註") : leColLen(7) = "1"
                cFname(8) = fw("據點") : leColLen(8) = "1"

                sqlX = String.Format(" Select {0} ", fun_FormColHand(frm0.Name, True))

                sqlX = sqlX & " from ((TBB006 a "
                ' An inner join, so a document whose C09 has no match in TBA007 is left out of the
                ' list.
                sqlX = sqlX & " inner join TBA007 b on a.C09=b.A01 )"
                sqlX = sqlX & " left join TBA106 x on a.C13=x.A01)"

                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                ' Only rows whose C11 is empty text qualify.
                sqlX = sqlX & " and a.C11='' " 'C11=異動碼
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0.ComboA02.SelectedValue).Replace("'", "''") & "'"
                sqlX = sqlX & " and a.C13='" & Convert.ToString(frm0.ComboC13.SelectedValue).Replace("'", "''") & "'"
                sqlX = sqlX & " order by a.C01 desc,a.A01 desc"
                frm0 = Nothing
            Case ("frmReturnSale").ToLower  '銷退單
                Dim frm0 As frmReturnSale = objForm

                ' The window is computed after the ReDim; the order of these steps does not
                ' matter, since neither depends on the other.
                ReDim cFname(8), leColLen(8), aRet(8), aSelFlag(8)
                cDayS0 = FormatDay(DateAdd(DateInterval.Day, -31, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = Cdays

                cFname(1) = fw("銷退單號") : leColLen(1) = "1.5"
                cFname(2) = fw("代號") : leColLen(2) = "0.7"
                cFname(3) = fw("日期") : leColLen(3) = "1.5"
                cFname(4) = fw("服務員") : leColLen(4) = "1.5"
                cFname(5) = fw("總金額") : leColLen(5) = "1.5"
                cFname(6) = fw("顧客姓名") : leColLen(6) = "1"
                cFname(7) = fw("行動電話") : leColLen(7) = "1.2"
                cFname(8) = fw("備註") : leColLen(8) = "3"

                sqlX = String.Format(" Select {0} ", fun_FormColHand(frm0.Name, True))

                ' Three joins: TBA007 on C05, TBA037 on C04, and TBA106 aliased h on C43.
                sqlX = sqlX & " from (((TBB009R a"
                sqlX = sqlX & " left join TBA007 b on a.C05= b.a01)"
                sqlX = sqlX & " left join TBA037 c on a.C04=c.A01)"
                sqlX = sqlX & " left join TBA106 h on a.C43=h.A01)"

                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0.ComboA02.SelectedValue).Replace("'", "''") & "'"
                ' Same precondition as in frmQuotation: SelectedValue must not be Nothing, and a
                ' blank selection skips the C43 filter.
                If Not frm0.ComboC43.SelectedValue.ToString.Trim = "" Then
                    sqlX = sqlX & " and a.C43='" & Convert.ToString(frm0.ComboC43.SelectedValue).Replace("'", "''") & "'"
                End If
                If Not PuWarehouseInValue_失效.Trim = "" Then sqlX = sqlX & " and a.C43 not in(" & PuWarehouseInValue_失效 & ")"

                ' Sorted by A01 only, newest number first, with no date key.
                sqlX = sqlX & " order by a.A01 desc "
                frm0 = Nothing

            Case ("frmCustOrder").ToLower  '訂單
                Dim frm0 As frmCustOrder = objForm

                ' Twelve headers, one more than the quotation branch has after removing the notice
                ' columns.
                ReDim cFname(12), leColLen(12), aRet(12), aSelFlag(12)
                cDayS0 = FormatDay(DateAdd(DateInterval.Day, -31, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = Cdays

                cFname(1) = fw("訂單單號") : leColLen(1) = "1.5"
                cFname(2) = fw("代號") : leColLen(2) = "0.7"
                cFname(3) = fw("訂單日期") : leColLen(3) = "1.5"
                cFname(4) = fw("打單人員") : leColLen(4) = "1.5"
                cFname(5) = fw("訂金") : leColLen(5) = "1.5"
                cFname(6) = fw("尚需支付") : leColLen(5) = "1.5"
                cFname(7) = fw("總金額") : leColLen(5) = "1.5"
                cFname(8) = fw("訂購人") : leColLen(6) = "1"
                cFname(9) = fw("訂購人手機") : leColLen(7) = "1.2"
                cFname(10) = fw("備註") : leColLen(8) = "3"
                cFname(11) = fw("訂單狀態") : leColLen(8) = "3"
                cFname(12) = fw("出貨日期") : leColLen(3) = "1.5"

                sqlX = String.Format(" select {0} ", fun_FormColHand(frm0.Name, True))

                sqlX = sqlX & " from ((TBB009L a "
                sqlX = sqlX & " left join TBA007 b on a.C05= b.a01)"
                sqlX = sqlX & " left join TBA106 h on a.C63= h.A01)"

                ' The exclusion list PuTBB9L_C45UN is spliced raw; rows whose C45 appears in it
                ' are dropped.
                sqlX = sqlX & " where a.C45 not in(" & PuTBB9L_C45UN & ") "


                ' This branch windows on C01, 31 days back to Cdays.
                sqlX = sqlX & " and a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0.ComboA02.SelectedValue).Replace("'", "''") & "'"
                If Not frm0.ComboC63.SelectedValue.ToString.Trim = "" Then
                    sqlX = sqlX & " and a.C63='" & Convert.ToString(frm0.ComboC63.SelectedValue).Replace("'", "''") & "'"
                End If
                If Not PuWarehouseInValue_失效.Trim = "" Then sqlX = sqlX & " and a.C63 not in(" & PuWarehouseInValue_失效 & ")"
                sqlX = sqlX & " order by a.A01 desc "
                frm0 = Nothing
            Case ("frmCustOrderDelete").ToLower  '訂單
                ' Identical to frmCustOrder except that it reads TBB009L_D.
                Dim frm0 As frmCustOrderDelete = objForm

                ReDim cFname(12), leColLen(12), aRet(12), aSelFlag(12)
                cDayS0 = FormatDay(DateAdd(DateInterval.Day, -31, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = Cdays

                cFname(1) = fw("訂單單號") : leColLen(1) = "1.5"
                cFname(2) = fw("代號") : leColLen(2) = "0.7"
                cFname(3) = fw("訂單日期") : leColLen(3) = "1.5"
                cFname(4) = fw("打單人員") : leColLen(4) = "1.5"
                cFname(5) = fw("訂金") : leColLen(5) = "1.5"
                cFname(6) = fw("尚需支付") : leColLen(5) = "1.5"
                cFname(7) = fw("總金額") : leColLen(5) = "1.5"
                cFname(8) = fw("訂購人") : leColLen(6) = "1"
                cFname(9) = fw("訂購人手機") : leColLen(7) = "1.2"
                cFname(10) = fw("備註") : leColLen(8) = "3"
                cFname(11) = fw("訂單狀態") : leColLen(8) = "3"
                cFname(12) = fw("出貨日期") : leColLen(3) = "1.5"

                sqlX = String.Format(" select {0} ", fun_FormColHand(frm0.Name, True))

                ' Same joins as frmCustOrder, on the TBB009L_D table.
                sqlX = sqlX & " from ((TBB009L_D a "
                sqlX = sqlX & " left join TBA007 b on a.C05= b.a01)"
                sqlX = sqlX & " left join TBA106 h on a.C63= h.A01)"

                sqlX = sqlX & " where a.C45 not in(" & PuTBB9L_C45UN & ") "


                sqlX = sqlX & " and a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0.ComboA02.SelectedValue).Replace("'", "''") & "'"
                If Not frm0.ComboC63.SelectedValue.ToString.Trim = "" Then
                    sqlX = sqlX & " and a.C63='" & Convert.ToString(frm0.ComboC63.SelectedValue).Replace("'", "''") & "'"
                End If
                If Not PuWarehouseInValue_失效.Trim = "" Then sqlX = sqlX & " and a.C63 not in(" & PuWarehouseInValue_失效 & ")"
                sqlX = sqlX & " order by a.A01 desc "
                frm0 = Nothing
            Case ("frmRepair").ToLower  '維修單
                ' Same layout as the order branches, reading TBB179.
                Dim frm0 As frmRepair = objForm

                ReDim cFname(12), leColLen(12), aRet(12), aSelFlag(12)
                cDayS0 = FormatDay(DateAdd(DateInterval.Day, -31, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = Cdays

                cFname(1) = fw("維修單單號") : leColLen(1) = "1.5"
                cFname(2) = fw("代號") : leColLen(2) = "0.7"
                cFname(3) = fw("維修日期") : leColLen(3) = "1.5"
                cFname(4) = fw("打單人員") : leColLen(4) = "1.5"
                cFname(5) = fw("訂金") : leColLen(5) = "1.5"
                cFname(6) = fw("尚需支付") : leColLen(5) = "1.5"
                cFname(7) = fw("總金額") : leColLen(5) = "1.5"
                cFname(8) = fw("送修人") : leColLen(6) = "1"
                cFname(9) = fw("送修人手機") : leColLen(7) = "1.2"
                cFname(10) = fw("備註") : leColLen(8) = "3"
                cFname(11) = fw("維修單狀態") : leColLen(8) = "3"
                cFname(12) = fw("出貨日期") : leColLen(3) = "1.5"

                sqlX = String.Format(" select {0} ", fun_FormColHand(frm0.Name, True))

                sqlX = sqlX & " from ((TBB179 a "
                sqlX = sqlX & " left join TBA007 b on a.C05= b.a01)"
                sqlX = sqlX & " left join TBA106 h on a.C63= h.A01)"
                ' 1=1 is true for every row, so each following condition can start with " and" no
                ' matter which of them are present.
                sqlX = sqlX & " where 1=1 "

                sqlX = sqlX & " and a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0.ComboA02.SelectedValue).Replace("'", "''") & "'"
                If Not frm0.ComboC63.SelectedValue.ToString.Trim = "" Then
                    sqlX = sqlX & " and a.C63='" & Convert.ToString(frm0.ComboC63.SelectedValue).Replace("'", "''") & "'"
                End If
                If Not PuWarehouseInValue_失效.Trim = "" Then sqlX = sqlX & " and a.C63 not in(" & PuWarehouseInValue_失效 & ")"
                sqlX = sqlX & " order by a.A01 desc "
                frm0 = Nothing
            Case ("frmLease").ToLower   '租借單
                ' Same layout again, reading TBB184.
                Dim frm0 As frmLease = objForm

                ReDim cFname(12), leColLen(12), aRet(12), aSelFlag(12)
                cDayS0 = FormatDay(DateAdd(DateInterval.Day, -31, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = Cdays

                cFname(1) = fw("租借單單號") : leColLen(1) = "1.5"
                cFname(2) = fw("代號") : leColLen(2) = "0.7"
                cFname(3) = fw("租借日期") : leColLen(3) = "1.5"
                cFname(4) = fw("打單人員") : leColLen(4) = "1.5"
                cFname(5) = fw("訂金") : leColLen(5) = "1.5"
                cFname(6) = fw("尚需支付") : leColLen(5) = "1.5"
                cFname(7) = fw("總金額") : leColLen(5) = "1.5"
                cFname(8) = fw("租借人") : leColLen(6) = "1"
                cFname(9) = fw("租借人手機") : leColLen(7) = "1.2"
                cFname(10) = fw("備註") : leColLen(8) = "3"
                cFname(11) = fw("租借單狀態") : leColLen(8) = "3"
                cFname(12) = fw("出貨日期") : leColLen(3) = "1.5"

                sqlX = String.Format(" select {0} ", fun_FormColHand(frm0.Name, True))

                sqlX = sqlX & " from ((TBB184 a "
                sqlX = sqlX & " left join TBA007 b on a.C05= b.a01)"
                sqlX = sqlX & " left join TBA106 h on a.C63= h.A01)"
                ' Same 1=1 opener as frmRepair.
                sqlX = sqlX & " where 1=1 "

                sqlX = sqlX & " and a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0.ComboA02.SelectedValue).Replace("'", "''") & "'"
                If Not frm0.ComboC63.SelectedValue.ToString.Trim = "" Then
                    sqlX = sqlX & " and a.C63='" & Convert.ToString(frm0.ComboC63.SelectedValue).Replace("'", "''") & "'"
                End If
                If Not PuWarehouseInValue_失效.Trim = "" Then sqlX = sqlX & " and a.C63 not in(" & PuWarehouseInValue_失效 & ")"
                sqlX = sqlX & " order by a.A01 desc "
                frm0 = Nothing

            Case ("frmDailySale").ToLower  '銷售單
                Dim frm0 As frmDailySale = objForm
                ' bybleFlag1 selects TBB009D instead of TBB009. The name is concatenated into the
                ' from clause, so both tables must carry the columns used in the joins and filters
                ' below.
                Dim mtbb009 As String = ""
                If bybleFlag1 Then
                    mtbb009 = "TBB009D"
                Else
                    mtbb009 = "TBB009"
                End If

                ' A second reference to the same form object; only this one is cleared at the end
                ' of the branch.
                Dim frm0i As frmDailySale = frm0

                ' Eight headers; aSelFlag gets an upper bound of 9.
                ReDim cFname(8), leColLen(8), aRet(8), aSelFlag(9)
                cDayS0 = FormatDay(DateAdd(DateInterval.Day, -31, CDate(Cdays)), "yyyy/MM/dd")
                ' From 31 days before Cdays to 30 days after, 62 calendar days counting both ends.
                cDayE0 = FormatDay(DateAdd(DateInterval.Day, +30, CDate(Cdays)), "yyyy/MM/dd")

                cFname(1) = fw("銷售單號") : leColLen(1) = "1.5"
                cFname(2) = fw("代號") : leColLen(2) = "0.7"
                cFname(3) = fw("日期") : leColLen(3) = "1.5"
                cFname(4) = fw("打單人員") : leColLen(4) = "1.5"
                cFname(5) = fw("總金額") : leColLen(5) = "1.5"
                cFname(6) = fw("顧客姓名") : leColLen(6) = "1"
                cFname(7) = fw("收款方式") : leColLen(7) = "1.2"
                cFname(8) = fw("備註") : leColLen(8) = "3"
                sqlX = String.Format(" select {0} ", fun_FormColHand(frm0i.Name, True))
                ' Four joins, so four opening parentheses follow from.
                sqlX = sqlX & " from ((((" & mtbb009 & " a "
                sqlX = sqlX & " left join TBA007 b on a.C05= b.a01)"
                sqlX = sqlX & " left join TBA037 c on a.C04=c.A01)"
                sqlX = sqlX & " left join TBA106 h on a.C43=h.A01)"
                ' The fourth join brings in TBB009AC on a.C46.
                sqlX = sqlX & " left join TBB009AC i on a.C46=i.A01)"

                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0i.ComboA02.SelectedValue).Replace("'", "''") & "'"
                ' Needs a non-Nothing SelectedValue, as in the other sale branches. A blank
                ' selection skips the C43 filter.
                If Not frm0i.ComboC43.SelectedValue.ToString.Trim = "" Then
                    sqlX = sqlX & " and a.C43='" & Convert.ToString(frm0i.ComboC43.SelectedValue).Replace("'", "''") & "'"
                End If

                If Not PuWarehouseInValue_失效.Trim = "" Then sqlX = sqlX & " and a.C43 not in(" & PuWarehouseInValue_失效 & ")"
                sqlX = sqlX & " order by a.A01 desc "
                frm0i = Nothing

            Case ("frmItemReceived").ToLower '進貨審核
                Dim frm0 As frmItemReceived = objForm
                cDayS0 = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")
                ' Nine headers for TBB014.
                ReDim cFname(9), leColLen(9), aRet(8), aSelFlag(8)
                cFname(1) = fw("進貨單號") : leColLen(1) = "1"
                cFname(2) = fw("日期") : leColLen(2) = "1"
                cFname(3) = fw("廠商") : leColLen(3) = "1"
                cFname(4) = fw("總金額") : leColLen(4) = "1"
                cFname(5) = fw("店點") : leColLen(5) = "1"
                cFname(6) = fw("備註") : leColLen(6) = "2"
                cFname(7) = fw("Email通知") : leColLen(7) = "1"
                cFname(8) = fw("最後通知時間") : leColLen(8) = "2"
                cFname(9) = fw("據點") : leColLen(9) = "1"

                sqlX = String.Format(" select {0} ", fun_FormColHand(frm0.Name, True))
                sqlX = sqlX & " from ((TBB014 a left join TBA006 b on a.C02 = b.A01)"
                sqlX = sqlX & " left join TBA106 x on a.C18=x.A01)"

                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                ' Only rows with empty C31 qualify. The frmBOMItemReceived branch reads the same
                ' table with C31 set to 'TBB163'.
                sqlX = sqlX & " and a.C31=''"  'TBB008進貨單 TABLE name
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0.ComboA02.SelectedValue).Replace("'", "''") & "'"
                ' Concatenating "" turns a Nothing SelectedValue into empty text before the
                ' Fun_App10.Trim check, so no selection is tolerated here. A blank value skips the
                ' C18 filter.
                If Fun_App10.Trim(frm0.ComboC18.SelectedValue & "") <> "" Then
                    sqlX = sqlX & " and a.C18='" & Convert.ToString(frm0.ComboC18.SelectedValue).Replace("'", "''") & "'"
                End If

                sqlX = sqlX & " order by a.C01 desc,a.A02,a.A01 desc "
                frm0 = Nothing
            Case ("frmItemReceived2").ToLower '進貨審核-其他出入庫
                Dim frm0 As frmItemReceived2 = objForm
                cDayS0 = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")
                ' Eight headers; there is no location column in this branch.
                ReDim cFname(8), leColLen(8), aRet(8), aSelFlag(8)
                cFname(1) = fw("進貨單號") : leColLen(1) = "1"
                cFname(2) = fw("日期") : leColLen(2) = "1"
                cFname(3) = fw("廠商") : leColLen(3) = "1"
                cFname(4) = fw("總金額") : leColLen(4) = "1"
                cFname(5) = fw("店點") : leColLen(5) = "1"
                cFname(6) = fw("備註") : leColLen(6) = "2"
                cFname(7) = fw("Email通知") : leColLen(7) = "1"
                cFname(8) = fw("最後通知時間") : leColLen(8) = "2"

                sqlX = String.Format(" select {0} ", fun_FormColHand(frm0.Name, True))
                ' A single join without parentheses, and no TBA106 join.
                sqlX = sqlX & " from TBB014 a left join TBA006 b on a.C02 = b.A01"
                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0.ComboA02.SelectedValue).Replace("'", "''") & "'"
                ' Unlike frmItemReceived, the C18 filter is always added here, even for a blank
                ' selection.
                sqlX = sqlX & " and a.C18='" & Convert.ToString(frm0.ComboC18.SelectedValue).Replace("'", "''") & "'"
                sqlX = sqlX & " order by a.C01 desc,a.A02,a.A01 desc "
                frm0 = Nothing
            Case ("frmBOM").ToLower '完成品請挂單(領料明細送出審核)
                Dim frm0 As frmBOM = objForm
                cDayS0 = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")
                ' Seven headers for TBB163.
                ReDim cFname(7), leColLen(7), aRet(7), aSelFlag(7)
                cFname(1) = fw("單號") : leColLen(1) = "1"
                cFname(2) = fw("店代號") : leColLen(2) = "1"
                cFname(3) = fw("日期") : leColLen(3) = "1"
                cFname(4) = fw("備註") : leColLen(4) = "2"
                cFname(5) = fw("是否組裝") : leColLen(5) = "1"
                cFname(6) = fw("材料來源據點") : leColLen(6) = "1"
                cFname(7) = fw("完成品據點") : leColLen(7) = "1"

                sqlX = String.Format(" select {0} ", fun_FormColHand(frm0.Name, True))
                ' Three joins. TBA106 appears twice, as e on C09 and as f on C32, so both
                ' locations can be shown.
                sqlX = sqlX & " from (((TBB163 a left join TBA006 b on a.C02 = b.A01)"
                sqlX = sqlX & " left join TBA106 e on a.C09=e.A01)"
                sqlX = sqlX & " left join TBA106 f on a.C32=f.A01)"

                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                ' A02 is fixed at 'A' rather than read from a combo.
                sqlX = sqlX & " and a.A02='A'"  'TBB163完成品請挂單 TABLE name
                sqlX = sqlX & " and a.C09='" & Convert.ToString(frm0.ComboC09.SelectedValue).Replace("'", "''") & "'"
                ' Both location combos are always applied, ComboC09 to C09 and ComboC32 to C32.
                sqlX = sqlX & " and a.C32='" & Convert.ToString(frm0.ComboC32.SelectedValue).Replace("'", "''") & "'"

                sqlX = sqlX & " order by a.C01 desc,a.A02,a.A01 desc "
                frm0 = Nothing
            Case ("frmBOMItemReceived").ToLower '進貨審核
                Dim frm0 As frmBOMItemReceived = objForm
                cDayS0 = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")
                ' Same header set as frmItemReceived2.
                ReDim cFname(8), leColLen(8), aRet(8), aSelFlag(8)
                cFname(1) = fw("進貨單號") : leColLen(1) = "1"
                cFname(2) = fw("日期") : leColLen(2) = "1"
                cFname(3) = fw("廠商") : leColLen(3) = "1"
                cFname(4) = fw("總金額") : leColLen(4) = "1"
                cFname(5) = fw("店點") : leColLen(5) = "1"
                cFname(6) = fw("備註") : leColLen(6) = "2"
                cFname(7) = fw("Email通知") : leColLen(7) = "1"
                cFname(8) = fw("最後通知時間") : leColLen(8) = "2"

                sqlX = String.Format(" select {0} ", fun_FormColHand(frm0.Name, True))
                sqlX = sqlX & " from TBB014 a left join TBA006 b on a.C02 = b.A01"
                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                ' Restricts TBB014 to rows whose C31 is 'TBB163'.
                sqlX = sqlX & " and a.C31='TBB163'"  'TBB163完成品請挂單 TABLE name
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0.ComboA02.SelectedValue).Replace("'", "''") & "'"
                ' The C18 filter is always applied.
                sqlX = sqlX & " and a.C18='" & Convert.ToString(frm0.ComboC18.SelectedValue).Replace("'", "''") & "'"
                sqlX = sqlX & " order by a.C01 desc,a.A02,a.A01 desc "
                frm0 = Nothing

            Case ("frmBOMMaterialOut").ToLower '領料明細出庫審批

                Dim frm0 As frmBOMMaterialOut = objForm
                cDayS0 = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")
                ' Eight headers for TBB018.
                ReDim cFname(8), leColLen(8), aRet(8), aSelFlag(8)
                cFname(1) = fw("出庫單號") : leColLen(1) = "1"
                cFname(2) = fw("日期") : leColLen(2) = "1"
                cFname(3) = fw("類別") : leColLen(3) = "1"
                cFname(4) = fw("總金額") : leColLen(4) = "1"
                cFname(5) = fw("店點") : leColLen(5) = "1"
                cFname(6) = fw("銷售單號") : leColLen(6) = "1"
                cFname(7) = fw("倉管人員") : leColLen(7) = "1"
                cFname(8) = fw("備註") : leColLen(8) = "1"


                sqlX = String.Format(" Select {0} ", fun_FormColHand(frm0.Name, True))
                ' A single join to TBA007, aliased c, on C02; there is no TBA106 join here.
                sqlX = sqlX & " from (TBB018 a left join TBA007 c on a.C02=c.A01)"
                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & " "
                sqlX = sqlX & " and a.A02='" & Convert.ToString(frm0.ComboA02.SelectedValue).Replace("'", "''") & "'"
                sqlX = sqlX & " and a.C11='" & Convert.ToString(frm0.ComboC11.SelectedValue).Replace("'", "''") & "'"
                ' Only TBB018 rows whose C21 is 'TBB163'.
                sqlX = sqlX & " and a.C21='TBB163'"

                ' Date descending, then A02 and A01 ascending.
                sqlX = sqlX & " order by a.C01 desc,a.A02,a.A01"
                frm0 = Nothing
            Case ("frmPayment").ToLower

            Case ("frmPettycash").ToLower '零用金
                Dim frm0 As frmPettycash = objForm
                cDayS0 = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
                cDayE0 = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")
                ' Three headers for the TBB165 listing.
                ReDim cFname(3), leColLen(3), aRet(3), aSelFlag(3)
                cFname(1) = fw("零用金單號") : leColLen(1) = "1"
                cFname(2) = fw("日期") : leColLen(2) = "1"
                cFname(3) = fw("申請說明") : leColLen(3) = "1"

                sqlX = String.Format(" select {0} ", fun_FormColHand(frm0.Name, True))

                ' Same table and joins as the frmPurchase1 branch.
                sqlX = sqlX & " from (((TBB165 a left join TBA006 b on a.C02 = b.A01)"
                sqlX = sqlX & " left join TBA106 e on a.C09=e.A01) left join TBA007 f on a.C08 =f.A01) "

                sqlX = sqlX & " where a.C01 between " & SqlInsert(cDayS0, False) & " and " & SqlInsert(cDayE0, False) & ""
                ' As in frmPurchase1, the a.C09 condition takes its value from ComboC04.
                sqlX = sqlX & " and a.C09='" & Convert.ToString(frm0.ComboC04.SelectedValue).Replace("'", "''") & "'"

                ' Date and A01 descending here, whereas frmPurchase1 sorts the same table
                ' ascending.
                sqlX = sqlX & " order by a.C01 desc,a.A01 desc "
                frm0 = Nothing
        End Select
        ' The single return point after End Select; no branch exits early.
        Return sqlX
    End Function

End Module
