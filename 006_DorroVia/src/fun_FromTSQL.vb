' Builds the SQL text that loads header records for many document-entry forms, choosing the table,
' the column list, a date window and the filters from the form's name. fun_FormSQL_formLoad is the
' entry point: it lowercases objForm.Name, walks an ElseIf chain of form names, and in the branch
' that matches it concatenates a select whose column list comes from fun_FormColHand. Most
' branches have a browse mode when byA01 is blank, which reads a date window plus the form's
' combo-box and TxtA01 values, and a lookup mode that matches the given byA01 and byA02. Several
' branches also read shared settings: PuC888, Fun_Days.PuC839, PuTBB9L_C45, PuTBB9L_C45UN and the
' Adoconn1 item-type lists. Those settings must hold usable values before the call. The function
' only returns the text and never runs it.
Partial Module fun_FromTSQL
    ''' <summary>
    ''' Declared without an As clause, so it returns Object holding the SQL string, and it returns
    ''' an empty string when the form name matches no branch. The optional flags mean different
    ''' things per branch. byFlag1 is an IN list for frmPurchase, frmPurchase3 and frmBom; a raw
    ''' where-clause fragment for frmQuotation, frmCustOrder, frmRepair and frmLease; a C08 value
    ''' for the item-received forms; and a "B" switch for frmTransferMaster. bybleFlag1 picks the
    ''' table for frmDailySale, first_in adds a status filter in some branches, and byA01inData
    ''' replaces the single-number match with an IN list.
    ''' </summary>
    Function fun_FormSQL_formLoad(ByRef objForm As Windows.Forms.Form _
                , ByVal byA01 As String _
                , ByVal byA02 As String _
                , Optional ByVal bybleFlag1 As Boolean = False _
                , Optional ByVal byFlag1 As String = "" _
                , Optional ByVal byFlag2 As String = "" _
                , Optional ByVal first_in As Boolean = False _
                , Optional ByVal byA01inData As String = "")
        ' Starts as an empty string, so a form name that matches no branch yields "" rather than
        ' Nothing.
        Dim strSql As String = ""
        ' strB1 and strB2 hold the lower and upper bounds of the browse date window, formatted
        ' yyyy/MM/dd; branches fill them before they are used in a between.
        Dim strB1 As String = ""
        Dim strB2 As String = ""
        ' Lowercased once, and every literal below is lowercased too, so the match ignores case;
        ' for example, a form whose Name is FRMPURCHASE0 still enters the frmPurchase0 branch.
        Dim frmName As String = objForm.Name.ToLower
        '=======================================================================================
        '進貨單-單頭檔-形成日期
        If frmName = "frmPurchase0".ToLower Then
            ' DirectCast needs the instance to really be a frmPurchase0. A different form type
            ' that carries this Name would throw InvalidCastException here, because the ElseIf
            ' chain checks only the Name string.
            Dim big_form As frmPurchase0 = DirectCast(objForm, frmPurchase0)
            ' The window is two calendar months on either side of CDays(). DateAdd clamps to the
            ' end of a shorter month, so going back two months from the 31st into a 30-day month
            ' lands on the 30th.
            strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -2, CDays()), "yyyy/MM/dd")
            strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, 2, CDays()), "yyyy/MM/dd")
            '=======================================================================================
            '【單頭檔】 顯示資料
            strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
            strSql = strSql & " from TBB022L a "
            If byA01.Trim = "" Then
                ' Browse mode. Fun_Days.SqlInsert renders both bounds for the between, which is
                ' inclusive at both ends, so a row dated exactly on strB1 or strB2 is kept.
                strSql = strSql & " where a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                strSql = strSql & " and a.C06='1'"
                ' Appending "" turns a Nothing SelectedValue into an empty string before Replace.
                ' Doubling each single quote keeps the value inside one SQL literal; for example,
                ' ab'c is emitted as 'ab''c'.
                strSql = strSql & " and a.C09='" & Replace(big_form.ComboC09.SelectedValue & "", "'", "''") & "'"
                strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "'"
                ' SQL evaluates AND before OR, so this where reads (window and C06='1' and C09 and
                ' A02) or A01 equals the TxtA01 text. The typed record is therefore returned even
                ' when it lies outside the window or has other C06, C09 or A02 values.
                strSql = strSql & " or (a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "')"
            Else
                ' Lookup mode ignores the date window and the combos and matches exactly the given
                ' number under the given A02.
                strSql = strSql & " where a.A02='" & Replace(byA02, "'", "''") & "'"
                strSql = strSql & " and (a.A01='" & Replace(byA01, "'", "''") & "')"
            End If
            ' The order by is added after either mode, so results always come back in ascending
            ' A01 order.
            strSql = strSql & " order by a.A01"
        '=======================================================================================
        ElseIf frmName = "frmPurchase1".ToLower Then
            ' Same shape as frmPurchase0 but on TBB165, filtering only on C04 and with no C06
            ' status condition.
            Dim big_form As frmPurchase1 = DirectCast(objForm, frmPurchase1)
            strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -2, CDays()), "yyyy/MM/dd")
            strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, 2, CDays()), "yyyy/MM/dd")
            '=======================================================================================
            '【單頭檔】 顯示資料
            strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
            strSql = strSql & " from TBB165 a "
            ' where 1=1 is always true; it lets both modes start their conditions with and without
            ' checking whether a where already exists.
            strSql = strSql & " where 1=1 "
            If byA01.Trim = "" Then
                strSql = strSql & " and a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                ' Browse mode filters on the C04 combo only. Through the OR that follows, the
                ' typed TxtA01 number is still returned regardless of C04 or date.
                strSql = strSql & " and a.C04='" & Replace(big_form.ComboC04.SelectedValue & "", "'", "''") & "'"
                strSql = strSql & " or (a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "')"
            Else
                ' The number in lookup mode is matched alone, with no A02 condition, unlike
                ' frmPurchase0.
                strSql = strSql & " and (a.A01='" & Replace(byA01, "'", "''") & "')"
            End If
            strSql = strSql & " order by a.A01"
        ElseIf frmName = "frmPayment".ToLower Then
            ' Same pattern as frmPurchase1, applied to TBB167 with a C04 combo filter and a
            ' ±2-month window on C01.
            Dim big_form As frmPayment = DirectCast(objForm, frmPayment)
            strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -2, CDays()), "yyyy/MM/dd")
            strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, 2, CDays()), "yyyy/MM/dd")
            '=======================================================================================
            '【單頭檔】 顯示資料
            strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
            strSql = strSql & " from TBB167 a "
            strSql = strSql & " where 1=1 "
            If byA01.Trim = "" Then
                ' This is the ±2-month window on C01. It is ANDed with C04, and the TxtA01 match
                ' on the next line is ORed after both.
                strSql = strSql & " and a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                strSql = strSql & " and a.C04='" & Replace(big_form.ComboC04.SelectedValue & "", "'", "''") & "'"
                strSql = strSql & " or (a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "')"
            Else
                strSql = strSql & " and (a.A01='" & Replace(byA01, "'", "''") & "')"
            End If
            strSql = strSql & " order by a.A01"
        ElseIf frmName = "frmOtherDS1".ToLower Then
            ' Same pattern again on TBB171. The one difference is that the C04 selection passes
            ' through Fun_App10.Trim first.
            Dim big_form As frmOtherDS1 = DirectCast(objForm, frmOtherDS1)
            strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -2, CDays()), "yyyy/MM/dd")
            strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, 2, CDays()), "yyyy/MM/dd")
            '=======================================================================================
            '【單頭檔】 顯示資料
            strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
            strSql = strSql & " from TBB171 a "
            strSql = strSql & " where 1=1 "
            If byA01.Trim = "" Then
                strSql = strSql & " and a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                ' The selected value is made non-Nothing with & "", trimmed by Fun_App10.Trim,
                ' made non-Nothing again, and only then quote-doubled. Surrounding blanks in the
                ' combo value therefore do not take part in the comparison.
                strSql = strSql & " and a.C04='" & Replace(Fun_App10.Trim(big_form.ComboC04.SelectedValue & "") & "", "'", "''") & "'"
                strSql = strSql & " or (a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "')"
            Else
                strSql = strSql & " and (a.A01='" & Replace(byA01, "'", "''") & "')"
            End If
            strSql = strSql & " order by a.A01"
        ElseIf frmName = "frmPettycash".ToLower Then
            ' Same pattern as frmPurchase1 on TBB169: a ±2-month C01 window plus the C04 combo in
            ' browse mode, and an A01 match in lookup mode.
            Dim big_form As frmPettycash = DirectCast(objForm, frmPettycash)
            strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -2, CDays()), "yyyy/MM/dd")
            strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, 2, CDays()), "yyyy/MM/dd")
            '=======================================================================================
            '【單頭檔】 顯示資料
            strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
            strSql = strSql & " from TBB169 a "
            strSql = strSql & " where 1=1 "
            If byA01.Trim = "" Then
                strSql = strSql & " and a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                strSql = strSql & " and a.C04='" & Replace(big_form.ComboC04.SelectedValue & "", "'", "''") & "'"
                strSql = strSql & " or (a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "')"
            Else
                strSql = strSql & " and (a.A01='" & Replace(byA01, "'", "''") & "')"
            End If
            ' Ascending A01 order, applied in both modes as in the sibling branches.
            strSql = strSql & " order by a.A01"
            '=======================================================================================
            '進貨單-單頭檔-庫存預設
        ElseIf frmName = "frmPurchase".ToLower OrElse frmName = "frmPurchase3".ToLower Then
            ' Held as Object so that one branch serves both frmPurchase and frmPurchase3. Members
            ' are reached through late binding, which needs Option Strict Off and fails only at
            ' run time if a member is missing.
            Dim big_form As Object = objForm
            Dim ReturnDay As Short
            Dim BeforeDay As Short
            '=======================================================================================
            ''*** 庫存預設 ***
            fun_庫存預設_PuC888(PuC888, ReturnDay, BeforeDay)
            ''*** 庫存預設 ***
            strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, ReturnDay, CDays()), "yyyy/MM/dd")
            ' The window runs from CDays() plus ReturnDay days to CDays() plus BeforeDay days.
            ' Both are expected from the fun_庫存預設_PuC888 call above. For example, -7 and 0 give
            ' the last eight days inclusive, and if both stay at zero the window is today alone.
            strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, BeforeDay, CDays()), "yyyy/MM/dd")
            ' For PuC888 "C" the query is wrapped in select Top 1 * from (...), so at most one row
            ' survives. The wrapper opens before the byA01 check, so it also applies in lookup
            ' mode.
            If PuC888 = "C" Then
                strSql = " select Top 1 * from ("
                strSql = strSql & String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
            Else
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
            End If
            strSql = strSql & " from TBB022 a "
            If PuC888 = "A" Then
                ' For PuC888 "A" the where is always false, so the query returns the column shape
                ' with no rows, and the TxtA01 match is not added either.
                strSql = strSql & " where 1=0 "
            Else
                If byA01.Trim = "" Then
                    strSql = strSql & " where a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                    ' When first_in is True, rows whose C06 is 'Y' are left out of the window
                    ' part. The OR branch below can still return such a row if its number is typed
                    ' in TxtA01.
                    If first_in = True Then
                        strSql = strSql & " and a.C06 <>'Y'"
                    End If
                    ' Controls(name) searches only the form's direct children by Name. If no child
                    ' matches, it yields Nothing and the late-bound SelectedValue or Text access
                    ' fails at run time, so these controls must sit directly on the form.
                    strSql = strSql & " and a.C09='" & Replace(big_form.Controls("ComboC09").SelectedValue & "", "'", "''") & "'"
                    strSql = strSql & " and a.A02='" & Replace(big_form.Controls("ComboA02").SelectedValue & "", "'", "''") & "'"
                    strSql = strSql & " or (a.A01='" & Replace(big_form.Controls("TxtA01").Text, "'", "''") & "')"
                Else
                    strSql = strSql & " where a.A02='" & Replace(byA02, "'", "''") & "'"
                    ' byFlag1 is placed verbatim between the parentheses with no quote doubling,
                    ' so the caller must pass a ready comma-separated list of quoted values such
                    ' as '0001','0002'. When present, it replaces the single byA01 match.
                    If byFlag1.Trim <> "" Then
                        strSql = strSql & " and a.A01 in (" & byFlag1 & ")"
                    Else
                        strSql = strSql & " and (a.A01='" & Replace(byA01, "'", "''") & "')"
                    End If
                End If
            End If
            If PuC888 = "C" Then
                ' This closes the derived table opened for "C". Ordering the outer select by A01
                ' descending makes Top 1 keep the highest number; for example, of 0001, 0002 and
                ' 0003 only 0003 remains.
                strSql = strSql & " ) as a order by a.A01 desc "
            Else
                ' In the non-"C" case there is no wrapper, so a plain ascending order by follows
                ' the where; for "A" this sorts an empty result.
                strSql = strSql & " order by a.A01"
            End If
            '=======================================================================================
        ElseIf frmName = "frmPurchaseEn".ToLower Then
            ' Same shape as frmPurchase0 but on TBB022Q. Here first_in controls the C06 filter
            ' instead of a fixed C06='1', and there is no byFlag1 list.
            Dim big_form As frmPurchaseEn = DirectCast(objForm, frmPurchaseEn)
            strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -2, CDays()), "yyyy/MM/dd")
            strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, 2, CDays()), "yyyy/MM/dd")
            '=======================================================================================
            '【單頭檔】 顯示資料
            strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
            strSql = strSql & " from TBB022Q a "
            If byA01.Trim = "" Then
                strSql = strSql & " where a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                ' When first_in is True, rows whose C06 is 'Y' are left out of the window part;
                ' otherwise every C06 value passes.
                If first_in = True Then
                    strSql = strSql & " and a.C06 <>'Y'"
                End If
                strSql = strSql & " and a.C09='" & Replace(big_form.ComboC09.SelectedValue & "", "'", "''") & "'"
                strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "'"
                ' Through AND-before-OR precedence, this TxtA01 match stands apart from the
                ' window, C06, C09 and A02 filters.
                strSql = strSql & " or (a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "')"
            Else
                strSql = strSql & " where a.A02='" & Replace(byA02, "'", "''") & "'"
                strSql = strSql & " and (a.A01='" & Replace(byA01, "'", "''") & "')"
            End If
            strSql = strSql & " order by a.A01"
            '=======================================================================================
            '調貨單-單頭檔-單號
        ElseIf frmName = "frmTransferRequisition".ToLower Then
            ' Transfer-requisition headers come from TBB109 with no table alias, so the column
            ' names below are unqualified.
            Dim big_form As frmTransferRequisition = DirectCast(objForm, frmTransferRequisition)
            strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -2, CDays()), "yyyy/MM/dd")
            strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, 2, CDays()), "yyyy/MM/dd")
            strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
            strSql = strSql & " from TBB109 "
            If byA01.Trim = "" Then
                ' The window is ±2 months on C01, combined with the C02 combo and a fixed C07
                ' value in the lines that follow.
                strSql = strSql & " where C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                strSql = strSql & " and C02='" & Replace(big_form.ComboC02.SelectedValue & "", "'", "''") & "'"
                ' In browse mode, only rows whose C07 is '0' pass the window part.
                strSql = strSql & " and C07='0'" '2012/08/25 Add
                ' This OR alternative has its own parentheses but sits outside the window group,
                ' so the typed number is returned whatever its C07 or date.
                strSql = strSql & " or (A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "')"
                strSql = strSql & " order by A01"
            Else
                strSql = strSql & " where A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "'"
                strSql = strSql & " order by A01"
            End If
            '=======================================================================================
            '調貨單-單頭檔入口-單號
        ElseIf frmName = "frmTransferMaster".ToLower Then
            Dim big_form As frmTransferMaster = DirectCast(objForm, frmTransferMaster)
            ' The window bounds are computed only in browse mode; the lookup branch never uses
            ' strB1 or strB2.
            If byA01.Trim = "" Then
                strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -2, CDays()), "yyyy/MM/dd")
                strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, 2, CDays()), "yyyy/MM/dd")
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " from TBB107 a "
                strSql = strSql & " where a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                ' C07 must be an empty string in the window part. A NULL C07 does not equal '' in
                ' SQL, so such rows are excluded.
                strSql = strSql & " and a.C07=''"
                '2012/09/11 Add
                If byFlag1 = "B" Then
                    ' When byFlag1 is exactly "B", the C03 combo is used. Any other value,
                    ' including the empty default, filters on the C02 combo instead.
                    strSql = strSql & " and a.C03='" & Replace(big_form.ComboC03.SelectedValue & "", "'", "''") & "'"
                Else
                    strSql = strSql & " and a.C02='" & Replace(big_form.ComboC02.SelectedValue & "", "'", "''") & "'"
                End If
                ' The OR side repeats C07='' together with the typed number. The typed record is
                ' therefore returned only if its C07 is also empty, even when it falls outside the
                ' window or has another C02 or C03.
                strSql = strSql & " or ( a.C07='' And a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "' )"
                strSql = strSql & " order by a.A01"
            Else
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " from TBB107 a"
                ' Lookup mode matches the number alone, with no C07, date or combo condition.
                strSql = strSql & " where a.A01='" & Replace(byA01, "'", "''") & "'"
                strSql = strSql & " order by a.A01"
            End If
            '=======================================================================================
            'frmTransferMaster1 入口2-完單
        ElseIf frmName = "frmTransferMaster1".ToLower Then
            ' Reads TBB109 through alias a, selecting the rows whose C07 is not empty, which is
            ' the opposite C07 condition to frmTransferMaster's browse filter.
            Dim big_form As frmTransferMaster1 = DirectCast(objForm, frmTransferMaster1)
            If byA01.Trim = "" Then
                strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -2, CDays()), "yyyy/MM/dd")
                strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, 2, CDays()), "yyyy/MM/dd")
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " from TBB109 a "
                strSql = strSql & " where a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                ' In the window part, C07 must not be an empty string. Because a NULL C07 fails
                ' <>'', such rows are excluded here too.
                strSql = strSql & " and a.C07<>''"
                ' Unlike frmTransferMaster, the OR side has no C07 condition, so the typed number
                ' is returned whatever its C07 value or date.
                strSql = strSql & " or ( a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "' )"
                strSql = strSql & " order by a.A01"
            Else
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " from TBB109 a "
                ' Lookup mode matches byA01 alone on TBB109.
                strSql = strSql & " where a.A01='" & Replace(byA01, "'", "''") & "'"
                strSql = strSql & " order by a.A01"
            End If
            '=======================================================================================
            '報價單-單頭檔-形成日期
        ElseIf frmName = "frmQuotation".ToLower Then
            ' Quotation headers come from TBB009L with three modes: a caller fragment when byFlag1
            ' is set, browse when byA01 is blank, and lookup otherwise.
            Dim big_form As frmQuotation = DirectCast(objForm, frmQuotation)
            ' byFlag1 takes priority over byA01 and skips the date window entirely.
            If byFlag1.Trim <> "" Then
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " from TBB009L a "
                ' PuTBB9L_C45 is inserted verbatim inside in(...), so it must already hold a
                ' comma-separated list of SQL values. C48 must also be 'Y'.
                strSql = strSql & " where a.C45 in(" & PuTBB9L_C45 & ") and a.C48='Y'"
                ' byFlag1 is appended directly after the fixed conditions with no connector added,
                ' so it must begin with one, such as " and a.C02='x'".
                strSql = strSql & byFlag1
                strSql = strSql & " order by a.C53,a.A02,a.A01"
            Else
                If byA01.Trim = "" Then
                    ' The window is -31 to +30 days, inclusive of both ends, which covers 62 days.
                    strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, -31, CDays()), "yyyy/MM/dd")
                    strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, 30, CDays()), "yyyy/MM/dd")
                    '=======================================================================================
                    '【單頭檔】 顯示資料
                    strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                    strSql = strSql & " from TBB009L a "
                    ' The row must have a C45 in the PuTBB9L_C45 list and also equal to '0'. If
                    ' '0' is not in that list, the window part returns nothing.
                    strSql = strSql & " where a.C45 in(" & PuTBB9L_C45 & ") and a.C45='0' and a.C48='Y'"

                    ' The window applies to C53 rather than C01 here, matching the C53-first order
                    ' by below.
                    strSql = strSql & " and a.C53 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                    strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "'"
                    strSql = strSql & " and a.C63='" & Replace(big_form.ComboC63.SelectedValue & "", "'", "''") & "'"
                    ' The OR side fetches the typed number only when its C45 is in the list but
                    ' not '0'. A '0' row with that number appears only if it also passes the
                    ' window and combo filters above.
                    strSql = strSql & " or ( a.C45 in(" & PuTBB9L_C45 & ") and  a.C45<>'0' and a.C48='Y' and a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "'"
                    ' The closing parenthesis ends the OR group, so the typed number is also
                    ' limited to the currently selected A02.
                    strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "')"
                    strSql = strSql & " order by a.C53,a.A02,a.A01"
                Else
                    strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                    strSql = strSql & " from TBB009L a "
                    ' Lookup mode keeps the C45 list and C48='Y' conditions and matches the given
                    ' A02 and A01 pair exactly.
                    strSql = strSql & " where a.C45 in(" & PuTBB9L_C45 & ") and a.C48='Y'"
                    strSql = strSql & " and a.A02='" & Replace(byA02, "'", "''") & "'"
                    strSql = strSql & " and a.A01='" & Replace(byA01, "'", "''") & "'"
                    strSql = strSql & " order by a.C53,a.A02,a.A01"
                End If
            End If
            '=======================================================================================
            'frmQuotationEn 入口2-完單
        ElseIf frmName = "frmQuotationEn".ToLower Then
            ' Same browse and lookup layout as frmQuotation, but on TBB009Q, with no byFlag1 mode
            ' and no C48 condition.
            Dim big_form As frmQuotationEn = DirectCast(objForm, frmQuotationEn)
            If byA01.Trim = "" Then
                strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, -31, CDays()), "yyyy/MM/dd")
                strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, 30, CDays()), "yyyy/MM/dd")
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " from TBB009Q a "
                ' The window part requires C45 to be in the PuTBB9L_C45 list and equal to '0'.
                strSql = strSql & " where a.C45 in(" & PuTBB9L_C45 & ") and a.C45='0'"

                strSql = strSql & " and a.C53 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "'"
                strSql = strSql & " and a.C63='" & Replace(big_form.ComboC63.SelectedValue & "", "'", "''") & "'"
                ' Unlike frmQuotation, the OR side here also requires C45='0', so a typed number
                ' with any other C45 is not returned.
                strSql = strSql & " or ( a.C45 in(" & PuTBB9L_C45 & ") and a.C45='0' and a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "' "
                strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "')"
                strSql = strSql & " order by a.C53,a.A02,a.A01"
            Else
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " from TBB009Q a "
                ' Lookup mode keeps only the C45 list condition and matches the given A02 and A01.
                strSql = strSql & " where a.C45 in(" & PuTBB9L_C45 & ") "
                strSql = strSql & " and a.A02='" & Replace(byA02, "'", "''") & "'"
                strSql = strSql & " and a.A01='" & Replace(byA01, "'", "''") & "'"
                strSql = strSql & " order by a.C53,a.A02,a.A01"
            End If
            '=======================================================================================
            '進貨退回單-單頭檔-形成日期
        ElseIf frmName = "frmItemReturn".ToLower Then
            ' Purchase-return headers on TBB016. Like frmPurchase, the window and the row limit
            ' are driven by PuC888.
            Dim big_form As frmItemReturn = DirectCast(objForm, frmItemReturn)
            Dim ReturnDay As Short
            Dim BeforeDay As Short
            '=======================================================================================
            ''*** 庫存預設 ***
            fun_庫存預設_PuC888(PuC888, ReturnDay, BeforeDay)
            ''*** 庫存預設 ***
            strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, ReturnDay, CDays()), "yyyy/MM/dd")
            ' The window bounds are offsets in days from CDays(), taken from ReturnDay and
            ' BeforeDay after the fun_庫存預設_PuC888 call.
            strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, BeforeDay, CDays()), "yyyy/MM/dd")
            If byA01.Trim = "" Then
                ' Here the Top 1 wrapper is opened only inside browse mode, so lookup mode returns
                ' every matching row whatever PuC888 holds.
                If PuC888 = "C" Then
                    strSql = " select Top 1 * from ("
                    strSql = strSql & String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                Else
                    strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                End If
                strSql = strSql & " from TBB016 a "
                If PuC888 = "A" Then
                    ' For PuC888 "A" no rows match and no order by is appended, since the ordering
                    ' lines sit inside the else part.
                    strSql = strSql & " where 1=0 "
                Else
                    strSql = strSql & " where a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                    strSql = strSql & " and a.C13='" & Replace(big_form.ComboC13.SelectedValue & "", "'", "''") & "'"
                    ' The OR group pairs the typed number with the selected A02. It stands apart
                    ' from the window and C13 filter, which are ANDed above.
                    strSql = strSql & " or ( a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "'"
                    strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "')"
                    If PuC888 = "C" Then
                        ' For "C", ordering by C01, A02 and A01, all descending, makes Top 1 keep
                        ' the latest-dated row, with ties broken by the higher A02 and then the
                        ' higher A01.
                        strSql = strSql & " ) as a order by a.C01 desc,a.A02 desc,a.A01 desc"
                    Else
                        strSql = strSql & " order by a.C01,a.A02,a.A01"
                    End If
                End If
            Else
                ' Lookup mode builds a fresh query that matches the given A01 and A02 and applies
                ' no window.
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " from TBB016 a "
                strSql = strSql & " where 1=1"
                strSql = strSql & " and a.A01='" & Replace(byA01, "'", "''") & "'"
                strSql = strSql & " and a.A02='" & Replace(byA02, "'", "''") & "'"
                strSql = strSql & " order by a.C01,a.A02,a.A01"
            End If
            '=======================================================================================
            '領料單-單頭檔-形成日期
        ElseIf frmName = "frmMaterialReturn".ToLower Then
            ' Material-return headers on TBB020. PuC888 governs the row limit, and the item-type
            ' list restricts C08.
            Dim big_form As frmMaterialReturn = DirectCast(objForm, frmMaterialReturn)
            Dim ReturnDay As Short
            Dim BeforeDay As Short
            '=======================================================================================
            ''*** 庫存預設 ***
            fun_庫存預設_PuC888(PuC888, ReturnDay, BeforeDay)
            ''*** 庫存預設 ***
            strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, ReturnDay, CDays()), "yyyy/MM/dd")
            strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, BeforeDay, CDays()), "yyyy/MM/dd")
            ' The Top 1 prefix opens here before the byA01 check. The lookup branch below
            ' reassigns strSql from scratch, so the prefix survives only in browse mode.
            If PuC888 = "C" Then
                strSql = " select Top 1 * from ("
                strSql = strSql & String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
            Else
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
            End If
            strSql = strSql & " from TBB020 a "
            If byA01.Trim = "" Then
                If PuC888 = "A" Then
                    ' For PuC888 "A" the where is always false, and no closing parenthesis is
                    ' needed because "A" never opens the wrapper.
                    strSql = strSql & " where 1=0 "
                Else
                    strSql = strSql & " where a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                    ' Adoconn1.puInItemType is inserted verbatim inside in(...), so it must be a
                    ' ready comma-separated value list. frmMaterialOut uses puOutItemType instead.
                    strSql = strSql & " and a.C08 in(" & Adoconn1.puInItemType & ")"
                    strSql = strSql & " and a.C10='" & Replace(big_form.ComboC10.SelectedValue & "", "'", "''") & "'"
                    strSql = strSql & " or ( a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "'"
                    strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "')"
                    If PuC888 = "C" Then
                        ' This closes the "C" derived table, then orders descending by C01, A02
                        ' and A01 so that Top 1 keeps the newest row.
                        strSql = strSql & " ) as a order by a.C01 desc,a.A02 desc,a.A01 desc"
                    Else
                        strSql = strSql & " order by a.C01,a.A02,a.A01"
                    End If
                End If
            Else
                ' This reassigns strSql instead of appending, which drops the Top 1 prefix built
                ' above. The lookup matches A01 only, with no A02 condition.
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " from TBB020 a "
                strSql = strSql & " where a.A01='" & Replace(byA01, "'", "''") & "'"
                strSql = strSql & " order by a.C01,a.A02,a.A01"
            End If
            '=======================================================================================
            '領物單-單頭檔-形成日期
        ElseIf frmName = "frmMaterialOut".ToLower Then
            ' Material-out headers on TBB018. The structure matches frmMaterialReturn, with the
            ' outgoing item-type list and the C11 combo.
            Dim big_form As frmMaterialOut = DirectCast(objForm, frmMaterialOut)
            Dim ReturnDay As Short
            Dim BeforeDay As Short
            '=======================================================================================
            ''*** 庫存預設 ***
            fun_庫存預設_PuC888(PuC888, ReturnDay, BeforeDay)
            ''*** 庫存預設 ***
            strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, ReturnDay, CDays()), "yyyy/MM/dd")
            strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, BeforeDay, CDays()), "yyyy/MM/dd")
            If PuC888 = "C" Then
                strSql = " select Top 1 * from ("
                strSql = strSql & String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
            Else
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
            End If
            strSql = strSql & " from TBB018 a "
            If byA01.Trim = "" Then
                If PuC888 = "A" Then
                    strSql = strSql & " where 1=0 "
                Else
                    strSql = strSql & " where a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                    ' Adoconn1.puOutItemType goes verbatim inside in(...) to restrict C08 and must
                    ' already be a comma-separated value list.
                    strSql = strSql & " and a.C08 in(" & Adoconn1.puOutItemType & ")"
                    strSql = strSql & " and a.C11='" & Replace(big_form.ComboC11.SelectedValue & "", "'", "''") & "'"
                    strSql = strSql & " or ( a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "'"
                    strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "')"
                    If PuC888 = "C" Then
                        ' This branch orders only by A02 and A01, descending, with no C01, so for
                        ' "C" Top 1 keeps the highest A02 and then the highest A01, not the latest
                        ' date.
                        strSql = strSql & " ) as a order by a.A02 desc,a.A01 desc"
                    Else
                        strSql = strSql & " order by a.A02,a.A01"
                    End If
                End If
            Else
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " from TBB018 a "
                ' Lookup mode matches A01 alone and orders by A02 and A01, as the browse mode
                ' does.
                strSql = strSql & " where a.A01='" & Replace(byA01, "'", "''") & "'"
                strSql = strSql & " order by a.A02,a.A01"
            End If
            '=======================================================================================
            '庫存轉換單-單頭檔-形成日期
        ElseIf frmName = "frmInvtryChange".ToLower Then
            ' Stock-conversion headers on TBB006. PuC888 governs the row limit as in the other
            ' stock forms.
            Dim big_form As frmInvtryChange = DirectCast(objForm, frmInvtryChange)
            Dim ReturnDay As Short
            Dim BeforeDay As Short
            '=======================================================================================
            ''*** 庫存預設 ***
            fun_庫存預設_PuC888(PuC888, ReturnDay, BeforeDay)
            ''*** 庫存預設 ***
            strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, ReturnDay, CDays()), "yyyy/MM/dd")
            strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, BeforeDay, CDays()), "yyyy/MM/dd")
            If PuC888 = "C" Then
                strSql = " select Top 1 * from ("
                strSql = strSql & String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
            Else
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
            End If
            strSql = strSql & " from TBB006 a "
            If byA01.Trim = "" Then
                If PuC888 = "A" Then
                    strSql = strSql & " where 1=0 "
                Else
                    strSql = strSql & " where a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                    ' C13 comes from ComboC13, and the next condition keeps only rows whose C11 is
                    ' an empty string.
                    strSql = strSql & " and a.C13='" & Replace(big_form.ComboC13.SelectedValue & "", "'", "''") & "'"
                    strSql = strSql & " and a.C11='' "       '調貨轉換單不抓取
                    ' The OR group pairs the typed number with the selected A02 and does not carry
                    ' the C11 condition, so the typed record is returned whatever its C11.
                    strSql = strSql & " or (a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "'"
                    strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "')"
                    If PuC888 = "C" Then
                        ' For "C", descending C01 then A01 makes Top 1 keep the latest-dated row,
                        ' with the higher number winning ties.
                        strSql = strSql & " ) as a order by a.C01 desc,a.A01 desc "
                    Else
                        strSql = strSql & " order by a.C01,a.A01 "
                    End If
                End If
            Else
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " from TBB006 a "
                strSql = strSql & " where a.A01='" & Replace(byA01, "'", "''") & "'"
                ' Lookup orders by A02 and A01, unlike browse mode, which orders by C01 and A01.
                strSql = strSql & " order by a.A02,a.A01"
            End If
            '=======================================================================================
        ElseIf frmName = "frmReturnSale".ToLower Then
            ' Sales-return headers on TBB009R. The ±31/30-day window is computed before the mode
            ' check, although only browse mode uses it.
            Dim big_form As frmReturnSale = DirectCast(objForm, frmReturnSale)
            strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, -31, CDays()), "yyyy/MM/dd")
            strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, 30, CDays()), "yyyy/MM/dd")
            '=======================================================================================
            If byA01.Trim = "" Then
                '【單頭檔】 顯示資料
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " from TBB009R a "
                ' The window covers -31 to +30 days on C01, both ends inclusive, which is 62 days.
                strSql = strSql & " where a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False) & ""
                strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "'"
                strSql = strSql & " and a.C43='" & Replace(big_form.ComboC43.SelectedValue & "", "'", "''") & "'"
                ' The OR group returns the typed number under the selected A02 regardless of date
                ' or C43.
                strSql = strSql & " or ( a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "'"
                strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "')"
                strSql = strSql & " order by a.C01,a.A02,a.A01"
            Else
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " from TBB009R a "
                ' Lookup mode uses where 1=1 followed by exact A01 and A02 matches.
                strSql = strSql & " where 1=1"
                strSql = strSql & " and a.A01='" & Replace(byA01, "'", "''") & "'"
                strSql = strSql & " and a.A02='" & Replace(byA02, "'", "''") & "'"
                strSql = strSql & " order by a.C01,a.A02,a.A01"
            End If
            '=======================================================================================
            '訂貨單-單頭檔-形成日期
        ElseIf frmName = "frmCustOrder".ToLower Then
            ' Order headers on TBB009L. As in frmQuotation, there are three modes: a caller
            ' fragment via byFlag1, browse, and lookup, which can also take an IN list.
            Dim big_form As frmCustOrder = DirectCast(objForm, frmCustOrder)
            If byFlag1.Trim <> "" Then
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " from TBB009L a "
                ' PuTBB9L_C45UN is inserted verbatim inside not in(...), so rows whose C45 is in
                ' that list are excluded in every mode of this branch.
                strSql = strSql & " where a.C45 not in(" & PuTBB9L_C45UN & ")"
                ' byFlag1 is appended with no connector, so it must start with one such as " and
                ' ..."; it replaces the date window and the combo filters.
                strSql = strSql & byFlag1
                strSql = strSql & " order by a.C01,a.A02,a.C02,a.A01"
            Else
                If byA01.Trim = "" Then
                    strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, -31, CDays()), "yyyy/MM/dd")
                    strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, 30, CDays()), "yyyy/MM/dd")
                    '=======================================================================================
                    '【單頭檔】 顯示資料
                    strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                    strSql = strSql & " from TBB009L a "
                    strSql = strSql & " where a.C45 not in(" & PuTBB9L_C45UN & ")"
                    If first_in = True Then
                        ' When first_in is True, the window part is narrowed to rows whose C45 is
                        ' '1'.
                        strSql = strSql & " and a.C45='1'"
                    End If
                    strSql = strSql & " and a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                    strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "'"
                    strSql = strSql & " and a.C63='" & Replace(big_form.ComboC63.SelectedValue & "", "'", "''") & "'"
                    ' The OR side keeps the C45UN exclusion but not the first_in or date
                    ' conditions, so a typed number with an allowed C45 is returned even outside
                    ' the window.
                    strSql = strSql & " or ( a.C45 not in(" & PuTBB9L_C45UN & ") and a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "'"
                    strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "')"
                    strSql = strSql & " order by a.C01,a.A02,a.C02,a.A01"
                Else
                    strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                    strSql = strSql & " from TBB009L a "
                    ' With byA01inData blank, the lookup matches one A01 and A02 pair and keeps
                    ' the C45UN exclusion.
                    If byA01inData.Trim = "" Then
                        strSql = strSql & " where a.C45 not in(" & PuTBB9L_C45UN & ")"
                        strSql = strSql & " and (a.A01='" & Replace(byA01, "'", "''") & "'"
                        strSql = strSql & " and a.A02='" & Replace(byA02, "'", "''") & "')"
                    Else
                        ' byA01inData is placed verbatim inside in(...), so it must be a ready
                        ' list of quoted numbers. This form drops both the C45UN exclusion and the
                        ' A02 match.
                        strSql = strSql & " where a.A01 in (" & byA01inData & ")"
                    End If
                    strSql = strSql & " order by a.C01,a.A02,a.C02,a.A01"
                End If
            End If
            '=======================================================================================
            '修理單-單頭檔-形成日期
        ElseIf frmName = "frmRepair".ToLower Then
            ' Repair headers on TBB179. The three modes mirror frmCustOrder but carry no C45
            ' conditions.
            Dim big_form As frmRepair = DirectCast(objForm, frmRepair)
            If byFlag1.Trim <> "" Then
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " from TBB179 a "
                strSql = strSql & " where 1=1"
                ' byFlag1 is appended after where 1=1, so it must supply its own leading " and
                ' ..." connector.
                strSql = strSql & byFlag1
                strSql = strSql & " order by a.C01,a.A02,a.C02,a.A01"
            Else
                If byA01.Trim = "" Then
                    strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, -31, CDays()), "yyyy/MM/dd")
                    strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, 30, CDays()), "yyyy/MM/dd")
                    '=======================================================================================
                    '【單頭檔】 顯示資料
                    strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                    strSql = strSql & " from TBB179 a "
                    strSql = strSql & " where 1=1"
                    ' The window covers -31 to +30 days on C01, combined with the A02 and C63
                    ' combos.
                    strSql = strSql & " and a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                    strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "'"
                    strSql = strSql & " and a.C63='" & Replace(big_form.ComboC63.SelectedValue & "", "'", "''") & "'"
                    ' This OR group returns the typed number under the selected A02 whatever its
                    ' date or C63.
                    strSql = strSql & " or ( a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "'"
                    strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "')"
                    strSql = strSql & " order by a.C01,a.A02,a.C02,a.A01"
                Else
                    strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                    strSql = strSql & " from TBB179 a "
                    If byA01inData.Trim = "" Then
                        strSql = strSql & " where 1=1"
                        strSql = strSql & " and (a.A01='" & Replace(byA01, "'", "''") & "'"
                        strSql = strSql & " and a.A02='" & Replace(byA02, "'", "''") & "')"
                    Else
                        ' The verbatim IN list replaces the A01 and A02 pair match entirely.
                        strSql = strSql & " where a.A01 in (" & byA01inData & ")"
                    End If
                    strSql = strSql & " order by a.C01,a.A02,a.C02,a.A01"
                End If
            End If
            '=======================================================================================
            '租借單入口-單號
        ElseIf frmName = "frmLease".ToLower Then
            ' Lease headers on TBB184, with the same three modes and filters as frmRepair.
            Dim big_form As frmLease = DirectCast(objForm, frmLease)
            If byFlag1.Trim <> "" Then
                '=======================================================================================
                '【單頭檔】 顯示資料
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " from TBB184 a "
                strSql = strSql & " where 1=1"
                ' The byFlag1 fragment is appended raw after where 1=1 and must begin with its own
                ' connector.
                strSql = strSql & byFlag1
                strSql = strSql & " order by a.C01,a.A02,a.C02,a.A01"
            Else
                If byA01.Trim = "" Then
                    strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, -31, CDays()), "yyyy/MM/dd")
                    strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, 30, CDays()), "yyyy/MM/dd")
                    '=======================================================================================
                    '【單頭檔】 顯示資料
                    strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                    strSql = strSql & " from TBB184 a "
                    strSql = strSql & " where 1=1"
                    strSql = strSql & " and a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                    strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "'"
                    strSql = strSql & " and a.C63='" & Replace(big_form.ComboC63.SelectedValue & "", "'", "''") & "'"
                    ' The typed number under the selected A02 is ORed in regardless of the window
                    ' or C63.
                    strSql = strSql & " or ( a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "'"
                    strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "')"
                    strSql = strSql & " order by a.C01,a.A02,a.C02,a.A01"
                Else
                    strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                    strSql = strSql & " from TBB184 a "
                    If byA01inData.Trim = "" Then
                        strSql = strSql & " where 1=1"
                        strSql = strSql & " and (a.A01='" & Replace(byA01, "'", "''") & "'"
                        strSql = strSql & " and a.A02='" & Replace(byA02, "'", "''") & "')"
                    Else
                        ' When byA01inData is given, it replaces the single-number match and is
                        ' inserted without quoting.
                        strSql = strSql & " where a.A01 in (" & byA01inData & ")"
                    End If
                    strSql = strSql & " order by a.C01,a.A02,a.C02,a.A01"
                End If
            End If
            '=======================================================================================
            '銷貨單抵用券入口-單號
        ElseIf frmName = "frmCustOrderDelete".ToLower Then
            ' Voucher headers on TBB009L_D. This mirrors frmCustOrder's browse and lookup modes,
            ' without the byFlag1 fragment mode.
            Dim big_form As frmCustOrderDelete = DirectCast(objForm, frmCustOrderDelete)
            If byA01.Trim = "" Then
                strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, -31, CDays()), "yyyy/MM/dd")
                strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, 30, CDays()), "yyyy/MM/dd")
                '=======================================================================================
                '【單頭檔】 顯示資料
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " from TBB009L_D a "
                ' The PuTBB9L_C45UN list excludes C45 values here too, and first_in narrows the
                ' window part to C45='1'.
                strSql = strSql & " where a.C45 not in(" & PuTBB9L_C45UN & ")"
                If first_in = True Then
                    strSql = strSql & " and a.C45='1'"
                End If
                strSql = strSql & " and a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "'"
                strSql = strSql & " and a.C63='" & Replace(big_form.ComboC63.SelectedValue & "", "'", "''") & "'"
                ' The OR side keeps the C45UN exclusion, so a typed number whose C45 is in that
                ' list is not returned.
                strSql = strSql & " or ( a.C45 not in(" & PuTBB9L_C45UN & ") and a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "'"
                strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "')"
                strSql = strSql & " order by a.C01,a.A02,a.C02,a.A01"
            Else
                strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " from TBB009L_D a "
                If byA01inData.Trim = "" Then
                    strSql = strSql & " where a.C45 not in(" & PuTBB9L_C45UN & ")"
                    strSql = strSql & " and (a.A01='" & Replace(byA01, "'", "''") & "'"
                    strSql = strSql & " and a.A02='" & Replace(byA02, "'", "''") & "')"
                Else
                    ' A verbatim IN list of numbers, with no C45 or A02 condition.
                    strSql = strSql & " where a.A01 in (" & byA01inData & ")"
                End If
                strSql = strSql & " order by a.C01,a.A02,a.C02,a.A01"
            End If
            '=======================================================================================
            '日銷貨-單頭檔-形成日期
        ElseIf frmName = "frmDailySale".ToLower Then
            ' Daily-sale headers. This branch writes its own fixed column list instead of using
            ' fun_FormColHand and unions the windowed rows with the typed record.
            Dim big_form As frmDailySale = DirectCast(objForm, frmDailySale)
            Dim TB As String = ""
            ' bybleFlag1 True selects TBB009D, otherwise TBB009. The chosen name is concatenated
            ' into both halves of the union and into the lookup query.
            If bybleFlag1 = True Then
                TB = "TBB009D"
            Else
                TB = "TBB009"
            End If
            ' newForm refers to the same instance as big_form; the branch reads its combos and
            ' TxtA01 through it.
            Dim newForm As frmDailySale = big_form
            '=====依傳入資料框位置-資料呈現方式
            If byA01.Trim = "" Then
                Dim ReturnDay As Short
                Dim BeforeDay As Short
                '=======================================================================================
                ''*** 銷售預設 ***
                fun_銷售預設_PuC839(Fun_Days.PuC839, ReturnDay, BeforeDay)
                ''*** 銷售預設 ***
                strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, ReturnDay, CDays()), "yyyy/MM/dd")
                ' The window offsets come from fun_銷售預設_PuC839, keyed by Fun_Days.PuC839, rather
                ' than from the stock setting PuC888.
                strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, BeforeDay, CDays()), "yyyy/MM/dd")
                '顯示資料-單頭檔
                strSql = " select * from ("
                ' For PuC839 "C", top 1 goes inside the first derived table together with its own
                ' order by. SQL Server accepts an order by in a derived table only when top is
                ' present.
                If Fun_Days.PuC839 = "C" Then
                    strSql = strSql & " select top 1 a.A01,a.A02,a.C01,a.C15,a.C04,a.C05"
                Else
                    strSql = strSql & " select a.A01,a.A02,a.C01,a.C15,a.C04,a.C05"
                End If
                ' The joins to TBA007 on C05 and TBA037 on C04 are nested in parentheses. Only
                ' columns of a are selected, and a left join keeps rows of a even without a
                ' partner.
                strSql = strSql & " from ((" & TB & " a "
                strSql = strSql & " left join TBA007 b on a.C05=b.a01) "
                strSql = strSql & " left join TBA037 c on a.C04=c.A01) "
                If Fun_Days.PuC839 = "A" Then
                    ' For "A" the first half returns nothing, so the union can yield only the
                    ' typed record.
                    strSql = strSql & " where 1=0"
                Else
                    strSql = strSql & " where a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False) & ""
                    strSql = strSql & " and a.A02='" & Replace(newForm.ComboA02.SelectedValue & "", "'", "''") & "'"
                    strSql = strSql & " and a.C43='" & Replace(newForm.ComboC43.SelectedValue & "", "'", "''") & "'"
                End If
                If Fun_Days.PuC839 = "C" Then
                    ' This orders the inner rows by C01 descending and then A01 descending, so the
                    ' single "C" row is the latest, and then closes the derived table as a.
                    strSql = strSql & " order by a.C01 desc,a.A01 desc) a"
                Else
                    ' Without "C" there is no top, so the derived table is closed with no order
                    ' by, which would be rejected there.
                    strSql = strSql & " ) a"
                End If
                ' union, not union all, removes duplicate rows, so a typed record that also lies
                ' in the window appears once. The second half fetches it under the selected A02
                ' with no date filter.
                strSql = strSql & " union "
                strSql = strSql & " select a.A01,a.A02,a.C01,a.C15,a.C04,a.C05"
                strSql = strSql & " from ((" & TB & " a "
                strSql = strSql & " left join TBA007 b on a.C05=b.a01) "
                strSql = strSql & " left join TBA037 c on a.C04=c.A01) "
                strSql = strSql & " where a.A01='" & Replace(newForm.TxtA01.Text, "'", "''") & "'"
                strSql = strSql & " and a.A02='" & Replace(newForm.ComboA02.SelectedValue & "", "'", "''") & "'"
                ' order by 3,2,1 refers to select-list positions, so the combined result is sorted
                ' by C01, then A02, then A01.
                strSql = strSql & " order by 3,2,1"
            Else
                ' Lookup mode skips the joins and selects the same six columns directly from the
                ' chosen table.
                strSql = " select a.A01,a.A02,a.C01,a.C15,a.C04,a.C05"
                strSql = strSql & " from " & TB & "  a "
                strSql = strSql & " where "

                If byA01inData.Trim = "" Then
                    ' Values here are formatted through Fun_Days.SqlInsert instead of the inline
                    ' quote doubling used elsewhere.
                    strSql = strSql & String.Format(" a.A01={0}", Fun_Days.SqlInsert(byA01, False))        '*** 單號 ***
                    strSql = strSql & String.Format(" and a.A02={0}", Fun_Days.SqlInsert(byA02, False))
                Else
                    ' byA01inData is inserted verbatim and replaces both the A01 and the A02
                    ' match.
                    strSql = strSql & String.Format(" a.A01 in ({0})", byA01inData)
                End If


                strSql = strSql & " order by a.C01,a.A02,a.A01"
            End If
            '=======================================================================================
            '進貨單-單頭檔-庫存預設
        ElseIf frmName = "frmItemReceived".ToLower Then
            ' Goods-received headers on TBB014, joined to TBA006, TBB015 and TBA011. PuC888
            ' governs the row limit.
            Dim big_form As frmItemReceived = DirectCast(objForm, frmItemReceived)
            Dim ReturnDay As Short
            Dim BeforeDay As Short
            '=======================================================================================
            ''*** 庫存預設 ***
            fun_庫存預設_PuC888(PuC888, ReturnDay, BeforeDay)
            ''*** 庫存預設 ***
            strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, ReturnDay, CDays()), "yyyy/MM/dd")
            strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, BeforeDay, CDays()), "yyyy/MM/dd")
            ' An empty byFlag1 gives browse or lookup on the header. Any other value switches to
            ' matching the joined TBB015 rows by C08.
            If byFlag1 = "" Then
                If byA01.Trim = "" Then
                    If PuC888 = "C" Then
                        strSql = " select Top 1 * from ("
                        strSql = strSql & String.Format("select {0} ", fun_FormColHand(big_form.Name, False))
                    Else
                        strSql = String.Format("select {0} ", fun_FormColHand(big_form.Name, False))
                    End If
                    ' Because TBB015 is joined on A01, a header with several TBB015 rows yields
                    ' one result row per such row, and TBA011 then joins on each of those rows'
                    ' C01.
                    strSql = strSql & " From (((TBB014 a "
                    strSql = strSql & " left join TBA006 b on a.C02=b.a01) "
                    strSql = strSql & " left join TBB015 c on a.A01=c.A01) "
                    strSql = strSql & " left join TBA011 d on c.C01=d.A01) "
                    If PuC888 = "A" Then
                        ' For PuC888 "A" no rows match and no order by is added.
                        strSql = strSql & " where 1=0 "
                    Else
                        strSql = strSql & " where a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False) & ""
                        ' Only headers with an empty C31 pass the window part. frmBOMItemReceived
                        ' requires C31='TBB163' instead.
                        strSql = strSql & " and a.C31=''"
                        strSql = strSql & " and a.C18='" & Replace(big_form.ComboC18.SelectedValue & "", "'", "''") & "'"
                        strSql = strSql & " or (a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "'"
                        strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "')"
                        If PuC888 = "C" Then
                            ' This closes the "C" wrapper and orders descending by C01, A02 and
                            ' A01 so that Top 1 keeps the latest row.
                            strSql = strSql & " ) as a " & " order by a.C01 desc,a.A02 desc,a.A01 desc"
                        Else
                            strSql = strSql & " order by a.C01,a.A02,a.A01"
                        End If
                    End If
                Else
                    strSql = String.Format("select {0} ", fun_FormColHand(big_form.Name, False))
                    strSql = strSql & " From (((TBB014 a "
                    strSql = strSql & " left join TBA006 b on a.C02=b.a01) "
                    strSql = strSql & " left join TBB015 c on a.A01=c.A01) "
                    strSql = strSql & " left join TBA011 d on c.C01=d.A01) "
                    strSql = strSql & " where 1=1"
                    ' Lookup mode matches the given A01 and A02 with no window and no C31
                    ' condition.
                    strSql = strSql & " and a.A01='" & Replace(byA01, "'", "''") & "'"
                    strSql = strSql & " and a.A02='" & Replace(byA02, "'", "''") & "'"
                    strSql = strSql & " order by a.C01,a.A02,a.A01"
                End If
            Else
                strSql = String.Format("select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " From (((TBB014 a "
                strSql = strSql & " left join TBA006 b on a.C02=b.a01) "
                strSql = strSql & " left join TBB015 c on a.A01=c.A01) "
                strSql = strSql & " left join TBA011 d on c.C01=d.A01) "

                strSql = strSql & " where 1=1"
                ' byFlag1 is quote-doubled and compared with TBB015's C08. The result is the
                ' headers having a detail row with that value, with no date window.
                strSql = strSql & " and c.C08='" & Replace(byFlag1, "'", "''") & "'"
                strSql = strSql & " order by a.C01,a.A02,a.A01"
            End If
            '進貨單-單頭檔-庫存預設
        ElseIf frmName = "frmItemReceived2".ToLower Then
            ' Same queries as frmItemReceived but with a fixed ±2-month window, no PuC888 handling
            ' and no C31 condition.
            Dim big_form As frmItemReceived2 = DirectCast(objForm, frmItemReceived2)
            '=======================================================================================
            strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -2, CDays()), "yyyy/MM/dd")
            strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, 2, CDays()), "yyyy/MM/dd")
            If byFlag1 = "" Then
                If byA01.Trim = "" Then
                    strSql = String.Format("select {0} ", fun_FormColHand(big_form.Name, False))
                    strSql = strSql & " From (((TBB014 a "
                    strSql = strSql & " left join TBA006 b on a.C02=b.a01) "
                    strSql = strSql & " left join TBB015 c on a.A01=c.A01) "
                    strSql = strSql & " left join TBA011 d on c.C01=d.A01) "
                    ' The window is two months on either side of CDays(), ANDed with the C18 combo
                    ' before the OR.
                    strSql = strSql & " where a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False) & ""
                    strSql = strSql & " and a.C18='" & Replace(big_form.ComboC18.SelectedValue & "", "'", "''") & "'"
                    ' The typed number under the selected A02 is returned regardless of the window
                    ' or C18.
                    strSql = strSql & " or (a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "'"
                    strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "')"
                    strSql = strSql & " order by a.C01,a.A02,a.A01"
                Else
                    strSql = String.Format("select {0} ", fun_FormColHand(big_form.Name, False))
                    strSql = strSql & " From (((TBB014 a "
                    strSql = strSql & " left join TBA006 b on a.C02=b.a01) "
                    strSql = strSql & " left join TBB015 c on a.A01=c.A01) "
                    strSql = strSql & " left join TBA011 d on c.C01=d.A01) "
                    strSql = strSql & " where 1=1"
                    strSql = strSql & " and a.A01='" & Replace(byA01, "'", "''") & "'"
                    strSql = strSql & " and a.A02='" & Replace(byA02, "'", "''") & "'"
                    strSql = strSql & " order by a.C01,a.A02,a.A01"
                End If
            Else
                strSql = String.Format("select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " From (((TBB014 a "
                strSql = strSql & " left join TBA006 b on a.C02=b.a01) "
                strSql = strSql & " left join TBB015 c on a.A01=c.A01) "
                strSql = strSql & " left join TBA011 d on c.C01=d.A01) "

                strSql = strSql & " where 1=1"
                ' As in frmItemReceived, this matches TBB015's C08 against the quote-doubled
                ' byFlag1.
                strSql = strSql & " and c.C08='" & Replace(byFlag1, "'", "''") & "'"
                strSql = strSql & " order by a.C01,a.A02,a.A01"

            End If
            '=======================================================================================
        ElseIf frmName = "frmBom".ToLower Then
            ' BOM headers on TBB163. The shape follows frmPurchaseEn, with a byFlag1 IN list in
            ' lookup mode.
            Dim big_form As frmBOM = DirectCast(objForm, frmBOM)
            strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -2, CDays()), "yyyy/MM/dd")
            strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, 2, CDays()), "yyyy/MM/dd")
            '=======================================================================================
            '【單頭檔】 顯示資料
            strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
            strSql = strSql & " from TBB163 a "
            If byA01.Trim = "" Then
                strSql = strSql & " where a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                If first_in = True Then
                    ' When first_in is True, rows whose C06 is 'Y' are left out of the window
                    ' part.
                    strSql = strSql & " and a.C06 <>'Y'"
                End If
                ' Browse mode has no combo filter here, so the window, optionally narrowed by C06,
                ' is ORed only with the typed number.
                strSql = strSql & " or (a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "')"
            Else
                strSql = strSql & " where a.A02='" & Replace(byA02, "'", "''") & "'"
                If byFlag1.Trim <> "" Then
                    ' byFlag1 goes verbatim between the parentheses and must be a ready list of
                    ' quoted numbers; it replaces the single A01 match.
                    strSql = strSql & " and a.A01 in (" & byFlag1 & ")"
                Else
                    strSql = strSql & " and (a.A01='" & Replace(byA01, "'", "''") & "')"
                End If
            End If
            strSql = strSql & " order by a.A01"
        ElseIf frmName = "frmBOMItemReceived".ToLower Then
            ' Goods-received headers limited to those whose C31 is 'TBB163', with the same joins
            ' and three modes as frmItemReceived2.
            Dim big_form As frmBOMItemReceived = DirectCast(objForm, frmBOMItemReceived)
            strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -2, CDays()), "yyyy/MM/dd")
            strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, 2, CDays()), "yyyy/MM/dd")
            '=======================================================================================
            If byFlag1 = "" Then
                '【單頭檔】 顯示資料
                If byA01.Trim = "" Then
                    strSql = String.Format("select {0} ", fun_FormColHand(big_form.Name, False))
                    strSql = strSql & " From (((TBB014 a "
                    strSql = strSql & " left join TBA006 b on a.C02=b.a01) "
                    strSql = strSql & " left join TBB015 c on a.A01=c.A01) "
                    strSql = strSql & " left join TBA011 d on c.C01=d.A01) "
                    strSql = strSql & " where a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False) & ""
                    ' Only C31='TBB163' rows pass the window part. The OR group on the following
                    ' lines does not carry this condition.
                    strSql = strSql & " and a.C31='TBB163'"
                    strSql = strSql & " and a.C18='" & Replace(big_form.ComboC18.SelectedValue & "", "'", "''") & "'"
                    strSql = strSql & " or (a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "'"
                    strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "')"
                    strSql = strSql & " order by a.C01,a.A02,a.A01"
                Else
                    strSql = String.Format("select {0} ", fun_FormColHand(big_form.Name, False))
                    strSql = strSql & " From (((TBB014 a "
                    strSql = strSql & " left join TBA006 b on a.C02=b.a01) "
                    strSql = strSql & " left join TBB015 c on a.A01=c.A01) "
                    strSql = strSql & " left join TBA011 d on c.C01=d.A01) "
                    strSql = strSql & " where 1=1"
                    strSql = strSql & " and a.A01='" & Replace(byA01, "'", "''") & "'"
                    strSql = strSql & " and a.A02='" & Replace(byA02, "'", "''") & "'"
                    ' Lookup mode keeps the C31='TBB163' condition, so a number with another C31
                    ' returns nothing.
                    strSql = strSql & " and a.C31='TBB163'"
                    strSql = strSql & " order by a.C01,a.A02,a.A01"
                End If
            Else
                strSql = String.Format("select {0} ", fun_FormColHand(big_form.Name, False))
                strSql = strSql & " From (((TBB014 a "
                strSql = strSql & " left join TBA006 b on a.C02=b.a01) "
                strSql = strSql & " left join TBB015 c on a.A01=c.A01) "
                strSql = strSql & " left join TBA011 d on c.C01=d.A01) "

                strSql = strSql & " where 1=1"
                strSql = strSql & " and a.C31='TBB163'"
                ' byFlag1 is matched against TBB015's C08 for headers whose C31 is 'TBB163'.
                strSql = strSql & " and c.C08='" & Replace(byFlag1, "'", "''") & "'"
                strSql = strSql & " order by a.C01,a.A02,a.A01"

            End If
            '=======================================================================================
        ElseIf frmName = "frmBOMMaterialOut".ToLower Then
            ' Material-out headers on TBB018 limited to C21='TBB163'. Unlike frmMaterialOut, this
            ' uses a fixed ±2-month window with no PuC888 handling.
            Dim big_form As frmBOMMaterialOut = DirectCast(objForm, frmBOMMaterialOut)
            strB1 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, -2, CDays()), "yyyy/MM/dd")
            strB2 = Fun_Days.FormatDay(DateAdd(DateInterval.Month, 2, CDays()), "yyyy/MM/dd")
            '=======================================================================================
            '【單頭檔】 顯示資料
            strSql = String.Format(" select {0} ", fun_FormColHand(big_form.Name, False))
            strSql = strSql & " from TBB018 a "
            If byA01.Trim = "" Then
                strSql = strSql & " where a.C01 between " & Fun_Days.SqlInsert(strB1, False) & " and " & Fun_Days.SqlInsert(strB2, False)
                strSql = strSql & " and a.C21='TBB163'"
                ' Browse mode requires C08 to be exactly 'A' instead of reading the outgoing
                ' item-type list.
                strSql = strSql & " and a.C08='A'"
                strSql = strSql & " and a.C11='" & Replace(big_form.ComboC11.SelectedValue & "", "'", "''") & "'"
                ' The OR group returns the typed number under the selected A02 without the C21 or
                ' C08 conditions.
                strSql = strSql & " or ( a.A01='" & Replace(big_form.TxtA01.Text, "'", "''") & "'"
                strSql = strSql & " and a.A02='" & Replace(big_form.ComboA02.SelectedValue & "", "'", "''") & "')"
                strSql = strSql & " order by a.A02,a.A01"
            Else
                ' Lookup mode keeps the C21='TBB163' condition but does not match A02.
                strSql = strSql & " where a.A01='" & Replace(byA01, "'", "''") & "'"
                strSql = strSql & " and a.C21='TBB163'"
                strSql = strSql & " order by a.A02,a.A01"
            End If
        End If

        ' Returns whatever text the matched branch built, or "" when no branch matched; the caller
        ' is left to run it.
        Return strSql
    End Function

End Module
