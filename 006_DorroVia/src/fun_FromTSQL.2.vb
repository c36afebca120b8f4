' Builds the text of one SELECT statement for a named form, choosing the tables, joins, filters
' and sort order by the form name. The caller passes a string array of filter values, and each
' slot means something different for each form. Each Case branch reads only its own slots and
' turns them into WHERE terms, then ends with an ORDER BY. Column lists come from fun_FormColHand,
' search groups from MLogin.Ft_Like or fun_Frm_Like_SQL, and literals from Fun_Days.SqlInsert.
' Sort column names taken from the array must pass fun_IsColumnName before they reach the ORDER
' BY. Shared settings held in Fun_Days change the text for several forms: the database type, the
' excluded warehouse list and the status lists.
Partial Module fun_FromTSQL
    ''' <summary>
    ''' Returns the finished SQL text, or an empty string when cForm matches no Case below. aSelFlag
    ''' must have at least as many elements as the highest slot the chosen branch reads, up to index
    ''' 11 for frmDailySale, or indexing throws. bybleFlag1 is read only by frmDailySale. byFlag1
    ''' steers frmTransferMaster, frmTransferMaster1 and the second half of the frmDailySale union.
    ''' </summary>
    Function fun_FormSQL_QuestToForm(ByRef cForm As String, ByRef aSelFlag() As String, Optional ByVal bybleFlag1 As Boolean = False, Optional byFlag1 As String = "", Optional byFlag2 As String = "")
        '查询sql
        Dim tSQL As String = ""
        ' Holds the search fragment that fun_Frm_Like_SQL leaves behind for frmQuotation,
        ' frmQuotationEn, frmCustOrder, frmCustOrderDelete, frmRepair and frmLease. The other
        ' branches build their search group inline with MLogin.Ft_Like instead.
        Dim tSQL1 As String = ""

        ' Both sides are lower-cased, so the form name matches regardless of case; for example
        ' 'FRMPURCHASE' takes the first branch. Each branch builds tSQL from scratch with its
        ' first assignment.
        Select Case cForm.ToLower
            Case "frmPurchase".ToLower
                ' The aliases given in the FROM clause that follows (a, b, c, d and so on) are the
                ' ones every later WHERE and ORDER BY term of the branch uses. Renaming an alias
                ' means changing every term that refers to it.
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))

                ' Joins are nested in brackets, one opening bracket per join, which is the form
                ' Access/Jet SQL needs for more than one join. Here three left joins close three
                ' brackets, so adding a join means adding one more opening bracket on this line.
                tSQL = tSQL & " from (((TBB022 a "
                tSQL = tSQL & " left join TBA006 b on a.C02= b.a01) "
                tSQL = tSQL & " left join TBB023 c on a.A01=c.A01) "
                tSQL = tSQL & " left join TBA011 d on c.C01=d.A01)"

                ' Slot 6 chooses which header date column the range in slots 0 and 1 applies to: a
                ' true value filters a.C01, and a false value filters a.C21. CBool needs text such
                ' as 'True', 'False' or a number; an empty string throws InvalidCastException.
                If CBool(aSelFlag(6)) Then
                    tSQL = tSQL & " where a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""
                Else
                    tSQL = tSQL & " where a.C21 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""
                End If

                ' Slot 3 is an optional exact match on a.C09; blank or whitespace-only text adds
                ' no condition.
                If Fun_App10.Trim(aSelFlag(3)) <> "" Then
                    tSQL = tSQL & " and a.C09=" & Fun_Days.SqlInsert(aSelFlag(3), False)
                End If

                '过账
                If aSelFlag(4) = "N" Then
                    ' Slot 4 has three recognised codes. 'N' keeps a.C12='N', 'Y' keeps a.C12='Y'
                    ' with an empty a.C11, and 'T' keeps a.C12='Y' with a non-empty a.C11. So 'Y'
                    ' and 'T' split the a.C12='Y' rows by whether a.C11 is blank, and any other
                    ' value adds no filter.
                    tSQL = tSQL & " and a.C12='" & aSelFlag(4) & "'"
                ElseIf aSelFlag(4) = "Y" Then
                    tSQL = tSQL & " and a.C12='" & aSelFlag(4) & "' and a.C11=''"
                ElseIf aSelFlag(4) = "T" Then
                    tSQL = tSQL & " and a.C12='Y' and a.C11<>''"
                End If
                '閉塞
                If aSelFlag(5) = "Y" Then
                    ' Slot 5 filters on the header a.C06 and on the detail quantities c.C03
                    ' against c.C06. Values other than 'Y', 'N' and 'NN', including empty, add
                    ' nothing.
                    tSQL = tSQL & " and a.C06='Y'"
                ElseIf aSelFlag(5) = "N" Then
                    ' This term and the 'NN' term test columns of the left-joined detail alias c.
                    ' Headers with no detail row therefore drop out, because c.C03 is null for
                    ' them and the comparison is not true. Example: a detail with c.C03=10 and
                    ' c.C06=4 passes 'N', and one with c.C03=10 and c.C06=10 passes 'NN'.
                    tSQL = tSQL & " and a.C06<>'Y' and c.C03>c.C06"
                ElseIf aSelFlag(5) = "NN" Then
                    tSQL = tSQL & " and c.C03<=c.C06"
                End If

                ' The search text in slot 2 is matched against several columns as one OR group.
                ' The first Ft_Like call passes 'And(' and the last call is followed by ') ', so
                ' the group is bracketed and its ORs cannot loosen the AND conditions already
                ' written. Keep the opening and closing calls paired when adding or removing
                ' columns.
                If aSelFlag(2) <> "" Then
                    tSQL = tSQL & MLogin.Ft_Like("And(", "b.C01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "b.C02", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C05", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C30", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C31", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.A01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "d.C01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "d.A01", aSelFlag(2)) & ") "
                End If
                ' The sort order of this form is fixed; no slot value changes it.
                tSQL = tSQL & " order by a.C01,a.A02,a.A01"
            ' frmPurchase0 reads the TBB022L/TBB023L pair and also joins TBA007 as f, so that
            ' f.C02 can take part in the search group. Its date range always uses a.C01, and slot
            ' 5 here is an exact match on a.C06 rather than the Y/N/NN codes of frmPurchase.
            Case "frmPurchase0".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))

                ' Four opening brackets match the four joins b, c, d and f; the last closing
                ' bracket follows the f join two lines down.
                tSQL = tSQL & " from ((((TBB022L a "
                tSQL = tSQL & " left join TBA006 b on a.C02= b.a01) "
                tSQL = tSQL & " left join TBB023L c on a.A01=c.A01) "
                tSQL = tSQL & " left join TBA011 d on c.C01=d.A01) left join TBA007 f on a.C08 =f.A01) "
                tSQL = tSQL & " where a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""

                If Fun_App10.Trim(aSelFlag(3)) <> "" Then
                    tSQL = tSQL & " and a.C09=" & Fun_Days.SqlInsert(aSelFlag(3), False)
                End If

                ' Slot 5 is compared by value here, so blank text adds no condition while any
                ' other text must equal a.C06 exactly.
                If Fun_App10.Trim(aSelFlag(5)) <> "" Then
                    tSQL = tSQL & String.Format(" and a.C06={0}", Fun_Days.SqlInsert(aSelFlag(5), False))
                End If

                If aSelFlag(2) <> "" Then
                    tSQL = tSQL & MLogin.Ft_Like("And(", "b.C01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "b.C02", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C05", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.A01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "d.C01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "f.C02", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "d.A01", aSelFlag(2)) & ") "
                End If
                tSQL = tSQL & " order by a.C01,a.A02,a.A01"
            ' frmPurchaseEn repeats the frmPurchase filters on the TBB022Q/TBB023Q pair, but its
            ' date range is always on a.C01 and slot 6 is not read. a.C30 and a.C31 are also
            ' absent from its search group.
            Case "frmPurchaseEn".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from (((TBB022Q a "
                tSQL = tSQL & " left join TBA006 b on a.C02= b.a01) "
                tSQL = tSQL & " left join TBB023Q c on a.A01=c.A01) "
                tSQL = tSQL & " left join TBA011 d on c.C01=d.A01)"

                tSQL = tSQL & " where a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""

                If Fun_App10.Trim(aSelFlag(3)) <> "" Then
                    tSQL = tSQL & " and a.C09=" & Fun_Days.SqlInsert(aSelFlag(3), False)
                End If

                '过账
                If aSelFlag(4) = "N" Then
                    tSQL = tSQL & " and a.C12='" & aSelFlag(4) & "'"
                ElseIf aSelFlag(4) = "Y" Then
                    tSQL = tSQL & " and a.C12='" & aSelFlag(4) & "' and a.C11=''"
                ElseIf aSelFlag(4) = "T" Then
                    tSQL = tSQL & " and a.C12='Y' and a.C11<>''"
                End If
                '閉塞
                If aSelFlag(5) = "Y" Then
                    tSQL = tSQL & " and a.C06='Y'"
                ElseIf aSelFlag(5) = "N" Then
                    tSQL = tSQL & " and a.C06<>'Y' and c.C03>c.C06"
                ElseIf aSelFlag(5) = "NN" Then
                    tSQL = tSQL & " and c.C03<=c.C06"
                End If

                If aSelFlag(2) <> "" Then
                    tSQL = tSQL & MLogin.Ft_Like("And(", "b.C01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "b.C02", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C05", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.A01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "d.C01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "d.A01", aSelFlag(2)) & ") "
                End If
                tSQL = tSQL & " order by a.C01,a.A02,a.A01"
            ' Transfer queries inner-join the detail table e, so only headers with at least one
            ' TBB108 row are returned.
            Case "frmTransferMaster".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from ((TBB107 a "
                tSQL = tSQL & " inner join TBB108 e on a.A01=e.A01)"
                tSQL = tSQL & " left join TBA011 f on e.C01=f.A01)"
                tSQL = tSQL & " where a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""

                ' Slot 4 is applied to a.C07 without a blank check, so the caller must always fill
                ' it.
                tSQL = tSQL & " and a.C07=" & Fun_Days.SqlInsert(aSelFlag(4), False)
                ' byFlag1 picks which header column slot 3 is matched against: 'B' uses a.C03, and
                ' any other value, including the default empty string, uses a.C02.
                Select Case byFlag1
                    Case "B"
                        If Fun_App10.Trim(aSelFlag(3)) <> "" Then
                            tSQL = tSQL & " and a.C03=" & Fun_Days.SqlInsert(aSelFlag(3), False)
                        End If
                    Case Else
                        If Fun_App10.Trim(aSelFlag(3)) <> "" Then
                            tSQL = tSQL & " and a.C02=" & Fun_Days.SqlInsert(aSelFlag(3), False)
                        End If
                End Select
                '寻找条件
                If aSelFlag(2) <> "" Then
                    tSQL = tSQL & MLogin.Ft_Like("And(", "a.A01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C05", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "e.C01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "f.C01", aSelFlag(2)) & ")"

                End If
                tSQL = tSQL & " order by a.C01,a.A01"
            ' frmTransferMaster1 mirrors frmTransferMaster on the TBB109/TBB110 pair, but its
            ' byFlag1 switch tests '1' rather than 'B' to choose a.C03.
            Case "frmTransferMaster1".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from ((TBB109 a "
                tSQL = tSQL & " inner join TBB110 e on a.A01=e.A01)"
                tSQL = tSQL & " left join TBA011 f on e.C01=f.A01)"
                tSQL = tSQL & " where a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""

                tSQL = tSQL & " and a.C07=" & Fun_Days.SqlInsert(aSelFlag(4), False)
                Select Case byFlag1
                    Case "1"
                        If Fun_App10.Trim(aSelFlag(3)) <> "" Then
                            tSQL = tSQL & " and a.C03=" & Fun_Days.SqlInsert(aSelFlag(3), False)
                        End If
                    Case Else
                        If Fun_App10.Trim(aSelFlag(3)) <> "" Then
                            tSQL = tSQL & " and a.C02=" & Fun_Days.SqlInsert(aSelFlag(3), False)
                        End If
                End Select
                '寻找条件
                If aSelFlag(2) <> "" Then
                    tSQL = tSQL & MLogin.Ft_Like("And(", "a.A01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C05", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "e.C01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "f.C01", aSelFlag(2)) & ")"

                End If
                tSQL = tSQL & " order by a.C01,a.A01"
            ' frmTransferRequisition reads TBB109 alone with no alias, so every column here is
            ' unqualified. Slot 3 is matched against C02 without a blank check, so it must always
            ' be filled.
            Case "frmTransferRequisition".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from TBB109 "
                tSQL = tSQL & " where C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""

                tSQL = tSQL & " and C02=" & Fun_Days.SqlInsert(aSelFlag(3), False)

                '寻找条件
                If aSelFlag(2) <> "" Then

                    tSQL = tSQL & MLogin.Ft_Like("And(", "A01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "C05", aSelFlag(2)) & ")"

                End If
                tSQL = tSQL & " order by C01,A01"
            ' The order-form branches (frmQuotation, frmQuotationEn, frmCustOrder,
            ' frmCustOrderDelete, frmRepair and frmLease) share one six-join layout around the
            ' header alias a. Detail tables d and f each have a lookup (e and g), and c and h hang
            ' off header columns.
            Case "frmQuotation".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from ((((((TBB009L a  "
                tSQL = tSQL & " left join TBA037 c on a.C04=c.A01) "
                tSQL = tSQL & " left join TBB010L d on a.A01=d.A01) "
                tSQL = tSQL & " left join TBA015 e on d.C01=e.A01) "
                tSQL = tSQL & " left join TBB011L f on a.A01=f.A01) "
                tSQL = tSQL & " left join TBA011 g on f.C01=g.A01) "
                tSQL = tSQL & " left join TBA106 h on a.C63=h.A01) "
                ' These base conditions are always present for this form. a.C45 must be one of the
                ' values in Fun_Days.PuTBB9L_C45, which is pasted inside in(...) without SqlInsert
                ' and so must already be a comma-separated list of SQL literals. a.C48 must also
                ' be 'Y'.
                tSQL = tSQL & " where a.C45 in(" & Fun_Days.PuTBB9L_C45 & ") and a.C48='Y'"

                ' Slot 10 equal to 'B' turns on the full filter set: the date range on a.C53,
                ' a.A02, warehouse, status, posting and issue tests. Any other value leaves only
                ' the base conditions plus the optional search text, so no date range applies.
                If Fun_App10.Trim(aSelFlag(10) & "") = "B" Then
                    tSQL = tSQL & " and a.C53 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""
                    tSQL = tSQL & " and a.A02=" & Fun_Days.SqlInsert(aSelFlag(2), False)
                    ' Fun_Days.PuWarehouseInValue_失效 is pasted unquoted inside not in(...), so it
                    ' must already be a comma-separated literal list. A blank value skips the
                    ' exclusion entirely. The same test recurs in the later order and sales
                    ' branches.
                    If Fun_Days.PuWarehouseInValue_失效.Trim <> "" Then
                        tSQL = tSQL & " and a.C63 not in(" & Fun_Days.PuWarehouseInValue_失效 & ")"
                    End If

                    ' Slot 5 narrows the result to one a.C63 value. Combined with the exclusion
                    ' above, a value that is also in the excluded list returns no rows.
                    If aSelFlag(5).Trim <> "" Then
                        tSQL = tSQL & " and a.C63=" & Fun_Days.SqlInsert(aSelFlag(5), False)
                    End If

                    If aSelFlag(4) <> "" Then
                        tSQL = tSQL & " and a.C45=" & Fun_Days.SqlInsert(aSelFlag(4), False)
                    End If

                    '过账
                    If aSelFlag(8) = "N" Then
                        ' Slot 8 uses the same N/Y/T scheme as the purchase forms, but on a.C76
                        ' and a.C75; other values add no condition.
                        tSQL = tSQL & " and a.C76='" & aSelFlag(8) & "'"
                    ElseIf aSelFlag(8) = "Y" Then
                        tSQL = tSQL & " and a.C76='" & aSelFlag(8) & "' and a.C75=''"
                    ElseIf aSelFlag(8) = "T" Then
                        tSQL = tSQL & " and a.C76='Y' and a.C75<>''"
                    End If

                    ' Slot 9 compares a date with the text from Fun_Days.Cdays();
                    ' MLogin.Ft_DateAdd builds that date from a.C58 and a.C53, and MLogin.Ft_yMd
                    ' formats it. 'A' keeps rows where that date is on or after Cdays(), and any
                    ' other non-empty value keeps rows strictly before it. The right side is
                    ' quoted, so both sides must share one text format for the ordering to hold.
                    If Fun_App10.Trim(aSelFlag(9) & "") <> "" Then
                        '發行，未發行
                        If Fun_App10.Trim(aSelFlag(9) & "") = "A" Then
                            tSQL = tSQL & " and " & MLogin.Ft_yMd(MLogin.Ft_DateAdd(3, "a.C58", "a.C53")) & " >= '" & Fun_Days.Cdays() & "'"
                        Else
                            tSQL = tSQL & " and " & MLogin.Ft_yMd(MLogin.Ft_DateAdd(3, "a.C58", "a.C53")) & " < '" & Fun_Days.Cdays() & "'"
                        End If
                    End If

                    ' For this family the search text comes from slot 3 and is built by
                    ' fun_Frm_Like_SQL, keyed by the lower-cased form name, instead of inline
                    ' Ft_Like calls. Whatever tSQL1 holds afterwards is appended unchanged.
                    If Fun_App10.Trim(aSelFlag(3)) <> "" Then
                        '寻找条件
                        fun_Frm_Like_SQL(cForm.ToLower, aSelFlag(3), tSQL1)
                        tSQL = tSQL & tSQL1
                    End If
                Else
                    ' Outside the 'B' mode, only the search text narrows the base conditions.
                    If Fun_App10.Trim(aSelFlag(3)) <> "" Then
                        '寻找条件
                        fun_Frm_Like_SQL(cForm.ToLower, aSelFlag(3), tSQL1)
                        tSQL = tSQL & tSQL1
                    End If
                End If

                ' Slot 6 names a sort column of alias a. fun_IsColumnName lets it through only if
                ' it is made of letters, digits and underscores; otherwise the order falls back to
                ' a.A01 descending. Example: 'C53' gives 'order by a.C53', while 'C53 desc' fails
                ' the check and takes the default.
                If fun_IsColumnName(aSelFlag(6)) Then
                    tSQL = tSQL & " order by a." & aSelFlag(6).Trim
                    ' Slot 7 asks for descending order. The empty check runs first, so CBool never
                    ' sees an empty string, but any other text must still be something CBool
                    ' accepts.
                    If aSelFlag(7) <> "" AndAlso CBool(aSelFlag(7)) Then
                        tSQL = tSQL & " desc"
                    End If
                Else
                    tSQL = tSQL & " order by a.A01 desc"
                End If
            ' frmQuotationEn uses the Q tables and requires a.C48 to be empty instead of 'Y'.
            ' Unlike frmQuotation, it always applies the full filter set, with no slot 10 switch.
            Case "frmQuotationEn".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from ((((((TBB009Q a  "
                tSQL = tSQL & " left join TBA037 c on a.C04=c.A01) "
                tSQL = tSQL & " left join TBB010Q d on a.A01=d.A01) "
                tSQL = tSQL & " left join TBA015 e on d.C01=e.A01) "
                tSQL = tSQL & " left join TBB011Q f on a.A01=f.A01) "
                tSQL = tSQL & " left join TBA011 g on f.C01=g.A01) "
                tSQL = tSQL & " left join TBA106 h on a.C63=h.A01) "
                tSQL = tSQL & " where a.C45 in(" & Fun_Days.PuTBB9L_C45 & ") and a.C48=''"

                tSQL = tSQL & " and a.C53 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""
                tSQL = tSQL & " and a.A02=" & Fun_Days.SqlInsert(aSelFlag(2), False)
                If Fun_Days.PuWarehouseInValue_失效.Trim <> "" Then
                    tSQL = tSQL & " and a.C63 not in(" & Fun_Days.PuWarehouseInValue_失效 & ")"
                End If
                If aSelFlag(5).Trim <> "" Then
                    tSQL = tSQL & " and a.C63=" & Fun_Days.SqlInsert(aSelFlag(5), False)
                End If
                If aSelFlag(4) <> "" Then
                    tSQL = tSQL & " and a.C45=" & Fun_Days.SqlInsert(aSelFlag(4), False)
                End If
                '过账
                If aSelFlag(8) = "N" Then
                    tSQL = tSQL & " and a.C76='" & aSelFlag(8) & "'"
                ElseIf aSelFlag(8) = "Y" Then
                    tSQL = tSQL & " and a.C76='" & aSelFlag(8) & "' and a.C75=''"
                ElseIf aSelFlag(8) = "T" Then
                    tSQL = tSQL & " and a.C76='Y' and a.C75<>''"
                End If

                If Fun_App10.Trim(aSelFlag(9) & "") <> "" Then
                    '發行，未發行
                    If Fun_App10.Trim(aSelFlag(9) & "") = "A" Then
                        tSQL = tSQL & " and " & MLogin.Ft_yMd(MLogin.Ft_DateAdd(3, "a.C58", "a.C53")) & " >= '" & Fun_Days.Cdays() & "'"
                    Else
                        tSQL = tSQL & " and " & MLogin.Ft_yMd(MLogin.Ft_DateAdd(3, "a.C58", "a.C53")) & " < '" & Fun_Days.Cdays() & "'"
                    End If
                End If

                ' The search slot is tested here without Trim, so text made only of spaces still
                ' calls fun_Frm_Like_SQL.
                If aSelFlag(3) <> "" Then
                    '寻找条件
                    fun_Frm_Like_SQL(cForm.ToLower, aSelFlag(3), tSQL1)
                    tSQL = tSQL & tSQL1
                End If

                If fun_IsColumnName(aSelFlag(6)) Then
                    tSQL = tSQL & " order by a." & aSelFlag(6).Trim
                    If aSelFlag(7) <> "" AndAlso CBool(aSelFlag(7)) Then
                        tSQL = tSQL & " desc"
                    End If
                Else
                    tSQL = tSQL & " order by a.A01 desc"
                End If
            ' frmItemReturn filters TBB016 by the a.C01 range and an optional a.C13 match, and
            ' searches b.C01, b.C02 and a.A01 with slot 2.
            Case "frmItemReturn".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from (TBB016 a"
                tSQL = tSQL & " left join TBA006 b on a.C02= b.a01) "
                tSQL = tSQL & " where a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & " "

                If Fun_App10.Trim(aSelFlag(3)) <> "" Then
                    tSQL = tSQL & " and a.C13=" & Fun_Days.SqlInsert(aSelFlag(3), False)
                End If

                '寻找条件
                If aSelFlag(2) <> "" Then
                    tSQL = tSQL & MLogin.Ft_Like("And(", "b.C01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "b.C02", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.A01", aSelFlag(2)) & ")"
                End If

                tSQL = tSQL & " order by a.C01,a.A02,a.A01"

            ' Material return and material out share one layout: header a, detail b, c joined on
            ' b.C08 and d joined on b.C02. Here slot 2 is a header filter and slot 4 is the search
            ' text, the reverse of the purchase forms.
            Case "frmMaterialReturn".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from (((TBB020 a "
                tSQL = tSQL & " left join TBB021 b on a.A01=b.A01) "
                tSQL = tSQL & " left join TBA007 c on b.C08= c.A01) "
                tSQL = tSQL & " left join TBA011 d on b.C02= d.A01) "
                tSQL = tSQL & " where a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False)

                If Fun_App10.Trim(aSelFlag(2)) <> "" Then
                    tSQL = tSQL & " and a.C10=" & Fun_Days.SqlInsert(aSelFlag(2), False)
                End If

                ' a.C08 is limited to the list held in AdoConn1.puInItemType, pasted unquoted.
                ' Slot 3 then adds an exact a.C08 match, and the two are ANDed, so a type outside
                ' that list returns nothing. Example: with a list of 'A' and 'B', slot 3 = 'C'
                ' yields an empty result.
                tSQL = tSQL & " and a.C08 in(" & Fun_Days.AdoConn1.puInItemType & ")" '类型 (明细 )


                If aSelFlag(3) <> "" Then
                    tSQL = tSQL & " and a.C08=" & Fun_Days.SqlInsert(aSelFlag(3), False)
                End If

                If aSelFlag(4) <> "" Then
                    tSQL = tSQL & MLogin.Ft_Like("And(", "a.A01", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C07", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "b.C02", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "d.C01", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "b.C08", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "c.C02", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "c.C26", aSelFlag(4)) & ")"
                End If

                tSQL = tSQL & " order by a.C01,a.A02,a.A01"
            Case "frmMaterialOut".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from (((TBB018 a "
                tSQL = tSQL & " left join TBB019 b on a.A01=b.A01)"
                tSQL = tSQL & " left join TBA007 c on b.C08= c.A01) "
                tSQL = tSQL & " left join TBA011 d on b.C02= d.A01) "
                tSQL = tSQL & " where a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False)

                If Fun_App10.Trim(aSelFlag(2)) <> "" Then
                    tSQL = tSQL & " and a.C11=" & Fun_Days.SqlInsert(aSelFlag(2), False)
                End If

                ' This is the same restriction as the return form, but the list comes from
                ' puOutItemType and the optional slot 2 filter is on a.C11.
                tSQL = tSQL & " and a.C08 in(" & Fun_Days.AdoConn1.puOutItemType & ")"

                If aSelFlag(3) <> "" Then
                    tSQL = tSQL & " and a.C08=" & Fun_Days.SqlInsert(aSelFlag(3), False)
                End If

                If aSelFlag(4) <> "" Then
                    tSQL = tSQL & MLogin.Ft_Like("And(", "a.A01", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C10", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C07", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "b.C02", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "d.C01", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "b.C08", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "c.C02", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "c.C26", aSelFlag(4)) & ")"
                End If

                tSQL = tSQL & " order by a.C01,a.A02,a.A01"
            ' frmBOMMaterialOut fixes a.C21='TBB163' and a.C08='A'. It applies slot 2 to a.C11
            ' with no blank check, so slot 2 must be filled, and it does not read slot 3.
            Case "frmBOMMaterialOut".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from (((TBB018 a "
                tSQL = tSQL & " left join TBB019 b on a.A01=b.A01)"
                tSQL = tSQL & " left join TBA007 c on b.C08= c.A01) "
                tSQL = tSQL & " left join TBA011 d on b.C02= d.A01) "
                tSQL = tSQL & " where a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False)

                tSQL = tSQL & " and a.C21='TBB163'"


                tSQL = tSQL & " and a.C11=" & Fun_Days.SqlInsert(aSelFlag(2), False)

                tSQL = tSQL & " and a.C08='A'"

                If aSelFlag(4) <> "" Then
                    tSQL = tSQL & MLogin.Ft_Like("And(", "a.A01", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C10", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C07", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "b.C02", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "d.C01", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "b.C08", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "c.C02", aSelFlag(4))
                    tSQL = tSQL & MLogin.Ft_Like("or", "c.C26", aSelFlag(4)) & ")"
                End If

                tSQL = tSQL & " order by a.C01,a.A02,a.A01"
            ' frmInvtryChange keeps only headers with an empty a.C11, filters a.C13 by slot 2 when
            ' given, and searches header, detail b and lookup c columns with slot 3.
            Case "frmInvtryChange".ToLower
                '備用領料
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from ((TBB006 a "
                tSQL = tSQL & " left join TBB007 b on a.A01=b.A01)"
                tSQL = tSQL & " left join TBA011 c on b.C01= c.A01) "
                tSQL = tSQL & " where a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False)

                tSQL = tSQL & " and a.C11='' "

                If Fun_App10.Trim(aSelFlag(2)) <> "" Then
                    tSQL = tSQL & " and a.C13=" & Fun_Days.SqlInsert(aSelFlag(2), False)
                End If
                '寻找条件
                If aSelFlag(3) <> "" Then
                    tSQL = tSQL & MLogin.Ft_Like("And(", "a.A01", aSelFlag(3))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C04", aSelFlag(3))
                    tSQL = tSQL & MLogin.Ft_Like("or", "b.C08", aSelFlag(3))
                    tSQL = tSQL & MLogin.Ft_Like("or", "b.C01", aSelFlag(3))
                    tSQL = tSQL & MLogin.Ft_Like("or", "c.C01", aSelFlag(3)) & ")"
                End If
                tSQL = tSQL & " order by a.C01,a.A01 "
            ' frmReturnSale uses the R tables and joins h on a.C43, so its warehouse match and
            ' exclusion work on a.C43, not a.C63. Slot 2 is applied to a.A02 without a blank
            ' check.
            Case "frmReturnSale".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from ((((TBB009R a  "
                tSQL = tSQL & " left join TBA037 c on a.C04=c.A01) "
                tSQL = tSQL & " left join TBB011R f on a.A01=f.A01) "
                tSQL = tSQL & " left join TBA011 g on f.C01=g.A01) "
                tSQL = tSQL & " left join TBA106 h on a.C43=h.A01) "
                tSQL = tSQL & " where a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""

                tSQL = tSQL & " and a.A02=" & Fun_Days.SqlInsert(aSelFlag(2), False)
                If aSelFlag(4).Trim <> "" Then
                    tSQL = tSQL & " and a.C43=" & Fun_Days.SqlInsert(aSelFlag(4), False)
                End If
                If Fun_Days.PuWarehouseInValue_失效.Trim <> "" Then
                    tSQL = tSQL & " and a.C43 not in(" & Fun_Days.PuWarehouseInValue_失效 & ")"
                End If
                If aSelFlag(3) <> "" Then
                    tSQL = tSQL & MLogin.Ft_Like("And(", "c.C02", aSelFlag(3))
                    tSQL = tSQL & MLogin.Ft_Like("or", "c.C03", aSelFlag(3))
                    tSQL = tSQL & MLogin.Ft_Like("or", "c.C07", aSelFlag(3))
                    tSQL = tSQL & MLogin.Ft_Like("or", "c.C08", aSelFlag(3))
                    tSQL = tSQL & MLogin.Ft_Like("or", "c.C09", aSelFlag(3))
                    tSQL = tSQL & MLogin.Ft_Like("or", "c.C15", aSelFlag(3))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.A01", aSelFlag(3))
                    tSQL = tSQL & MLogin.Ft_Like("or", "c.A01", aSelFlag(3))
                    tSQL = tSQL & MLogin.Ft_Like("or", "c.C17", aSelFlag(3))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C03", aSelFlag(3))
                    tSQL = tSQL & MLogin.Ft_Like("or", "f.C01", aSelFlag(3))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C40", aSelFlag(3))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C53", aSelFlag(3))
                    tSQL = tSQL & MLogin.Ft_Like("or", "g.C01", aSelFlag(3)) & ")"
                End If
                tSQL = tSQL & " order by a.C01,a.A02,a.A01"
            ' frmCustOrderDelete is the frmCustOrder query on the _D tables. Its base condition
            ' keeps a.C45 out of Fun_Days.PuTBB9L_C45UN, where the quotation forms require a.C45
            ' to be in a list.
            Case "frmCustOrderDelete".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from ((((((TBB009L_D a  "
                tSQL = tSQL & " left join TBA037 c on a.C04=c.A01) "
                tSQL = tSQL & " left join TBB010L_D d on a.A01=d.A01) "
                tSQL = tSQL & " left join TBA015 e on d.C01=e.A01) "
                tSQL = tSQL & " left join TBB011L_D f on a.A01=f.A01) "
                tSQL = tSQL & " left join TBA011 g on f.C01=g.A01) "
                tSQL = tSQL & " left join TBA106 h on a.C63=h.A01) "
                tSQL = tSQL & " where a.C45 not in(" & Fun_Days.PuTBB9L_C45UN & ") "

                If Fun_Days.PuWarehouseInValue_失效.Trim <> "" Then
                    tSQL = tSQL & " and a.C63 not in(" & Fun_Days.PuWarehouseInValue_失效 & ")"
                End If

                ' Slot 9 equal to 'B' turns on the full filter set; otherwise only the search text
                ' applies. Inside that mode, slot 8 picks the column for the date range in slots 0
                ' and 1: true uses a.C01 and false uses a.C68. CBool must be able to parse the
                ' value.
                If Fun_App10.Trim(aSelFlag(9)) = "B" Then
                    If CBool(aSelFlag(8)) Then
                        tSQL = tSQL & " and a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""
                    Else
                        tSQL = tSQL & " and a.C68 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""
                    End If
                    tSQL = tSQL & " and a.A02=" & Fun_Days.SqlInsert(aSelFlag(2), False)

                    If aSelFlag(5).Trim <> "" Then
                        tSQL = tSQL & " and a.C63=" & Fun_Days.SqlInsert(aSelFlag(5), False)
                    End If

                    If aSelFlag(4) <> "" Then
                        tSQL = tSQL & " and a.C45=" & Fun_Days.SqlInsert(aSelFlag(4), False)
                    End If

                    If aSelFlag(3) <> "" Then
                        fun_Frm_Like_SQL(cForm.ToLower, aSelFlag(3), tSQL1)
                        tSQL = tSQL & tSQL1
                    End If
                Else
                    If aSelFlag(3) <> "" Then
                        fun_Frm_Like_SQL(cForm.ToLower, aSelFlag(3), tSQL1)
                        tSQL = tSQL & tSQL1
                    End If
                End If

                If fun_IsColumnName(aSelFlag(6)) Then
                    tSQL = tSQL & " order by a." & aSelFlag(6).Trim
                    If aSelFlag(7) <> "" AndAlso CBool(aSelFlag(7)) Then
                        tSQL = tSQL & " desc"
                    End If
                Else
                    ' This is the default order when slot 6 is not a usable column name: date,
                    ' then a.A02, a.C02 and a.A01.
                    tSQL = tSQL & " order by a.C01,a.A02,a.C02,a.A01"
                End If

            ' The filter logic is the same as frmCustOrderDelete, but against the TBB009L tables.
            Case "frmCustOrder".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from ((((((TBB009L a  "
                tSQL = tSQL & " left join TBA037 c on a.C04=c.A01) "
                tSQL = tSQL & " left join TBB010L d on a.A01=d.A01) "
                tSQL = tSQL & " left join TBA015 e on d.C01=e.A01) "
                tSQL = tSQL & " left join TBB011L f on a.A01=f.A01) "
                tSQL = tSQL & " left join TBA011 g on f.C01=g.A01) "
                tSQL = tSQL & " left join TBA106 h on a.C63=h.A01) "
                tSQL = tSQL & " where a.C45 not in(" & Fun_Days.PuTBB9L_C45UN & ") "

                If Fun_Days.PuWarehouseInValue_失效.Trim <> "" Then
                    tSQL = tSQL & " and a.C63 not in(" & Fun_Days.PuWarehouseInValue_失效 & ")"
                End If

                If Fun_App10.Trim(aSelFlag(9)) = "B" Then
                    If CBool(aSelFlag(8)) Then
                        tSQL = tSQL & " and a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""
                    Else
                        tSQL = tSQL & " and a.C68 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""
                    End If
                    tSQL = tSQL & " and a.A02=" & Fun_Days.SqlInsert(aSelFlag(2), False)

                    If aSelFlag(5).Trim <> "" Then
                        tSQL = tSQL & " and a.C63=" & Fun_Days.SqlInsert(aSelFlag(5), False)
                    End If

                    If aSelFlag(4) <> "" Then
                        tSQL = tSQL & " and a.C45=" & Fun_Days.SqlInsert(aSelFlag(4), False)
                    End If

                    If aSelFlag(3) <> "" Then
                        fun_Frm_Like_SQL(cForm.ToLower, aSelFlag(3), tSQL1)
                        tSQL = tSQL & tSQL1
                    End If
                Else
                    If aSelFlag(3) <> "" Then
                        fun_Frm_Like_SQL(cForm.ToLower, aSelFlag(3), tSQL1)
                        tSQL = tSQL & tSQL1
                    End If
                End If

                If fun_IsColumnName(aSelFlag(6)) Then
                    tSQL = tSQL & " order by a." & aSelFlag(6).Trim
                    If aSelFlag(7) <> "" AndAlso CBool(aSelFlag(7)) Then
                        tSQL = tSQL & " desc"
                    End If
                Else
                    tSQL = tSQL & " order by a.C01,a.A02,a.C02,a.A01"
                End If
            ' frmRepair reuses the TBB010L/TBB011L detail tables but on TBB179 headers. 'where
            ' 1=1' opens a WHERE clause that every later term can extend with ' and ...', whether
            ' or not the exclusion list is present.
            Case "frmRepair".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from ((((((TBB179 a  "
                tSQL = tSQL & " left join TBA037 c on a.C04=c.A01) "
                tSQL = tSQL & " left join TBB010L d on a.A01=d.A01) "
                tSQL = tSQL & " left join TBA015 e on d.C01=e.A01) "
                tSQL = tSQL & " left join TBB011L f on a.A01=f.A01) "
                tSQL = tSQL & " left join TBA011 g on f.C01=g.A01) "
                tSQL = tSQL & " left join TBA106 h on a.C63=h.A01) "
                tSQL = tSQL & " where 1=1 "

                If Fun_Days.PuWarehouseInValue_失效.Trim <> "" Then
                    tSQL = tSQL & " and a.C63 not in(" & Fun_Days.PuWarehouseInValue_失效 & ")"
                End If

                If Fun_App10.Trim(aSelFlag(9)) = "B" Then
                    If CBool(aSelFlag(8)) Then
                        tSQL = tSQL & " and a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""
                    Else
                        tSQL = tSQL & " and a.C68 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""
                    End If
                    tSQL = tSQL & " and a.A02=" & Fun_Days.SqlInsert(aSelFlag(2), False)

                    If aSelFlag(5).Trim <> "" Then
                        tSQL = tSQL & " and a.C63=" & Fun_Days.SqlInsert(aSelFlag(5), False)
                    End If

                    If aSelFlag(4) <> "" Then
                        tSQL = tSQL & " and a.C45=" & Fun_Days.SqlInsert(aSelFlag(4), False)
                    End If

                    If aSelFlag(3) <> "" Then
                        fun_Frm_Like_SQL(cForm.ToLower, aSelFlag(3), tSQL1)
                        tSQL = tSQL & tSQL1
                    End If
                Else
                    If aSelFlag(3) <> "" Then
                        fun_Frm_Like_SQL(cForm.ToLower, aSelFlag(3), tSQL1)
                        tSQL = tSQL & tSQL1
                    End If
                End If

                If fun_IsColumnName(aSelFlag(6)) Then
                    tSQL = tSQL & " order by a." & aSelFlag(6).Trim
                    If aSelFlag(7) <> "" AndAlso CBool(aSelFlag(7)) Then
                        tSQL = tSQL & " desc"
                    End If
                Else
                    tSQL = tSQL & " order by a.C01,a.A02,a.C02,a.A01"
                End If
            ' frmLease is the frmRepair query with TBB184 as the header table.
            Case "frmLease".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from ((((((TBB184 a  "
                tSQL = tSQL & " left join TBA037 c on a.C04=c.A01) "
                tSQL = tSQL & " left join TBB010L d on a.A01=d.A01) "
                tSQL = tSQL & " left join TBA015 e on d.C01=e.A01) "
                tSQL = tSQL & " left join TBB011L f on a.A01=f.A01) "
                tSQL = tSQL & " left join TBA011 g on f.C01=g.A01) "
                tSQL = tSQL & " left join TBA106 h on a.C63=h.A01) "
                tSQL = tSQL & " where 1=1 "

                If Fun_Days.PuWarehouseInValue_失效.Trim <> "" Then
                    tSQL = tSQL & " and a.C63 not in(" & Fun_Days.PuWarehouseInValue_失效 & ")"
                End If

                If Fun_App10.Trim(aSelFlag(9)) = "B" Then
                    If CBool(aSelFlag(8)) Then
                        tSQL = tSQL & " and a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""
                    Else
                        tSQL = tSQL & " and a.C68 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""
                    End If
                    tSQL = tSQL & " and a.A02=" & Fun_Days.SqlInsert(aSelFlag(2), False)

                    If aSelFlag(5).Trim <> "" Then
                        tSQL = tSQL & " and a.C63=" & Fun_Days.SqlInsert(aSelFlag(5), False)
                    End If

                    If aSelFlag(4) <> "" Then
                        tSQL = tSQL & " and a.C45=" & Fun_Days.SqlInsert(aSelFlag(4), False)
                    End If

                    If aSelFlag(3) <> "" Then
                        fun_Frm_Like_SQL(cForm.ToLower, aSelFlag(3), tSQL1)
                        tSQL = tSQL & tSQL1
                    End If
                Else
                    If aSelFlag(3) <> "" Then
                        fun_Frm_Like_SQL(cForm.ToLower, aSelFlag(3), tSQL1)
                        tSQL = tSQL & tSQL1
                    End If
                End If

                If fun_IsColumnName(aSelFlag(6)) Then
                    tSQL = tSQL & " order by a." & aSelFlag(6).Trim
                    If aSelFlag(7) <> "" AndAlso CBool(aSelFlag(7)) Then
                        tSQL = tSQL & " desc"
                    End If
                Else
                    tSQL = tSQL & " order by a.C01,a.A02,a.C02,a.A01"
                End If
            ' frmDailySale has two shapes. Under Access it is a single filtered SELECT; on any
            ' other database it is a UNION that adds the record whose a.A01 equals byFlag1 to the
            ' filtered set.
            Case "frmDailySale".ToLower
                '日销售账---------------------------------------------------------------
                Dim main_Table As String = ""
                Dim main_Table1 As String = ""
                Dim main_Table2 As String = ""
                ' bybleFlag1 switches all three tables to their D variants; the joins and filters
                ' are otherwise identical.
                If bybleFlag1 Then
                    main_Table = "TBB009D"
                    main_Table1 = "TBB010D"
                    main_Table2 = "TBB011D"
                Else
                    main_Table = "TBB009"
                    main_Table1 = "TBB010"
                    main_Table2 = "TBB011"
                End If

                ' The comparison is exact and case-sensitive, so PubDBType must be 'ACCESS' in
                ' capitals to take this branch.
                If Fun_Days.PubDBType = "ACCESS" Then

                    tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                    ' Eight joins need eight opening brackets; the join on a.C46 brings in
                    ' TBB009AC as i.
                    tSQL = tSQL & " from ((((((((" & main_Table & " a "
                    tSQL = tSQL & " left join TBA007 b on a.C05=b.a01) "
                    tSQL = tSQL & " left join TBA037 c on a.C04=c.A01) "
                    tSQL = tSQL & " left join " & main_Table1 & " d on a.A01=d.A01) "
                    tSQL = tSQL & " left join TBA015 e on d.C01=e.A01) "
                    tSQL = tSQL & " left join " & main_Table2 & " f on a.A01=f.A01) "
                    tSQL = tSQL & " left join TBA011 g on f.C01=g.A01) "
                    tSQL = tSQL & " left join TBA106 h on a.C43=h.A01)"
                    tSQL = tSQL & " left join TBB009AC i on a.C46=i.A01)"
                    tSQL = tSQL & " where 1=1"
                    If Fun_Days.PuWarehouseInValue_失效.Trim <> "" Then
                        tSQL = tSQL & " and a.C43 not in(" & Fun_Days.PuWarehouseInValue_失效 & ")"
                    End If

                    ' Slot 8 equal to 'true', after trimming and lower-casing, skips the date
                    ' range and the a.A02, warehouse, payment, a.C46, a.C52 and invoice filters.
                    ' That leaves only the exclusion list and the search text. This test is a text
                    ' comparison, so unlike the CBool checks elsewhere it cannot throw.
                    If Fun_App10.Trim(aSelFlag(8) & "").ToLower <> "true" Then
                        tSQL = tSQL & " and a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""
                        ' Slot 2 is applied to a.A02 without a blank check in this mode.
                        tSQL = tSQL & " and a.A02=" & Fun_Days.SqlInsert(aSelFlag(2), False)

                        If aSelFlag(4).Trim <> "" Then
                            tSQL = tSQL & " and a.C43=" & Fun_Days.SqlInsert(aSelFlag(4), False)
                        End If

                        ' Slot 7 splits rows by a.C37 against a.C38, and the four codes place
                        ' every row in exactly one group. C37=100 with C38=100 is 'A', C37=100
                        ' with C38=40 is 'B', C37=100 with C38=0 is 'C', and C37=0 is 'D' whatever
                        ' C38 holds. Any other value adds no filter.
                        If aSelFlag(7) <> "" Then
                            Select Case aSelFlag(7)
                                Case "A"  '收讫，未收讫
                                    tSQL = tSQL & " and a.C37=a.C38 and a.C37<>0"
                                Case "B"  '收讫，未收讫
                                    tSQL = tSQL & " and a.C37<>a.C38 and a.C38<>0 and a.C37<>0"
                                Case "C"  '收讫，未收讫
                                    tSQL = tSQL & " and a.C38=0 and a.C37<>0"
                                Case "D"  '收讫，未收讫
                                    tSQL = tSQL & " and a.C37=0"
                            End Select
                        End If
                        '活动代号
                        If Fun_App10.Trim(aSelFlag(11)) <> "" Then
                            ' Slot 11 is an exact match on a.C46, the column joined to TBB009AC as
                            ' i.
                            tSQL = tSQL & String.Format(" and a.C46={0}", Fun_Days.SqlInsert(aSelFlag(11), False))
                        End If

                        If Fun_App10.Trim(aSelFlag(9)) <> "" Then
                            ' Slot 9 is matched to a.C52 with SqlInsert's second argument set to
                            ' True, unlike every other SqlInsert call in this function; keep that
                            ' argument when editing.
                            tSQL = tSQL & String.Format(" and a.C52={0}", Fun_Days.SqlInsert(aSelFlag(9), True))
                        End If
                        '开票记录
                        If Fun_App10.Trim(aSelFlag(10)) <> "" Then

                            ' Slot 10 is resolved by a separate query before the main one runs.
                            ' TBINVO rows with C10='Y', a non-empty C19 and C19 matching the slot
                            ' text supply C17 values, and the main query is limited to a.A01 in
                            ' that list.
                            Dim tSQL_mst As String = ""
                            Dim tSQL0 As String = ""
                            Dim dtmst As New DataTable
                            Dim strChk As String = ""

                            tSQL_mst = "select C17,C19 from TBINVO where C19<>'' and C10='Y'"
                            ' Ft_Like gets an empty prefix because ' and ' is written just before
                            ' it, so no bracket is opened here and none is closed.
                            tSQL_mst = tSQL_mst & " and " & MLogin.Ft_Like("", "C19", aSelFlag(10))

                            ' GetDataTable runs the lookup while the SQL is being built, so
                            ' building this form's query touches the database. tSQL0 is passed
                            ' along and not read afterwards.
                            dtmst = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, tSQL_mst, tSQL0)

                            ' Each C17 value is made into a literal through SqlInsert and
                            ' appended; the empty check on strChk decides whether a comma goes
                            ' first. Example: rows with C17 values X1 and X2 produce the two
                            ' literals separated by a single comma.
                            For a As Integer = 0 To dtmst.Rows.Count - 1
                                If strChk.Trim = "" Then
                                    strChk = strChk & String.Format("{0}", Fun_Days.SqlInsert(dtmst.Rows(a)("C17") & "", False))
                                Else
                                    strChk = strChk & "" & String.Format(",{0}", Fun_Days.SqlInsert(dtmst.Rows(a)("C17") & "", False))
                                End If
                            Next
                            ' If the lookup finds no row, strChk stays empty and no a.A01
                            ' condition is added. An invoice search with no match therefore leaves
                            ' the result unrestricted by invoice rather than empty.
                            If strChk.Trim <> "" Then
                                tSQL = tSQL & " and a.A01 in (" & strChk & ")"
                            End If
                        End If
                        ' The search group here covers twenty columns across a, c, d, e, f and g.
                        ' The 'true' branch below repeats the same list, so an edit belongs in
                        ' both.
                        If aSelFlag(3) <> "" Then
                            tSQL = tSQL & MLogin.Ft_Like("And(", "c.C02", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C03", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C07", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C08", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C09", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C15", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C20", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C40", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C41", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "a.A01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "a.C33", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C43", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C44", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.A01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C17", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "a.C03", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "d.C01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "e.C01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "f.C01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "g.C01", aSelFlag(3)) & ")"
                        End If
                    Else
                        ' When slot 8 is 'true', only the exclusion list and this search group
                        ' apply.
                        If aSelFlag(3) <> "" Then
                            tSQL = tSQL & MLogin.Ft_Like("And(", "c.C02", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C03", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C07", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C08", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C09", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C15", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C20", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C40", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C41", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "a.A01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "a.C33", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C43", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C44", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.A01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C17", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "a.C03", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "d.C01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "e.C01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "f.C01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "g.C01", aSelFlag(3)) & ")"

                        End If
                    End If
                    '排序
                    If fun_IsColumnName(aSelFlag(5)) Then
                        ' Slot 5 names the sort column of alias a and slot 6 holds the descending
                        ' flag, one position lower than the order forms, which use slots 6 and 7.
                        tSQL = tSQL & " order by a." & aSelFlag(5).Trim
                        If aSelFlag(6) <> "" AndAlso CBool(aSelFlag(6)) Then
                            tSQL = tSQL & " desc"
                        End If
                    Else
                        tSQL = tSQL & " order by a.C01,a.A02,a.A01"
                    End If

                Else


                    'union    start=============================================
                    tSQL = " select * from ("

                    ' The filtered query is wrapped as 'select * from ( ... ) a' so that it
                    ' carries its own ORDER BY and can be joined by UNION to the single-record
                    ' query below. Its search group omits c.C20, c.C40 and c.C41, which the Access
                    ' branch includes, and there is no invoice filter on slot 10.
                    tSQL = tSQL & String.Format("select {0} ", fun_FormColHand(cForm, False))
                    tSQL = tSQL & " from ((((((((" & main_Table & " a "
                    tSQL = tSQL & " left join TBA007 b on a.C05=b.a01) "
                    tSQL = tSQL & " left join TBA037 c on a.C04=c.A01) "
                    tSQL = tSQL & " left join " & main_Table1 & " d on a.A01=d.A01) "
                    tSQL = tSQL & " left join TBA015 e on d.C01=e.A01) "
                    tSQL = tSQL & " left join " & main_Table2 & " f on a.A01=f.A01) "
                    tSQL = tSQL & " left join TBA011 g on f.C01=g.A01) "
                    tSQL = tSQL & " left join TBA106 h on a.C43=h.A01)"
                    tSQL = tSQL & " left join TBB009AC i on a.C46=i.A01)"
                    tSQL = tSQL & " where 1=1"
                    If Fun_Days.PuWarehouseInValue_失效.Trim <> "" Then
                        tSQL = tSQL & " and a.C43 not in(" & Fun_Days.PuWarehouseInValue_失效 & ")"
                    End If

                    ' The slot 8 switch works as in the Access branch.
                    If Fun_App10.Trim(aSelFlag(8) & "").ToLower <> "true" Then
                        tSQL = tSQL & " and a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""
                        tSQL = tSQL & " and a.A02=" & Fun_Days.SqlInsert(aSelFlag(2), False)

                        If aSelFlag(4).Trim <> "" Then
                            tSQL = tSQL & " and a.C43=" & Fun_Days.SqlInsert(aSelFlag(4), False)
                        End If

                        If aSelFlag(7) <> "" Then
                            Select Case aSelFlag(7)
                                Case "A"  '收讫，未收讫
                                    tSQL = tSQL & " and a.C37=a.C38 and a.C37<>0"
                                Case "B"  '收讫，未收讫
                                    tSQL = tSQL & " and a.C37<>a.C38 and a.C38<>0 and a.C37<>0"
                                Case "C"  '收讫，未收讫
                                    tSQL = tSQL & " and a.C38=0 and a.C37<>0"
                                Case "D"  '收讫，未收讫
                                    tSQL = tSQL & " and a.C37=0"
                            End Select
                        End If
                        If Fun_App10.Trim(aSelFlag(11)) <> "" Then
                            tSQL = tSQL & String.Format(" and a.C46={0}", Fun_Days.SqlInsert(aSelFlag(11), False))
                        End If

                        If Fun_App10.Trim(aSelFlag(9)) <> "" Then
                            tSQL = tSQL & String.Format(" and a.C52={0}", Fun_Days.SqlInsert(aSelFlag(9), True))
                        End If
                        If aSelFlag(3) <> "" Then
                            tSQL = tSQL & MLogin.Ft_Like("And(", "c.C02", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C03", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C07", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C08", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C09", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C15", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "a.A01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "a.C33", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C43", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C44", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.A01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C17", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "a.C03", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "d.C01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "e.C01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "f.C01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "g.C01", aSelFlag(3)) & ")"

                        End If
                    Else
                        If aSelFlag(3) <> "" Then
                            tSQL = tSQL & MLogin.Ft_Like("And(", "c.C02", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C03", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C07", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C08", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C09", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C15", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "a.A01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "a.C33", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C43", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C44", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.A01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "c.C17", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "a.C03", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "d.C01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "e.C01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "f.C01", aSelFlag(3))
                            tSQL = tSQL & MLogin.Ft_Like("or", "g.C01", aSelFlag(3)) & ")"

                        End If

                    End If
                    '排序
                    If fun_IsColumnName(aSelFlag(5)) Then
                        tSQL = tSQL & " order by a." & aSelFlag(5).Trim
                        ' This descending test checks only for non-empty text and does not call
                        ' CBool, so any value in slot 6, 'False' included, sorts this half in
                        ' descending order.
                        If aSelFlag(6) <> "" Then
                            tSQL = tSQL & " desc"
                        End If
                    Else
                        ' The default order here puts the newest date first, unlike the ascending
                        ' default of the Access branch.
                        tSQL = tSQL & " order by a.C01 desc,a.A02,a.A01"
                    End If

                    ' This closes the derived table named a. The UNION that follows removes rows
                    ' the two halves share, so the byFlag1 record is not listed twice if the
                    ' filters already found it.
                    tSQL = tSQL & ") a"
                    tSQL = tSQL & " union "

                    'union    stop=============================================
                    tSQL = tSQL & String.Format("select {0} ", fun_FormColHand(cForm, False))
                    tSQL = tSQL & " from ((((((((" & main_Table & " a "
                    tSQL = tSQL & " left join TBA007 b on a.C05=b.a01) "
                    tSQL = tSQL & " left join TBA037 c on a.C04=c.A01) "
                    tSQL = tSQL & " left join " & main_Table1 & " d on a.A01=d.A01) "
                    tSQL = tSQL & " left join TBA015 e on d.C01=e.A01) "
                    tSQL = tSQL & " left join " & main_Table2 & " f on a.A01=f.A01) "
                    tSQL = tSQL & " left join TBA011 g on f.C01=g.A01) "
                    tSQL = tSQL & " left join TBA106 h on a.C43=h.A01)"
                    tSQL = tSQL & " left join TBB009AC i on a.C46=i.A01)"
                    ' The second half ignores every filter slot and fetches the record whose a.A01
                    ' equals byFlag1, so byFlag1 must hold the wanted key when this branch runs.
                    tSQL = tSQL & " where a.A01=" & Fun_Days.SqlInsert(byFlag1, False)

                    ' This final ORDER BY sorts the whole UNION result, which is why its column
                    ' names carry no a. prefix. Slot 6 goes through CBool here, unlike the test
                    ' inside the derived table.
                    If fun_IsColumnName(aSelFlag(5)) Then
                        tSQL = tSQL & " order by " & aSelFlag(5).Trim
                        If aSelFlag(6) <> "" AndAlso CBool(aSelFlag(6)) Then
                            tSQL = tSQL & " desc"
                        End If
                    Else
                        tSQL = tSQL & " order by C01,A02,A01"
                    End If
                End If

            ' Both item-received form names share this branch. It requires an empty a.C31, while
            ' frmBOMItemReceived requires a.C31='TBB163', so the two never return the same header.
            Case "frmItemReceived".ToLower, "frmItemReceived2".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from (((TBB014 a "
                tSQL = tSQL & " left join TBA006 b on a.C02= b.a01) "
                tSQL = tSQL & " left join TBB015 c on a.A01=c.A01) "
                tSQL = tSQL & " left join TBA011 d on c.C01=d.A01)"
                tSQL = tSQL & " where a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""

                tSQL = tSQL & " and a.C31=''"

                If Fun_App10.Trim(aSelFlag(3)) <> "" Then
                    tSQL = tSQL & " and a.C18=" & Fun_Days.SqlInsert(aSelFlag(3), False)
                End If

                ' Slot 4 uses the N/Y/T scheme on a.C22 and a.C21: 'Y' means a.C22='Y' with a.C21
                ' blank, and 'T' means a.C22='Y' with a.C21 filled.
                If aSelFlag(4) = "N" Then
                    tSQL = tSQL & " and a.C22='" & aSelFlag(4) & "'"
                ElseIf aSelFlag(4) = "Y" Then
                    tSQL = tSQL & " and a.C22='" & aSelFlag(4) & "' and a.C21=''"
                ElseIf aSelFlag(4) = "T" Then
                    tSQL = tSQL & " and a.C22='Y' and a.C21<>''"
                End If

                If aSelFlag(2) <> "" Then
                    tSQL = tSQL & MLogin.Ft_Like("And(", "b.C01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "b.C02", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C23", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C09", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.A01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C15", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "d.C01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "d.A01", aSelFlag(2)) & ") "
                End If
                tSQL = tSQL & " order by a.C01,a.A02,a.A01"
            ' frmBOMItemReceived repeats the item-received query on the same tables, with the
            ' a.C31 value fixed to 'TBB163'.
            Case "frmBOMItemReceived".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from (((TBB014 a "
                tSQL = tSQL & " left join TBA006 b on a.C02= b.a01) "
                tSQL = tSQL & " left join TBB015 c on a.A01=c.A01) "
                tSQL = tSQL & " left join TBA011 d on c.C01=d.A01)"
                tSQL = tSQL & " where a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""

                tSQL = tSQL & " and a.C31='TBB163'"

                ' Slot 3 is applied to a.C18 without a blank check, unlike the optional match in
                ' the item-received branch, so the caller must fill it.
                tSQL = tSQL & " and a.C18=" & Fun_Days.SqlInsert(aSelFlag(3), False)


                If aSelFlag(4) = "N" Then
                    tSQL = tSQL & " and a.C22='" & aSelFlag(4) & "'"
                ElseIf aSelFlag(4) = "Y" Then
                    tSQL = tSQL & " and a.C22='" & aSelFlag(4) & "' and a.C21=''"
                ElseIf aSelFlag(4) = "T" Then
                    tSQL = tSQL & " and a.C22='Y' and a.C21<>''"
                End If

                If aSelFlag(2) <> "" Then
                    tSQL = tSQL & MLogin.Ft_Like("And(", "b.C01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "b.C02", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C23", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C09", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.A01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C15", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "d.C01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "d.A01", aSelFlag(2)) & ") "
                End If
                tSQL = tSQL & " order by a.C01,a.A02,a.A01"
            ' frmBOM reads TBB163 headers, the same text the BOM received and BOM material-out
            ' branches require in a.C31 and a.C21.
            Case "frmBOM".ToLower
                tSQL = String.Format("select {0} ", fun_FormColHand(cForm, False))
                tSQL = tSQL & " from (((TBB163 a "
                tSQL = tSQL & " left join TBA006 b on a.C02= b.a01) "
                tSQL = tSQL & " left join TBB164 c on a.A01=c.A01) "
                tSQL = tSQL & " left join TBA011 d on c.C01=d.A01)"
                tSQL = tSQL & " where a.C01 between " & Fun_Days.SqlInsert(aSelFlag(0), False) & " and " & Fun_Days.SqlInsert(aSelFlag(1), False) & ""


                If Fun_App10.Trim(aSelFlag(3)) <> "" Then
                    tSQL = tSQL & " and a.C09=" & Fun_Days.SqlInsert(aSelFlag(3), False)
                End If

                '过账
                If Fun_App10.Trim(aSelFlag(4)) <> "" Then
                    ' Slot 4 is an exact match on a.C32 here, not the N/Y/T codes of the other
                    ' posting filters.
                    tSQL = tSQL & " and a.C32=" & Fun_Days.SqlInsert(aSelFlag(4), False)
                End If

                ' Slot 5 'Y' keeps a.C06='Y', and 'N' keeps an empty a.C06. A header whose a.C06
                ' holds anything else matches neither, and any other slot value adds no filter.
                If aSelFlag(5) = "Y" Then
                    tSQL = tSQL & " and a.C06='Y'"
                ElseIf aSelFlag(5) = "N" Then
                    tSQL = tSQL & " and a.C06=''"
                End If

                ' The frmBOM search covers header columns and the detail lookup d only; b is
                ' joined but not searched.
                If aSelFlag(2) <> "" Then
                    tSQL = tSQL & MLogin.Ft_Like("And(", "a.A01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C05", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C30", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "a.C31", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "d.A01", aSelFlag(2))
                    tSQL = tSQL & MLogin.Ft_Like("or", "d.C01", aSelFlag(2)) & ")"
                End If
                tSQL = tSQL & " order by a.C01,a.A02,a.A01"
        End Select

        ' tSQL is still its initial empty string when no Case matched, so an unknown form name
        ' yields an empty result.
        Return tSQL

    End Function

    ''' <summary>
    ''' Decides whether text may follow 'a.' as a bare sort column in an ORDER BY. The text must be
    ''' non-empty after trimming and contain only letters, digits and underscores.
    ''' </summary>
    Private Function fun_IsColumnName(ByVal cName As String) As Boolean
        ' Concatenating with an empty string turns Nothing into an empty string, so a null slot
        ' returns False instead of throwing.
        Dim tName As String = (cName & "").Trim
        ' Empty or whitespace-only names make each caller fall back to its default order.
        If tName = "" Then Return False
        For Each ch As Char In tName
            ' Char.IsLetterOrDigit accepts Unicode letters and digits, not just ASCII, so a name
            ' written in CJK characters passes. A dot, space or comma fails: 'C01' passes, while
            ' 'a.C01' and 'C01,A01' are rejected, which is why callers add the a. prefix
            ' themselves.
            If Not (Char.IsLetterOrDigit(ch) OrElse ch = "_"c) Then Return False
        Next
        ' Reached only when every character passed the test.
        Return True
    End Function
End Module
