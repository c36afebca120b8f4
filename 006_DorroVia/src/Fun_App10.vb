' Issues and records coupon numbers from coupon rules held in TBA112, logging each issued number
' in TBB112 or, for coupons redeemed on a sale, in TBB111. The two checkout functions pick the
' rule or rules a sale qualifies for by date window and spending threshold. They then look in
' TBB112 for an earlier issue for the same sale and amount, and only when none exists do they
' advance the rule's counter C25 and insert the new number. fun_CouponAll issues a requested count
' of numbers from one rule inside a transaction and prints each one. The redemption pair computes
' a discount from a coupon code's four-character prefix and rewrites the sale's TBB111 row,
' working through the shared AdoConn1 command or the passed DB.
Partial Module Fun_App10
    ''' <summary>
    ''' Outputs: aRNumeric gets the coupon number, new or previously issued; aRMsg gets the rule's
    ''' C01 text only on a new issue; le結帳開立 says whether the rule's C26 is "A"; le已列印 says whether
    ''' an existing TBB112 row has C05 "Y". Returns True whenever the PuC752 switch is "A", even
    ''' when no rule matches.
    ''' </summary>
    Function fun_CouponInPrn(ByRef DB As EZTSlogic.ClassDB, ByRef le結帳開立 As Boolean,
                             ByRef le已列印 As Boolean, ByRef aRNumeric As String, ByRef aRMsg As String,
                             by銷售單號 As String, by日期 As String, by消費金額 As String) As Boolean
        If PuC752 <> "A" Then Return False '非使用

        Dim strSql As String
        Dim dt1 As New DataTable
        Dim dt2 As New DataTable
        Dim strSql2 As New System.Text.StringBuilder
        Dim sum, C20 As String, C19 As String
        Dim NewC25 As Boolean = True
        ' These defaults hold when no TBA112 rule qualifies: le已列印 stays True and the number and
        ' message stay empty.
        le已列印 = True
        le結帳開立 = False
        aRNumeric = ""
        aRMsg = ""

        ' Picks the single best rule: active (C16 'V'), not flagged C15 'Y', sale date inside
        ' C17..C18, still below its planned count C22, and a threshold C02 at or under the amount.
        ' Ordering by C02 descending makes the highest reachable threshold win, e.g. with
        ' thresholds 500 and 1000, a 1200 sale chooses the 1000 rule.
        strSql = " select Top 1 A01,C01,C19,C20,C21,C22,C25,C26 from TBA112 "
        strSql += " where C16='V' "
        strSql += " and C15<>'" & "Y" & "' "
        strSql += " and '" & Replace(by日期, "'", "''") & "' between C17 and C18"
        strSql += " and C25 < C22" '#20130521#'待列印張數<預計列印張數
        strSql += String.Format(" and C02<={0}", SqlInsert(by消費金額, True))
        strSql += " order by C02 Desc"
        AdoConn1.objCmd.CommandText = strSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(dt1)
        If dt1.Rows.Count > 0 Then
            If dt1.Rows(0).Item("C26") = "A" Then
                le結帳開立 = True
            Else
                le結帳開立 = False
            End If
            '3. 會員票券明細檔(TBB112):
            'Select * from TBB112 Where A02='銷售單號' and C02='消費日期' and C03='消費金額'
            strSql = " select A01,C03,C05 from TBB112 "
            ' An earlier issue for this sale is found by sale number and amount alone, not by
            ' rule, so a repeat call for the same sale reuses that number instead of consuming
            ' another.
            strSql += String.Format(" where A02={0}", SqlInsert(by銷售單號, False))
            strSql += String.Format(" and C03={0}", SqlInsert(by消費金額, True))
            AdoConn1.objCmd.CommandText = strSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt2)
            If dt2.Rows.Count <= 0 Then
                NewC25 = True
                le已列印 = False
            Else
                NewC25 = False
                aRNumeric = dt2.Rows(0).Item("A01").ToString.Trim
                If dt2.Rows(0).Item("C05") = "Y" Then
                    le已列印 = True
                Else
                    le已列印 = False
                End If
            End If
            dt2.Clear()
            dt2.Dispose()

            ' A number is consumed only when no earlier issue exists and the rule is issued at
            ' checkout (C26 'A'); otherwise nothing is written.
            If NewC25 And le結帳開立 Then

                ' C25 must be empty or integer text, or Convert.ToInt32 throws. Empty means none
                ' issued yet, so the counter starts at 1; C25 '7' gives 8. The counter is passed
                ' through AddZero with the length of C19's trimmed text and appended to the
                ' trimmed C20 prefix to form the number.
                If Trim(dt1.Rows(0).Item("C25") & "") = "" Then
                    sum = "1"
                    sum = AddZero(sum, Trim(dt1.Rows(0).Item("C19") & "").ToString.Length)
                    C20 = Trim(dt1.Rows(0).Item("C20") & "") & sum
                Else
                    sum = Convert.ToString(Convert.ToInt32(dt1.Rows(0).Item("C25") & "") + 1)
                    sum = AddZero(sum, Trim(dt1.Rows(0).Item("C19") & "").ToString.Length)
                    C20 = Trim(dt1.Rows(0).Item("C20") & "") & sum
                End If
                aRNumeric = C20

                aRMsg = Trim(dt1.Rows(0).Item("C01") & "")

                ' The counter UPDATE and the TBB112 INSERT are appended to one StringBuilder and
                ' sent in a single Exec_SqlMSAC call. The inserted A02 sale number and C03 amount
                ' are what the lookup above matches on later.
                strSql2.Clear()
                strSql = String.Format("Update TBA112 Set C25={0}", SqlInsert(sum, False))
                strSql += String.Format(" where A01={0}", SqlInsert(dt1.Rows(0).Item("A01"), False))
                strSql2.AppendLine(strSql)

                strSql = "Insert into TBB112 (A01,A02,C01,C02,C03,C04,C05) Values("
                strSql += String.Format("{0},", SqlInsert(aRNumeric, False))
                strSql += String.Format("{0},", SqlInsert(by銷售單號, False))
                strSql += String.Format("{0},", SqlInsert(by日期, False))
                strSql += String.Format("{0},", SqlInsert("", False))
                strSql += String.Format("{0},", SqlInsert(by消費金額, True))
                strSql += String.Format("{0},", SqlInsert("", False))
                strSql += String.Format("{0})", SqlInsert("", False))
                strSql2.AppendLine(strSql)
                Exec_SqlMSAC(DB, strSql2, False, Nothing, Nothing)
            End If
        End If
        dt1.Clear()
        dt1.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Multi-rule variant: fills bydt with every qualifying rule whose C26 is 'A' and issues one
    ''' number per rule for this sale, reporting results in extra columns of bydt instead of ByRef
    ''' outputs.
    ''' </summary>
    Function fun_CouponInAllPrn(ByRef DB As EZTSlogic.ClassDB, ByRef bydt As DataTable,
                                by銷售單號 As String, by日期 As String, by消費金額 As String) As Boolean
        If PuC752 <> "A" Then Return False '非使用
        Dim strSql As String
        Dim dt1 As New DataTable
        Dim strSql2 As New System.Text.StringBuilder
        Dim sum, C20 As String, C19 As String
        Dim NewC25 As Boolean = True
        Dim leused As Boolean = True
        Dim le結帳開立 As Boolean = False
        Dim aRNumeric As String = ""
        Dim aRMsg As String = ""

        ' Reset drops the old schema as well as the rows, so Fill rebuilds the columns from this
        ' query.
        bydt.Clear()
        bydt.Reset()
        ' The four aliases copy C01 only to create string columns in bydt; the loop blanks them
        ' and then uses them as per-row result slots.
        strSql = " select A01,C01,C19,C20,C21,C22,C25,C26,"
        strSql += " C01 as aRNumeric,"
        strSql += " C01 as aRMsg,"
        strSql += " C01 as le結帳開立,"
        strSql += " C01 as le已列印"
        strSql += " from TBA112 "
        strSql += " where C16='V' "
        strSql += " and C15<>'" & "Y" & "' "
        strSql += " and C26='A'"
        strSql += " and '" & Replace(by日期, "'", "''") & "' between C17 and C18"
        strSql += " and C25 < C22" '#20130521#'待列印張數<預計列印張數
        strSql += String.Format(" and C02<={0}", SqlInsert(by消費金額, True))
        strSql += " order by C02 Desc"
        AdoConn1.objCmd.CommandText = strSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(bydt)
        ' A row's result slots stay empty unless a number is issued for that rule in this call.
        For j As Integer = 0 To bydt.Rows.Count - 1
            NewC25 = True : leused = True : le結帳開立 = False
            bydt(j)("aRNumeric") = "" : bydt(j)("aRMsg") = "" : bydt(j)("le結帳開立") = "" : bydt(j)("le已列印") = ""
            If bydt.Rows(j).Item("C26") = "A" Then
                le結帳開立 = True
            Else
                le結帳開立 = False
            End If
            '3. 會員票券明細檔(TBB112):
            'Select * from TBB112 Where A02='銷售單號' and C02='消費日期' and C03='消費金額'
            strSql = " select A01,C03,C05 from TBB112 "
            strSql += String.Format(" where A02={0}", SqlInsert(by銷售單號, False))
            strSql += String.Format(" and C03={0}", SqlInsert(by消費金額, True))
            ' Unlike the single-rule lookup, C02 narrows the search to this rule's A01, matching
            ' the C02 written by the INSERT below, so each rule issues at most one number per sale
            ' and amount.
            strSql += String.Format(" and C02={0}", SqlInsert(Trim(bydt.Rows(j).Item("A01")), False))
            AdoConn1.objCmd.CommandText = strSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt1)
            If dt1.Rows.Count <= 0 Then
                NewC25 = True
                leused = False
            Else
                NewC25 = False
                aRNumeric = dt1.Rows(0).Item("A01").ToString.Trim
                If dt1.Rows(0).Item("C05") = "Y" Then
                    leused = True
                Else
                    leused = False
                End If
            End If
            ' dt1 is reused for every rule; Clear and Reset empty it so the next Fill does not
            ' append to this rule's result.
            dt1.Clear()
            dt1.Reset()
            aRNumeric = "" : aRMsg = ""

            ' le結帳開立 is always true here because the query already requires C26 'A', so issuing
            ' depends only on whether an earlier TBB112 row was found.
            If NewC25 And le結帳開立 Then
                If Trim(bydt.Rows(j).Item("C25") & "") = "" Then
                    sum = "1"
                    sum = AddZero(sum, Trim(bydt.Rows(j).Item("C19") & "").ToString.Length)
                    C20 = Trim(bydt.Rows(j).Item("C20") & "") & sum
                Else
                    sum = Convert.ToString(Convert.ToInt32(bydt.Rows(j).Item("C25") & "") + 1)
                    sum = AddZero(sum, Trim(bydt.Rows(j).Item("C19") & "").ToString.Length)
                    C20 = Trim(bydt.Rows(j).Item("C20") & "") & sum
                End If
                aRNumeric = C20

                aRMsg = Trim(bydt.Rows(j).Item("C01") & "")

                strSql2.Clear()
                strSql = String.Format("Update TBA112 Set C25={0}", SqlInsert(sum, False))
                strSql += String.Format(" where A01={0}", SqlInsert(bydt.Rows(j).Item("A01"), False))
                strSql2.AppendLine(strSql)

                strSql = "Insert into TBB112 (A01,A02,C01,C02,C03,C04,C05) Values("
                strSql += String.Format("{0},", SqlInsert(aRNumeric, False))
                strSql += String.Format("{0},", SqlInsert(by銷售單號, False))
                strSql += String.Format("{0},", SqlInsert(by日期, False))
                strSql += String.Format("{0},", SqlInsert(bydt.Rows(j).Item("A01"), False))
                strSql += String.Format("{0},", SqlInsert(by消費金額, True))
                strSql += String.Format("{0},", SqlInsert("", False))
                strSql += String.Format("{0})", SqlInsert("", False))
                strSql2.AppendLine(strSql)
                Exec_SqlMSAC(DB, strSql2, False, Nothing, Nothing)

                bydt(j)("aRNumeric") = aRNumeric : bydt(j)("aRMsg") = aRMsg
                If le結帳開立 Then
                    bydt(j)("le結帳開立") = "Y"
                Else
                    bydt(j)("le結帳開立") = "N"
                End If

                ' On this path leused was set False by the not-found branch, so le已列印 is recorded
                ' as 'N'.
                If leused Then
                    bydt(j)("le已列印") = "Y"
                Else
                    bydt(j)("le已列印") = "N"
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' 整付列印
    ''' </summary>
    ''' <remarks></remarks>
    ''' <param name="DB"></param>
    ''' <param name="by折價碼"></param>
    ''' <param name="by張數"></param>
    ''' <param name="strErrMsg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    '''   20201012 US-RM0287-20201008-Add折價卷 #1491 有勾選才可以列印
    ''' </history>
    Function fun_CouponAll(ByRef DB As EZTSlogic.ClassDB, by折價碼 As String, by張數 As Integer, ByRef strErrMsg As String) As Boolean
        ' Issues by張數 consecutive numbers from the rule whose A01 is by折價碼, inside a transaction
        ' begun on AdoConn1. Returns True after commit, including when no active rule matches; any
        ' raised error rolls back and returns False with strErrMsg set.
        Try
            If PuC752 <> "A" Then Return False '非使用
            Dim strSql As String
            Dim dt1 As New DataTable
            Dim dt2 As New DataTable
            Dim strSql2 As New System.Text.StringBuilder
            Dim sum, C20 As String, C19 As String
            Dim C25 As String

            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            '連續列印
            strSql = " select Top 1 A01,C01,C19,C20,C21,C22,C25,C26 from TBA112 "
            strSql += " where C16='V'"
            strSql += String.Format(" and A01={0}", SqlInsert(by折價碼, False))
            AdoConn1.objCmd.CommandText = strSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt1)
            If dt1.Rows.Count > 0 Then
                '先判斷是否號碼已印滿到上限
                If Trim(dt1.Rows(0).Item("C25") & "") = Trim(dt1.Rows(0).Item("C22") & "") Then
                    ' Reached when C25's trimmed text equals C22's, meaning the planned count is
                    ' used up; the comparison is on text, not numbers.
                    Err.Description = "號碼使用完畢,無法印出條碼."
                    Err.Raise(1)
                End If
                If Trim(dt1.Rows(0).Item("C25") & "") = "" Then
                    C25 = "1"
                    C25 = AddZero(C25, Trim(dt1.Rows(0).Item("C19") & "").ToString.Length)
                    C20 = Trim(dt1.Rows(0).Item("C20") & "") & C25
                Else
                    C25 = Convert.ToString(Convert.ToInt32(dt1.Rows(0).Item("C25") & "") + 1)
                    C25 = AddZero(C25, Trim(dt1.Rows(0).Item("C19") & "").ToString.Length)
                    C20 = Trim(dt1.Rows(0).Item("C20") & "") & C25
                End If
                strSql2.Clear()
                ' Each pass queues an UPDATE with the current counter and an INSERT of the current
                ' number with an empty sale number and amount 0. Because the statements run in
                ' order at the end, C25 finishes at the last counter queued: starting from C25 '4'
                ' with by張數 3 inserts counters 5, 6 and 7 and leaves C25 at 7.
                For i As Integer = 1 To by張數
                    '更新計算之流水號
                    strSql = String.Format("Update TBA112 Set C25={0}", SqlInsert(C25, False))
                    strSql += String.Format(" where A01={0}", SqlInsert(dt1.Rows(0).Item("A01"), False))
                    strSql2.AppendLine(strSql)
                    '插入會員票券檔TBB112
                    strSql = "Insert into TBB112 (A01,A02,C01,C02,C03,C04,C05) Values("
                    strSql += String.Format("{0},", SqlInsert(C20, False))
                    strSql += String.Format("{0},", SqlInsert("", False))
                    strSql += String.Format("{0},", SqlInsert(Cdays(), False))
                    strSql += String.Format("{0},", SqlInsert("", False))
                    strSql += String.Format("{0},", SqlInsert("0", True))
                    strSql += String.Format("{0},", SqlInsert("", False))
                    strSql += String.Format("{0})", SqlInsert("", False))
                    strSql2.AppendLine(strSql)
                    C25 = CStr(CDbl(Convert.ToString(C25)) + 1)
                    C25 = AddZero(C25, Trim(dt1.Rows(0).Item("C19") & "").ToString.Length)
                    C20 = Trim(dt1.Rows(0).Item("C20") & "") & C25

                    ' The numeric value of C19 is the cap. Once the advanced counter exceeds it,
                    ' Err.Raise jumps to the Catch before Exec_SqlMSAC runs, so none of the queued
                    ' statements execute. Otherwise a print form is created, given C20 through
                    ' gHelp and disposed on each pass.
                    If Fun_App.CDBL_X(dt1.Rows(0).Item("C19")) < Fun_App.CDBL_X(C25) Then
                        Err.Description = "號碼使用完畢,無法印出條碼."
                        Err.Raise(1)
                    Else
                        Dim myhelp As New frmCostFeedbackPrn
                        myhelp.gHelp(C20, False)
                        myhelp.Dispose()
                    End If
                Next
                Exec_SqlMSAC(DB, strSql2, False, Nothing, Nothing)
            End If
            dt1.Clear() : dt1.Dispose()
            AdoConn1.objCmd.Transaction.Commit()
            fun_CouponAll = True
        Catch ex As Exception
            ' Err.Raise throws into here. The description set just before it is what strErrMsg
            ' receives, and the rollback discards the transaction begun above.
            fun_CouponAll = False
            AdoConn1.objCmd.Transaction.Rollback()
            strErrMsg = Err.Description
        End Try
    End Function

#Region "折價卷-消費購買"
    ''' <summary>
    ''' Computes the discount for a redeemed coupon code into br折價金額, which starts at '0'. Codes
    ''' that are blank or four characters or shorter return True with no discount. Otherwise the
    ''' first four characters are the rule key A01 in TBA112.
    ''' </summary>
    Function fun_CoupTBB009Vaule(ByRef DB As EZTSlogic.ClassDB, ByRef br折價金額 As String,
                                 by折價卷碼 As String, by消費日期 As String, by消費金額 As String,
                                 mydt1 As DataTable, mydt2 As DataTable, ByRef ErrMessage As String) As Boolean
        Dim strSql As String
        Dim dt1 As New DataTable
        Dim strSql2 As New System.Text.StringBuilder
        br折價金額 = "0"
        If by折價卷碼.Trim = "" Then Return True '沒有折價券
        Dim C01 As String '折價券前4碼
        If by折價卷碼.Trim.Length > 4 Then
            C01 = by折價卷碼.Trim.Substring(0, 4)
        Else
            Return True
        End If

        ' The date must parse, because it is passed on to fun_CoupTBB009Chack and its weekday is
        ' taken below.
        If Not IsDate(by消費日期) Then
            ErrMessage = "消費日期異常，"
            Return False
        End If

        Dim strWeekDay As String = Convert.ToString(Weekday(CDate(by消費日期)))

        strSql = " select A01,C06,C07,C08,C09,C10,C24,C23 from TBA112 "
        strSql += String.Format(" where A01={0}", SqlInsert(C01, False))
        AdoConn1.objCmd.CommandText = strSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(dt1)
        If dt1.Rows.Count > 0 Then
            ' fun_CoupTBB009Chack runs only once the rule exists; if it fails, its ErrMessage is
            ' returned with br折價金額 still '0'.
            If Not fun_CoupTBB009Chack(DB, by折價卷碼, by消費日期, by消費金額, mydt1, mydt2, ErrMessage) Then Return False
            br折價金額 = dt1.Rows(0).Item("C24")
            ' C24 is a fixed discount. Only when it is '0' is the discount C23 percent of the
            ' amount, rounded through RoundS with intRound; for example, amount 850 with C23 10
            ' gives 85.
            If br折價金額 = "0" Then '固定金額為0才計算折扣%
                br折價金額 = Convert.ToString(Fun_Days.RoundS(Convert.ToString(Convert.ToDouble(by消費金額) _
                                                        * (dt1.Rows(0).Item("C23") / 100)), intRound))
            End If
        Else
            ErrMessage = "無此折價券相關資料，"
            Return False
        End If
        dt1.Clear()
        Return True
    End Function

    ''' <summary>
    ''' 只有一筆
    ''' </summary>
    ''' <param name="DB"></param>
    ''' <param name="by銷售單號"></param>
    ''' <param name="by折價卷碼"></param>
    ''' <param name="by消費日期"></param>
    ''' <param name="by消費金額"></param>
    ''' <param name="mydt1"></param>
    ''' <param name="mydt2"></param>
    ''' <param name="ErrMessage"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function fun_CoupTBB009UpDate(ByRef DB As EZTSlogic.ClassDB,
                                  by銷售單號 As String,
                                  by折價卷碼 As String, by消費日期 As String, by消費金額 As String,
                                  mydt1 As DataTable, mydt2 As DataTable, ByRef ErrMessage As String) As Boolean
        ' Keeps at most one TBB111 row per sale: rows for the sale are deleted first, then one row
        ' for the code is inserted when a code is given. The delete runs before the check, so a
        ' failed check leaves the sale with no coupon row. Works through DB.objCmd rather than
        ' AdoConn1.
        Dim strSql As String
        Dim strSql2 As New System.Text.StringBuilder
        ErrMessage = ""
        strSql = String.Format(" Delete From TBB111 where A02={0}", SqlInsert(by銷售單號, False))
        DB.objCmd.CommandText = strSql
        DB.objCmd.ExecuteNonQuery()

        If by折價卷碼.Trim <> "" Then
            If Not fun_CoupTBB009Chack(DB, by折價卷碼, by消費日期, by消費金額, mydt1, mydt2, ErrMessage) Then Return False
            ' The row stores the code, the sale number, Cdays() as the date and amount 0.
            strSql = " Insert into TBB111 (A01,A02,C01,C02,C03,C04,C05)Values("
            strSql += String.Format("{0},", SqlInsert(by折價卷碼, False))
            strSql += String.Format("{0},", SqlInsert(by銷售單號, False))
            strSql += String.Format("{0},", SqlInsert(Cdays(), False))
            strSql += String.Format("{0},", SqlInsert("", False))
            strSql += String.Format("{0},", SqlInsert("0", True))
            strSql += String.Format("{0},", SqlInsert("", False))
            strSql += String.Format("{0})", SqlInsert("", False))
            DB.objCmd.CommandText = strSql
            DB.objCmd.ExecuteNonQuery()
        End If
        Return True
    End Function

#End Region

End Module
