' Builds the SELECT statement for each search form by reading that form's date boxes, combo boxes,
' check boxes and keyword box, and joining the matching SQL text together. fun_FormQuestSQL picks
' a branch from the form's lowercased Name. Each branch builds its parts in a fixed order: select
' list, nested join chain, where filters, optional keyword OR-group, then order by. It returns the
' finished string. Column lists come from fun_FormColHand, literal values pass through SqlInsert,
' and keyword conditions come from Ft_Like or fun_Frm_Like_SQL. Several branches also splice in
' shared lists such as PuWarehouseInValue_失效, PuTBB9L_C45 and AdoConn1's item-type lists. The
' daily-sale branch additionally runs its own invoice lookup through AdoConn1 while building the
' text.
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data

Imports System
Imports System.Data
Imports System.Data.DataView
Imports System.Data.SqlClient

Partial Module fun_FromTSQL

    ''' <summary>
    ''' Returns the SQL text for objForm. If its Name matches none of the cases, it returns an empty
    ''' string, because there is no Case Else and Str_Order0 starts as "". leTop switches the select
    ''' list to " Select Top 1 a.A01" under the same joins, filters and ordering; otherwise
    ''' fun_FormColHand supplies the columns. bolDelR is read only by the daily-sale branch, and
    ''' byFlag1 only by the two transfer-master branches. The form's controls are read, and its
    ''' keyword box is rewritten with trimmed text.
    ''' </summary>
    Function fun_FormQuestSQL(ByRef objForm As System.Windows.Forms.Form, ByVal leTop As Boolean _
                              , Optional ByVal bolDelR As Boolean = False _
                              , Optional ByVal byFlag1 As String = "") As Object
        ' Held at function level and set only in the customer-order branch. That branch reads the
        ' same form instance through both frm0 and frm.
        Dim frm0 As frmCustOrderQuest = Nothing
        Dim Str_Order0 As String = ""
        ' Passed to fun_Frm_Like_SQL and appended to the query right after. Those calls are
        ' therefore expected to fill it with the keyword clause in the quotation, customer-order,
        ' repair and lease branches.
        Dim strSQLlike As String = ""
        ' Both the form's Name and every case literal are lowercased, so matching ignores case.
        ' Renaming a form without renaming its case here makes the function return an empty string
        ' for it.
        Select Case objForm.Name.ToLower
            Case "frmPurchaseQuest0".ToLower
                Dim frm = CType(objForm, frmPurchaseQuest0)
                ' In Top 1 mode, TOP is applied after the order by appended at the end of the
                ' branch. The single a.A01 returned is therefore the first row of that ordering,
                ' here the one with the latest C01.
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    ' The True flag and the form's Name are all fun_FormColHand receives, so the
                    ' column list must use the aliases declared in this branch's joins.
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm.Name, True))
                End If
                ' The number of opening parentheses after from must equal the number of joins,
                ' because each join line closes one. Here there are five for joins b to f. Adding
                ' a join needs one more '(' here and a ')' on the new join.
                Str_Order0 = Str_Order0 & " from (((((TBB022L a "
                Str_Order0 = Str_Order0 & " left join TBA006 b on a.C02=b.a01) "
                Str_Order0 = Str_Order0 & " left join TBB023L c on a.A01=c.A01) "
                Str_Order0 = Str_Order0 & " left join TBA011 d on c.C01=d.A01) "
                Str_Order0 = Str_Order0 & " left join TBA106 e on a.C09=e.A01) left join TBA007 f on a.C08 =f.A01) "
                ' Both date boxes go through SqlInsert as text. Between is inclusive at both ends,
                ' so identical From and To values select exactly that one value of C01.
                Str_Order0 = Str_Order0 & " Where a.C01 between " & SqlInsert(frm.TxtC01L.Text, False) & " and " & SqlInsert(frm.TxtC01R.Text, False) & ""
                Str_Order0 = Str_Order0 & " and a.A02=" & SqlInsert(frm.ComboA02.SelectedValue & "", False)
                ' An empty selection adds no C09 condition; any other value must match a.C09
                ' exactly.
                If frm.ComboC09.SelectedValue <> "" Then
                    Str_Order0 = Str_Order0 & " and a.C09=" & SqlInsert(frm.ComboC09.SelectedValue & "", False)
                End If
                ' Trim lets a selection made only of spaces count as blank, so no C06 filter is
                ' added for it.
                If Trim(frm.ComboC06.SelectedValue) <> "" Then
                    Str_Order0 &= String.Format(" and a.C06={0}", SqlInsert(frm.ComboC06.SelectedValue, False))
                End If
                ' The trimmed keyword is written back into the box before it is tested. The user
                ' then sees the exact text the query used, and a box holding only spaces adds no
                ' keyword clause.
                frm.txtKW.Text = frm.txtKW.Text.Trim

                If frm.txtKW.Text.Trim <> "" Then
                    ' The first Ft_Like call carries the 'And(' connector, and ') ' is appended to
                    ' the last call. All keyword tests therefore form one parenthesised OR group,
                    ' which is ANDed with the filters above. Moving or removing either end would
                    ' let an 'or' escape the group and widen the result.
                    Str_Order0 &= Ft_Like("And(", "b.C01", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "b.C02", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C05", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.A01", frm.txtKW.Text)
                    ' d is TBA011 reached through the TBB023L lines in c. A header therefore
                    ' matches the keyword when any one of its lines refers to a matching item.
                    Str_Order0 &= Ft_Like("or", "d.C01", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "f.C02", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "d.A01", frm.txtKW.Text) & ") "
                End If

                ' Order by is appended last so that every earlier clause stays inside the where.
                ' Rows sort by latest C01 first, then A02 ascending, then A01 descending within
                ' the same date and A02.
                Str_Order0 &= " order by a.C01 desc,a.A02,a.A01 desc "
                ' Only the local reference is cleared; the form object itself is untouched.
                frm = Nothing
            ' Searches TBB165 with just two joins and no A02 filter. ComboC04 is the only optional
            ' combo, and the keyword covers a.C03 and a.A01.
            Case "frmPurchaseQuest1".ToLower
                Dim frm1 = CType(objForm, frmPurchaseQuest1)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm1.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from ((TBB165 a "
                Str_Order0 = Str_Order0 & " left join TBA006 b on a.C02=b.a01) "
                Str_Order0 = Str_Order0 & " left join TBA007 c on a.C08 =c.A01) "
                Str_Order0 = Str_Order0 & " Where a.C01 between " & SqlInsert(frm1.TxtC01L.Text, False) & " and " & SqlInsert(frm1.TxtC01R.Text, False) & ""
                If frm1.ComboC04.SelectedValue <> "" Then
                    Str_Order0 = Str_Order0 & " and a.C04=" & SqlInsert(frm1.ComboC04.SelectedValue & "", False)
                End If
                frm1.txtKW.Text = frm1.txtKW.Text.Trim

                If frm1.txtKW.Text.Trim <> "" Then
                    Str_Order0 &= Ft_Like("And(", "a.C03", frm1.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.A01", frm1.txtKW.Text) & ") "
                End If
                ' Without an A02 condition, ordering has just two levels: C01 then A01, both
                ' descending.
                Str_Order0 &= " order by a.C01 desc,a.A01 desc "
                frm1 = Nothing
            ' Same shape as frmPurchaseQuest0, but on TBB022 and TBB023 with no TBA007 join. It
            ' adds a choice of date column and status filters on C12 and C06.
            Case "frmPurchaseQuest".ToLower
                Dim frm = CType(objForm, frmPurchaseQuest)

                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from ((((TBB022 a "
                Str_Order0 = Str_Order0 & " left join TBA006 b on a.C02=b.a01) "
                Str_Order0 = Str_Order0 & " left join TBB023 c on a.A01=c.A01) "
                Str_Order0 = Str_Order0 & " left join TBA011 d on c.C01=d.A01) "
                '2020/11
                Str_Order0 = Str_Order0 & " left join TBA106 e on a.C09=e.A01)"
                ' When ckDate is checked, the range is applied to C01; when unchecked, to C21. The
                ' same two text boxes serve either column.
                If frm.ckDate.Checked Then
                    Str_Order0 = Str_Order0 & " Where a.C01 between " & SqlInsert(frm.TxtC01L.Text, False) & " and " & SqlInsert(frm.TxtC01R.Text, False) & ""
                Else
                    Str_Order0 = Str_Order0 & " Where a.C21 between " & SqlInsert(frm.TxtC01L.Text, False) & " and " & SqlInsert(frm.TxtC01R.Text, False) & ""
                End If
                Str_Order0 = Str_Order0 & " and a.A02=" & SqlInsert(frm.ComboA02.SelectedValue & "", False)
                If frm.ComboC09.SelectedValue <> "" Then
                    Str_Order0 = Str_Order0 & " and a.C09=" & SqlInsert(frm.ComboC09.SelectedValue & "", False)
                End If
                ' ComboC12 selects one of three states. "N" adds a.C12='N'. "Y" adds a.C12='Y' and
                ' a.C11=''. "T" adds a.C12='Y' and a.C11<>''. Any other value, including blank,
                ' adds no C12 or C11 condition.
                If frm.ComboC12.SelectedValue = "N" Then
                    Str_Order0 = Str_Order0 & " and a.C12='" & frm.ComboC12.SelectedValue & "'"
                ElseIf frm.ComboC12.SelectedValue = "Y" Then
                    Str_Order0 = Str_Order0 & " and a.C12='" & frm.ComboC12.SelectedValue & "' and a.C11=''"
                ElseIf frm.ComboC12.SelectedValue = "T" Then
                    Str_Order0 = Str_Order0 & " and a.C12='Y' and a.C11<>''"
                End If

                ' "Y" needs header C06='Y'. "N" needs header C06 not 'Y' and a TBB023 line with
                ' C03 above C06, e.g. C03=10 and C06=4. "NN" needs a line with C03<=C06, e.g. 4
                ' and 4, whatever the header's C06.
                If frm.ComboC06.SelectedValue = "Y" Then
                    Str_Order0 = Str_Order0 & " and a.C06='Y'"
                ElseIf frm.ComboC06.SelectedValue = "N" Then
                    Str_Order0 = Str_Order0 & " and a.C06<>'Y' and c.C03>c.C06"
                ElseIf frm.ComboC06.SelectedValue = "NN" Then
                    Str_Order0 = Str_Order0 & " and c.C03<=c.C06"
                End If
                frm.txtKW.Text = frm.txtKW.Text.Trim

                If frm.txtKW.Text.Trim <> "" Then
                    Str_Order0 &= Ft_Like("And(", "b.C01", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "b.C02", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C05", frm.txtKW.Text)
                    ' Unlike frmPurchaseQuest0, the keyword here also searches a.C30 and a.C31. It
                    ' has no f.C02 term because this branch never joins an f alias.
                    Str_Order0 &= Ft_Like("or", "a.C30", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C31", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.A01", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "d.C01", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "d.A01", frm.txtKW.Text) & ") "
                End If
                ' Uses the same three-level ordering as frmPurchaseQuest0, so paging and Top 1
                ' behave alike in both forms.
                Str_Order0 &= " order by a.C01 desc,a.A02,a.A01 desc "
                frm = Nothing
            ' Mirrors frmPurchaseQuest on TBB022Q and TBB023Q, with two differences. The date
            ' range is always on C01, with no ckDate switch. The keyword group leaves out a.C30
            ' and a.C31.
            Case "frmPurchaseQuestEn".ToLower
                Dim frm = CType(objForm, frmPurchaseQuestEn)

                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from ((((TBB022Q a "
                Str_Order0 = Str_Order0 & " left join TBA006 b on a.C02=b.a01) "
                Str_Order0 = Str_Order0 & " left join TBB023Q c on a.A01=c.A01) "
                Str_Order0 = Str_Order0 & " left join TBA011 d on c.C01=d.A01) "
                '2020/11
                Str_Order0 = Str_Order0 & " left join TBA106 e on a.C09=e.A01)"
                Str_Order0 = Str_Order0 & " Where a.C01 between " & SqlInsert(frm.TxtC01L.Text, False) & " and " & SqlInsert(frm.TxtC01R.Text, False) & ""
                Str_Order0 = Str_Order0 & " and a.A02=" & SqlInsert(frm.ComboA02.SelectedValue & "", False)
                If frm.ComboC09.SelectedValue <> "" Then
                    Str_Order0 = Str_Order0 & " and a.C09=" & SqlInsert(frm.ComboC09.SelectedValue & "", False)
                End If
                ' Same three-state C12 and C11 mapping as frmPurchaseQuest, applied to the TBB022Q
                ' header.
                If frm.ComboC12.SelectedValue = "N" Then
                    Str_Order0 = Str_Order0 & " and a.C12='" & frm.ComboC12.SelectedValue & "'"
                ElseIf frm.ComboC12.SelectedValue = "Y" Then
                    Str_Order0 = Str_Order0 & " and a.C12='" & frm.ComboC12.SelectedValue & "' and a.C11=''"
                ElseIf frm.ComboC12.SelectedValue = "T" Then
                    Str_Order0 = Str_Order0 & " and a.C12='Y' and a.C11<>''"
                End If
                ' Same C06 logic as frmPurchaseQuest, comparing C03 and C06 on the TBB023Q lines
                ' joined as c.
                If frm.ComboC06.SelectedValue = "Y" Then
                    Str_Order0 = Str_Order0 & " and a.C06='Y'"
                ElseIf frm.ComboC06.SelectedValue = "N" Then
                    Str_Order0 = Str_Order0 & " and a.C06<>'Y' and c.C03>c.C06"
                ElseIf frm.ComboC06.SelectedValue = "NN" Then
                    Str_Order0 = Str_Order0 & " and c.C03<=c.C06"
                End If
                frm.txtKW.Text = frm.txtKW.Text.Trim

                If frm.txtKW.Text.Trim <> "" Then
                    Str_Order0 &= Ft_Like("And(", "b.C01", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "b.C02", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C05", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.A01", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "d.C01", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "d.A01", frm.txtKW.Text) & ") "
                End If
                Str_Order0 &= " order by a.C01 desc,a.A02,a.A01 desc "
                frm = Nothing
            ' TBA106 is joined twice, as c on C02 and d on C03, and both are inner joins. A header
            ' is returned only when both codes exist in TBA106.
            Case "frmTransferMasterQuest".ToLower
                Dim frm = CType(objForm, frmTransferMasterQuest)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from (((((TBB107 a "
                Str_Order0 = Str_Order0 & " left join TBA007 b on a.C04=b.A01) "
                Str_Order0 = Str_Order0 & " inner join TBA106 c on a.C02=c.A01) "
                Str_Order0 = Str_Order0 & " inner join TBA106 d on a.C03=d.A01) "
                ' TBB108 is an inner join as well, so headers with no TBB108 line are never
                ' returned. f then reaches TBA011 through each line's C01.
                Str_Order0 = Str_Order0 & " inner join TBB108 e on a.A01=e.A01)"
                Str_Order0 = Str_Order0 & " left join TBA011 f on e.C01=f.A01)"
                Str_Order0 = Str_Order0 & " where a.C01 between " & SqlInsert(frm.TxtC01L.Text, False) & " and " & SqlInsert(frm.TxtC01R.Text, False)
                ' C07 is always filtered, even when ComboC07 has nothing selected.
                Str_Order0 = Str_Order0 & " and a.C07=" & SqlInsert(frm.ComboC07.SelectedValue & "", False)
                ' byFlag1 decides which column ComboC02 restricts. "B" applies it to a.C03; any
                ' other value, including the default "", applies it to a.C02. In both cases a
                ' blank selection adds nothing.
                Select Case byFlag1
                    Case "B" '幣轉
                        If Trim(frm.ComboC02.SelectedValue) <> "" Then
                            Str_Order0 &= " and a.C03=" & SqlInsert(frm.ComboC02.SelectedValue & "", False)
                        End If
                    Case Else
                        If Trim(frm.ComboC02.SelectedValue) <> "" Then
                            Str_Order0 &= " and a.C02=" & SqlInsert(frm.ComboC02.SelectedValue & "", False)
                        End If
                End Select
                frm.txtKW.Text = frm.txtKW.Text.Trim
                If frm.txtKW.Text.Trim <> "" Then
                    Str_Order0 &= Ft_Like("And(", "a.A01", frm.txtKW.Text.Trim)
                    Str_Order0 &= Ft_Like("or", "a.C05", frm.txtKW.Text.Trim)
                    Str_Order0 &= Ft_Like("or", "e.C01", frm.txtKW.Text.Trim)
                    Str_Order0 &= Ft_Like("or", "f.C01", frm.txtKW.Text.Trim)
                    ' Closes the group opened by the 'And(' passed to the first Ft_Like call
                    ' above.
                    Str_Order0 &= ")"
                End If
                Str_Order0 &= " order by a.C01 desc,a.A01 desc "
                frm = Nothing

            ' Same as frmTransferMasterQuest, but on TBB109 and TBB110. The byFlag1 value that
            ' moves ComboC02 onto a.C03 is "1" here, so passing "B" to this form falls through to
            ' the a.C02 case.
            Case "frmTransferMasterQuest1".ToLower
                Dim frm1 = CType(objForm, frmTransferMasterQuest1)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm1.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from (((((TBB109 a "
                Str_Order0 = Str_Order0 & " left join TBA007 b on a.C04=b.A01) "
                Str_Order0 = Str_Order0 & " inner join TBA106 c on a.C02=c.A01) "
                Str_Order0 = Str_Order0 & " inner join TBA106 d on a.C03=d.A01) "
                Str_Order0 = Str_Order0 & " inner join TBB110 e on a.A01=e.A01)"
                Str_Order0 = Str_Order0 & " left join TBA011 f on e.C01=f.A01)"
                Str_Order0 = Str_Order0 & " where a.C01 between " & SqlInsert(frm1.TxtC01L.Text, False) & " and " & SqlInsert(frm1.TxtC01R.Text, False)
                Str_Order0 = Str_Order0 & " and a.C07=" & SqlInsert(frm1.ComboC07.SelectedValue & "", False)
                Select Case byFlag1
                    Case "1" '幣轉
                        If Trim(frm1.ComboC02.SelectedValue) <> "" Then
                            Str_Order0 &= " and a.C03=" & SqlInsert(frm1.ComboC02.SelectedValue & "", False)
                        End If
                    Case Else
                        If Trim(frm1.ComboC02.SelectedValue) <> "" Then
                            Str_Order0 &= " and a.C02=" & SqlInsert(frm1.ComboC02.SelectedValue & "", False)
                        End If
                End Select
                frm1.txtKW.Text = frm1.txtKW.Text.Trim
                If frm1.txtKW.Text.Trim <> "" Then
                    Str_Order0 &= Ft_Like("And(", "a.A01", frm1.txtKW.Text.Trim)
                    Str_Order0 &= Ft_Like("or", "a.C05", frm1.txtKW.Text.Trim)
                    Str_Order0 &= Ft_Like("or", "e.C01", frm1.txtKW.Text.Trim)
                    Str_Order0 &= Ft_Like("or", "f.C01", frm1.txtKW.Text.Trim)
                    Str_Order0 &= ")"
                End If
                Str_Order0 &= " order by a.C01 desc,a.A01 desc "
                frm1 = Nothing

            ' Reads TBB109 like frmTransferMasterQuest1 but without the line joins. The keyword
            ' therefore covers only header columns a.A01 and a.C05. ComboC02 is applied to a.C02
            ' with no blank check and no byFlag1 switch.
            Case "frmTransferRequisitionQuest".ToLower
                Dim frm3 = CType(objForm, frmTransferRequisitionQuest)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm3.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from (((TBB109 a "
                Str_Order0 = Str_Order0 & " left join TBA007 b on a.C04=b.A01) "
                Str_Order0 = Str_Order0 & " inner join TBA106 c on a.C02=c.A01) "
                Str_Order0 = Str_Order0 & " inner join TBA106 d on a.C03=d.A01) "

                Str_Order0 = Str_Order0 & " where a.C01 between " & SqlInsert(frm3.TxtC01L.Text, False) & " and " & SqlInsert(frm3.TxtC01R.Text, False) & ""
                Str_Order0 = Str_Order0 & " and a.C02=" & SqlInsert(frm3.ComboC02.SelectedValue & "", False)
                ' This branch tests the trimmed text but never writes it back to the box, unlike
                ' the other branches.
                If frm3.txtKW.Text.Trim <> "" Then
                    Str_Order0 &= Ft_Like("And(", "a.A01", frm3.txtKW.Text.Trim)
                    Str_Order0 &= Ft_Like("or", "a.C05", frm3.txtKW.Text.Trim) & ")"
                End If
                Str_Order0 &= " order by a.C01 desc,a.A01 desc "
                frm3 = Nothing
            ' Quotation search on TBB009L. LinkKW.Tag decides whether the date and status filters
            ' apply, and ComboSort with Linkckad.Tag decides the ordering.
            Case "frmQuotationQuest".ToLower
                Dim frm = CType(objForm, frmQuotationQuest)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm.Name, True))
                End If
                ' Seven opening parentheses for the seven joins b to h. Any text from
                ' fun_FormColHand or fun_Frm_Like_SQL for this form can refer only to aliases a to
                ' h declared here.
                Str_Order0 = Str_Order0 & " from (((((((TBB009L a "
                Str_Order0 = Str_Order0 & " left join TBA007 b on a.C05= b.a01) "
                Str_Order0 = Str_Order0 & " left join TBA037 c on a.C04=c.A01) "
                Str_Order0 = Str_Order0 & " left join TBB010L d on a.A01=d.A01) "
                Str_Order0 = Str_Order0 & " left join TBA015 e on d.C01=e.A01) "
                '20150409 check for no 軟體 item
                Str_Order0 = Str_Order0 & " left join TBB011L f on a.A01=f.A01) "
                Str_Order0 = Str_Order0 & " left join TBA011 g on f.C01=g.A01) "
                Str_Order0 = Str_Order0 & " left join TBA106 h on a.C63=h.A01) " '2020/11
                ' Fixed conditions come first: C45 must be in PuTBB9L_C45 and C48 must be 'Y'.
                ' PuTBB9L_C45 is inserted as is, so it must already be a comma-separated list of
                ' SQL literals.
                Str_Order0 = Str_Order0 & " where a.C45 in (" & PuTBB9L_C45 & ") and a.C48='Y'"  '20110702
                ' The warehouse exclusion is added only when PuWarehouseInValue_失效 is non-blank,
                ' which keeps an empty not in() out of the SQL. Like PuTBB9L_C45, the list is
                ' spliced in unchanged.
                If PuWarehouseInValue_失效.Trim <> "" Then
                    Str_Order0 = Str_Order0 & " and a.C63 not in(" & PuWarehouseInValue_失效 & ")"  '20110702
                End If
                ' Tag "B" adds the date, A02, C63, C45, C76 and C58 filters. Any other tag
                ' searches by keyword alone, on top of the fixed C45, C48 and warehouse
                ' conditions.
                If frm.LinkKW.Tag = "B" Then '確認
                    ' The date range here is on C53, not C01.
                    Str_Order0 &= " and a.C53 between " & SqlInsert(frm.TxtC01L.Text, False) & " and " & SqlInsert(frm.TxtC01R.Text, False) & ""
                    Str_Order0 &= " and a.A02=" & SqlInsert(frm.ComboA02.SelectedValue & "", False)
                    ' SelectedValue.ToString is called before Trim, so this line needs ComboC63 to
                    ' have a selected value object.
                    If frm.ComboC63.SelectedValue.ToString.Trim <> "" Then
                        Str_Order0 &= " and a.C63=" & SqlInsert(frm.ComboC63.SelectedValue & "", False)   '20110702 加入庫別
                    End If
                    If frm.ComboC45.SelectedValue <> "" Then
                        Str_Order0 &= " and a.C45=" & SqlInsert(frm.ComboC45.SelectedValue & "", False)
                    End If
                    ' Same three-state pattern as the purchase C12 filter, on C76 and C75: "N",
                    ' "Y" with C75 empty, or "T" meaning C76='Y' with C75 filled.
                    If frm.ComboC76.SelectedValue = "N" Then
                        Str_Order0 &= " and a.C76='" & frm.ComboC76.SelectedValue & "'"
                    ElseIf frm.ComboC76.SelectedValue = "Y" Then
                        Str_Order0 &= " and a.C76='" & frm.ComboC76.SelectedValue & "' and a.C75=''"
                    ElseIf frm.ComboC76.SelectedValue = "T" Then
                        Str_Order0 &= " and a.C76='Y' and a.C75<>''"
                    End If
                    ' Compares Ft_yMd(Ft_DateAdd(3, a.C58, a.C53)) with the string from Cdays().
                    ' "A" keeps rows where that value is on or after Cdays(); any other non-blank
                    ' value keeps rows before it; blank adds nothing.
                    If Trim(frm.ComboC58.SelectedValue & "") <> "" Then '2012/08/06
                        If Trim(frm.ComboC58.SelectedValue & "") = "A" Then
                            Str_Order0 &= " and " & Ft_yMd(Ft_DateAdd(3, "a.C58", "a.C53")) & " >= '" & Cdays() & "'"
                        Else
                            Str_Order0 &= " and " & Ft_yMd(Ft_DateAdd(3, "a.C58", "a.C53")) & " < '" & Cdays() & "'"
                        End If
                    End If
                    frm.txtKW.Text = frm.txtKW.Text.Trim

                    If frm.txtKW.Text.Trim <> "" Then
                        ' The lowercased form name lets fun_Frm_Like_SQL choose this form's
                        ' keyword columns. Its text is appended as is, so it must bring its own
                        ' leading connector and closing parenthesis.
                        Call fun_Frm_Like_SQL(objForm.Name.ToLower, frm.txtKW.Text, strSQLlike)
                        Str_Order0 &= strSQLlike
                    End If
                Else '"詢價"
                    frm.txtKW.Text = frm.txtKW.Text.Trim

                    ' Makes the same fun_Frm_Like_SQL call as the tag "B" path, so both modes
                    ' search the same keyword columns.
                    If frm.txtKW.Text.Trim <> "" Then
                        Call fun_Frm_Like_SQL(objForm.Name.ToLower, frm.txtKW.Text, strSQLlike)
                        Str_Order0 &= strSQLlike
                    End If
                End If
                '排序
                If frm.ComboSort.SelectedValue <> "" Then
                    ' ComboSort supplies a column name, which is prefixed with a. Linkckad.Tag "A"
                    ' gives ascending order and any other tag appends desc. For example, C53 with
                    ' tag "A" gives order by a.C53, and with another tag gives order by a.C53
                    ' desc.
                    Str_Order0 &= " order by a." & frm.ComboSort.SelectedValue & ""
                    If frm.Linkckad.Tag <> "A" Then
                        Str_Order0 &= " desc"
                    End If
                Else

                    ' With no sort column chosen, results fall back to the newest A01 first.
                    Str_Order0 &= " order by a.A01 desc"

                End If
                frm = Nothing
            ' Runs on TBB009Q, TBB010Q and TBB011Q and requires C48='' instead of 'Y'. The date,
            ' A02, C63, C45, C76 and C58 filters always apply, because this form has no LinkKW
            ' switch.
            Case "frmQuotationQuestEn".ToLower
                Dim frm = CType(objForm, frmQuotationQuestEn)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from (((((((TBB009Q a "
                Str_Order0 = Str_Order0 & " left join TBA007 b on a.C05= b.a01) "
                Str_Order0 = Str_Order0 & " left join TBA037 c on a.C04=c.A01) "
                Str_Order0 = Str_Order0 & " left join TBB010Q d on a.A01=d.A01) "
                Str_Order0 = Str_Order0 & " left join TBA015 e on d.C01=e.A01) "
                '20150409 check for no 軟體 item
                Str_Order0 = Str_Order0 & " left join TBB011Q f on a.A01=f.A01) "
                Str_Order0 = Str_Order0 & " left join TBA011 g on f.C01=g.A01) "
                Str_Order0 = Str_Order0 & " left join TBA106 h on a.C63=h.A01) " '20110704
                Str_Order0 = Str_Order0 & " where a.C45 in (" & PuTBB9L_C45 & ") and a.C48=''"  '待確認
                ' Like frmQuotationQuest, the range is on C53.
                Str_Order0 &= " and a.C53 between " & SqlInsert(frm.TxtC01L.Text, False) & " and " & SqlInsert(frm.TxtC01R.Text, False) & ""
                Str_Order0 &= " and a.A02=" & SqlInsert(frm.ComboA02.SelectedValue & "", False)
                If frm.ComboC63.SelectedValue.ToString.Trim <> "" Then
                    Str_Order0 &= " and a.C63=" & SqlInsert(frm.ComboC63.SelectedValue & "", False)   '20110702 加入庫別
                End If
                If PuWarehouseInValue_失效.Trim <> "" Then
                    Str_Order0 = Str_Order0 & " and a.C63 not in(" & PuWarehouseInValue_失效 & ")"   '20110704
                End If
                If frm.ComboC45.SelectedValue <> "" Then
                    Str_Order0 &= " and a.C45=" & SqlInsert(frm.ComboC45.SelectedValue & "", False)
                End If
                If frm.ComboC76.SelectedValue = "N" Then
                    Str_Order0 &= " and a.C76='" & frm.ComboC76.SelectedValue & "'"
                ElseIf frm.ComboC76.SelectedValue = "Y" Then
                    Str_Order0 &= " and a.C76='" & frm.ComboC76.SelectedValue & "' and a.C75=''"
                ElseIf frm.ComboC76.SelectedValue = "T" Then
                    Str_Order0 &= " and a.C76='Y' and a.C75<>''"
                End If
                ' Same Cdays() comparison as frmQuotationQuest: "A" keeps on-or-after, other
                ' non-blank values keep before.
                If Trim(frm.ComboC58.SelectedValue & "") <> "" Then '2012/08/06
                    If Trim(frm.ComboC58.SelectedValue & "") = "A" Then
                        Str_Order0 &= " and " & Ft_yMd(Ft_DateAdd(3, "a.C58", "a.C53")) & " >= '" & Cdays() & "'"
                    Else
                        Str_Order0 &= " and " & Ft_yMd(Ft_DateAdd(3, "a.C58", "a.C53")) & " < '" & Cdays() & "'"
                    End If
                End If
                frm.txtKW.Text = frm.txtKW.Text.Trim
                If frm.txtKW.Text.Trim <> "" Then
                    Call fun_Frm_Like_SQL(objForm.Name.ToLower, frm.txtKW.Text, strSQLlike)
                    Str_Order0 &= strSQLlike
                End If
                '排序

                If frm.ComboSort.SelectedValue <> "" Then
                    ' Same sort rule as frmQuotationQuest; blank falls back to a.A01 desc.
                    Str_Order0 &= " order by a." & frm.ComboSort.SelectedValue & ""
                    If frm.Linkckad.Tag <> "A" Then
                        Str_Order0 &= " desc"
                    End If
                Else
                    Str_Order0 &= " order by a.A01 desc "
                End If
                frm = Nothing
            ' Searches TBB016 with joins to TBA006 and TBA106. The C01 range and A02 always apply;
            ' C13 applies only when chosen.
            Case "frmItemReturnQuest".ToLower
                Dim frm5 = CType(objForm, frmItemReturnQuest)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm5.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from ((TBB016 a"
                Str_Order0 = Str_Order0 & " left join TBA006 b on a.C02= b.a01) "
                '2020/01
                Str_Order0 = Str_Order0 & " left join TBA106 x on a.C13=x.A01)"
                Str_Order0 = Str_Order0 & " Where a.C01 between " & SqlInsert(frm5.TxtC01L.Text, False) & " and " & SqlInsert(frm5.TxtC01R.Text, False)
                Str_Order0 = Str_Order0 & " and a.A02=" & SqlInsert(frm5.ComboA02.SelectedValue & "", False)
                ' Trim makes a selection of spaces count as blank, so no C13 condition is added.
                If Trim(frm5.ComboC13.SelectedValue) <> "" Then
                    Str_Order0 &= " and a.C13=" & SqlInsert(frm5.ComboC13.SelectedValue & "", False)
                End If

                frm5.txtKW.Text = frm5.txtKW.Text.Trim

                If frm5.txtKW.Text.Trim <> "" Then
                    Str_Order0 &= Ft_Like("And(", "b.C01", frm5.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "b.C02", frm5.txtKW.Text)
                    ' The closing parenthesis ends the OR group over b.C01, b.C02 and a.A01.
                    Str_Order0 &= Ft_Like("or", "a.A01", frm5.txtKW.Text) & ")"
                End If
                Str_Order0 &= " order by a.C01 desc,a.A02,a.A01 desc "

                frm5 = Nothing
            ' Joins the TBB021 lines as b, then TBA007 as c and TBA011 as d through each line. The
            ' keyword can therefore match a header through any of its lines.
            Case "frmMaterialReturnQuest".ToLower
                Dim frm6 = CType(objForm, frmMaterialReturnQuest)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm6.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from ((((TBB020 a "
                Str_Order0 = Str_Order0 & " left join TBB021 b on a.A01=b.A01) "
                Str_Order0 = Str_Order0 & " left join TBA007 c on b.C08= c.A01) "
                Str_Order0 = Str_Order0 & " left join TBA011 d on b.C02= d.A01) "
                Str_Order0 = Str_Order0 & " left join TBA106 x on a.C10=x.A01)"  '2020/11
                Str_Order0 = Str_Order0 & " where a.C01 between " & SqlInsert(frm6.TxtC01L.Text, False) & " and " & SqlInsert(frm6.TxtC01R.Text, False)
                Str_Order0 = Str_Order0 & " and a.A02=" & SqlInsert(frm6.ComboA02.SelectedValue & "", False)
                ' a.C08 must be in AdoConn1.puInItemType, spliced in unchanged. A ComboC08 choice
                ' below is ANDed on top, so choosing a value outside that list returns no rows.
                Str_Order0 = Str_Order0 & " and a.C08 in(" & AdoConn1.puInItemType & ")" '20110128
                If Trim(frm6.ComboC10.SelectedValue) <> "" Then
                    Str_Order0 &= " and a.C10=" & SqlInsert(frm6.ComboC10.SelectedValue & "", False)
                End If
                If frm6.ComboC08.SelectedValue <> "" Then
                    Str_Order0 &= " and a.C08=" & SqlInsert(frm6.ComboC08.SelectedValue & "", False)
                End If
                frm6.txtKW.Text = frm6.txtKW.Text.Trim

                ' Compares the already-trimmed text directly; that is equivalent to the Trim
                ' checks elsewhere because of the write-back just above.
                If frm6.txtKW.Text <> "" Then
                    Str_Order0 &= Ft_Like("And(", "a.A01", frm6.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C07", frm6.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "b.C02", frm6.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "d.C01", frm6.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "b.C08", frm6.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "c.C02", frm6.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "c.C26", frm6.txtKW.Text) & ")"
                End If
                Str_Order0 &= " order by a.C01 desc ,a.A02,a.A01 desc"

                frm6 = Nothing

            ' Parallels frmMaterialReturnQuest on TBB018 and TBB019. a.C08 is restricted to
            ' AdoConn1.puOutItemType, warehouse C11 is optional, and the keyword adds a.C10.
            Case "frmMaterialOutQuest".ToLower
                Dim frmOut = CType(objForm, frmMaterialOutQuest)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frmOut.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from ((((TBB018 a "
                Str_Order0 = Str_Order0 & " left join TBB019 b on a.A01=b.A01)"
                Str_Order0 = Str_Order0 & " left join TBA007 c on b.C08= c.A01) "
                Str_Order0 = Str_Order0 & " left join TBA011 d on b.C02= d.A01) "
                Str_Order0 = Str_Order0 & " left join TBA106 x on a.C11=x.A01)"  '2020/11
                Str_Order0 = Str_Order0 & " where a.C01 between " & SqlInsert(frmOut.TxtC01L.Text, False) & " and " & SqlInsert(frmOut.TxtC01R.Text, False) & " "
                ' The item-type list is ANDed with any ComboC08 choice, as in the return branch,
                ' so both conditions must hold.
                Str_Order0 = Str_Order0 & " and a.C08 in(" & AdoConn1.puOutItemType & ")" '20110128
                Str_Order0 = Str_Order0 & " and a.A02=" & SqlInsert(frmOut.ComboA02.SelectedValue & "", False)
                If Trim(frmOut.ComboC11.SelectedValue) <> "" Then
                    Str_Order0 &= " and a.C11=" & SqlInsert(frmOut.ComboC11.SelectedValue & "", False)
                End If
                If frmOut.ComboC08.SelectedValue <> "" Then
                    Str_Order0 &= " and a.C08=" & SqlInsert(frmOut.ComboC08.SelectedValue & "", False)
                End If
                frmOut.txtKW.Text = frmOut.txtKW.Text.Trim
                If frmOut.txtKW.Text <> "" Then
                    Str_Order0 &= Ft_Like("And(", "a.A01", frmOut.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C10", frmOut.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C07", frmOut.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "b.C02", frmOut.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "d.C01", frmOut.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "b.C08", frmOut.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "c.C02", frmOut.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "c.C26", frmOut.txtKW.Text) & ")"
                End If
                Str_Order0 &= " order by a.C01 desc,a.A02,a.A01 desc"
                frmOut = Nothing


            ' Reads TBB018 again, but joins TBA007 through header a.C02 instead of line C08 and
            ' has no TBA106 join. Rows are limited to a.C21='TBB163', the header table that
            ' frmBOMQuest searches.
            Case "frmBOMMaterialOutQuest".ToLower
                Dim frmOut = CType(objForm, frmBOMMaterialOutQuest)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frmOut.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from (((TBB018 a "
                Str_Order0 = Str_Order0 & " left join TBB019 b on a.A01=b.A01)"
                Str_Order0 = Str_Order0 & " left join TBA007 c on a.C02= c.A01) "
                Str_Order0 = Str_Order0 & " left join TBA011 d on b.C02= d.A01) "
                ' The where has no leading space; it relies on the trailing space left by the
                ' previous join text.
                Str_Order0 = Str_Order0 & "where a.C01 between " & SqlInsert(frmOut.TxtC01L.Text, False) & " and " & SqlInsert(frmOut.TxtC01R.Text, False) & " "
                Str_Order0 = Str_Order0 & " and a.C21='TBB163'"  '2026002
                ' A02 and C11 are both applied without a blank check; only ComboC08 below is
                ' optional.
                Str_Order0 = Str_Order0 & " and a.A02=" & SqlInsert(frmOut.ComboA02.SelectedValue & "", False)
                '2110925
                Str_Order0 = Str_Order0 & " and a.C11=" & SqlInsert(frmOut.ComboC11.SelectedValue & "", False)

                If frmOut.ComboC08.SelectedValue <> "" Then
                    Str_Order0 &= " and a.C08=" & SqlInsert(frmOut.ComboC08.SelectedValue & "", False)
                End If
                frmOut.txtKW.Text = frmOut.txtKW.Text.Trim
                If frmOut.txtKW.Text <> "" Then
                    Str_Order0 &= Ft_Like("And(", "a.A01", frmOut.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C10", frmOut.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C07", frmOut.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "b.C02", frmOut.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "d.C01", frmOut.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "b.C08", frmOut.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "c.C02", frmOut.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "c.C26", frmOut.txtKW.Text) & ")"
                End If
                ' Within a date and A02, A01 sorts ascending here, while frmMaterialOutQuest sorts
                ' it descending.
                Str_Order0 &= " order by a.C01 desc,a.A02,a.A01"

                frmOut = Nothing

            ' Inventory change search on TBB006. Its line join c and TBA011 join d both feed the
            ' keyword.
            Case "frmInvtryChangeQuest".ToLower
                Dim frm7 = CType(objForm, frmInvtryChangeQuest)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm7.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from ((((TBB006 a "
                ' TBA007 is an inner join on C09, so headers whose C09 has no TBA007 row are never
                ' returned.
                Str_Order0 = Str_Order0 & " inner join TBA007 b on a.C09=b.A01) "
                Str_Order0 = Str_Order0 & " left join TBB007 c on a.A01=c.A01) "
                Str_Order0 = Str_Order0 & " left join TBA011 d on c.C01= d.A01) "
                Str_Order0 = Str_Order0 & " left join TBA106 x on a.C13=x.A01)"  '2020/11
                Str_Order0 = Str_Order0 & " where a.C01 between " & SqlInsert(frm7.TxtC01L.Text, False) & " and " & SqlInsert(frm7.TxtC01R.Text, False)

                ' a.C11 must be empty. This is fixed and not tied to any control.
                Str_Order0 = Str_Order0 & " and a.C11='' "
                Str_Order0 = Str_Order0 & " and a.A02=" & SqlInsert(frm7.ComboA02.SelectedValue & "", False)
                If Trim(frm7.ComboC13.SelectedValue) <> "" Then
                    Str_Order0 &= " and a.C13=" & SqlInsert(frm7.ComboC13.SelectedValue & "", False)
                End If
                frm7.txtKW.Text = frm7.txtKW.Text.Trim

                If frm7.txtKW.Text <> "" Then
                    Str_Order0 &= Ft_Like("And(", "a.A01", frm7.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C04", frm7.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "c.C08", frm7.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "c.C01", frm7.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "d.C01", frm7.txtKW.Text) & ")"
                End If
                Str_Order0 = Str_Order0 & " order by a.C01 desc,a.A01 desc"

                frm7 = Nothing
            ' Return-sale search on TBB009R. It has no TBB010R join, so the keyword reaches line
            ' data only through f and g. Rows are ordered by A01 alone.
            Case "frmReturnSaleQuest".ToLower
                Dim frm7 = CType(objForm, frmReturnSaleQuest)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm7.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from (((((TBB009R a "
                Str_Order0 = Str_Order0 & " left join TBA007 b on a.C05= b.a01) "
                Str_Order0 = Str_Order0 & " left join TBA037 c on a.C04=c.A01) "
                Str_Order0 = Str_Order0 & " left join TBB011R f on a.A01=f.A01) "
                Str_Order0 = Str_Order0 & " left join TBA011 g on f.C01=g.A01) "
                Str_Order0 = Str_Order0 & " left join TBA106 h on a.C43=h.A01) "
                Str_Order0 = Str_Order0 & " where a.C01 between " & SqlInsert(frm7.TxtC01L.Text, False) & " and " & SqlInsert(frm7.TxtC01R.Text, False) & ""
                Str_Order0 = Str_Order0 & " and a.A02=" & SqlInsert(frm7.ComboA02.SelectedValue & "", False)
                ' Here the warehouse exclusion uses column C43 rather than C63.
                If PuWarehouseInValue_失效.Trim <> "" Then
                    Str_Order0 = Str_Order0 & " and a.C43 not in(" & PuWarehouseInValue_失效 & ")"   '20110704
                End If
                If frm7.ComboC43.SelectedValue.ToString.Trim <> "" Then
                    Str_Order0 &= " and a.C43=" & SqlInsert(frm7.ComboC43.SelectedValue & "", False)   '20110702 加入庫別
                End If
                frm7.txtKW.Text = frm7.txtKW.Text.Trim
                If frm7.txtKW.Text.Trim <> "" Then
                    ' The keyword searches many TBA037 columns through c, so a header can be found
                    ' by text on the record its C04 points to.
                    Str_Order0 &= Ft_Like("And(", "c.C02", frm7.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "c.C03", frm7.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "c.C07", frm7.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "c.C08", frm7.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "c.C09", frm7.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "c.C15", frm7.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.A01", frm7.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "c.A01", frm7.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "c.C17", frm7.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C03", frm7.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "f.C01", frm7.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C40", frm7.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C53", frm7.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "g.C01", frm7.txtKW.Text) & ")"
                End If
                Str_Order0 &= " order by a.A01 desc "
                frm7 = Nothing
            ' Uses the same TBB009L tables and aliases as frmQuotationQuest, with two differences:
            ' it excludes C45 values listed in PuTBB9L_C45UN rather than requiring a list, and it
            ' has no C48 condition.
            Case "frmCustOrderQuest".ToLower
                frm0 = CType(objForm, frmCustOrderQuest)
                Dim frm = frm0
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from (((((((TBB009L a "
                Str_Order0 = Str_Order0 & " left join TBA007 b on a.C05= b.a01) "
                Str_Order0 = Str_Order0 & " left join TBA037 c on a.C04=c.A01) "
                Str_Order0 = Str_Order0 & " left join TBB010L d on a.A01=d.A01) "
                Str_Order0 = Str_Order0 & " left join TBA015 e on d.C01=e.A01) "
                '20150409 check for no 軟體 item
                Str_Order0 = Str_Order0 & " left join TBB011L f on a.A01=f.A01) "
                Str_Order0 = Str_Order0 & " left join TBA011 g on f.C01=g.A01) "
                Str_Order0 = Str_Order0 & " left join TBA106 h on a.C63=h.A01) " '2020/11
                ' PuTBB9L_C45UN is spliced in unchanged, with no blank check, so it must always
                ' hold a non-empty literal list.
                Str_Order0 = Str_Order0 & " where a.C45 not in(" & PuTBB9L_C45UN & ") "
                If PuWarehouseInValue_失效.Trim <> "" Then
                    Str_Order0 = Str_Order0 & " and a.C63 not in(" & PuWarehouseInValue_失效 & ")"
                End If
                ' Tag "B" adds the date, A02, C63 and C45 filters. Any other tag keeps only the
                ' C45 exclusion, the warehouse exclusion and the keyword.
                If frm.LinkKW.Tag = "B" Then '確認
                    ' When ckDate is checked, the range is on C01; when unchecked, on C68. frm and
                    ' frm0 are the same form, so reading TxtC01R through frm0 reads the same box.
                    If frm.ckDate.Checked Then
                        Str_Order0 &= " and a.C01 between " & SqlInsert(frm.TxtC01L.Text, False) & " and " & SqlInsert(frm0.TxtC01R.Text, False) & ""
                    Else
                        Str_Order0 &= " and a.C68 between " & SqlInsert(frm.TxtC01L.Text, False) & " and " & SqlInsert(frm0.TxtC01R.Text, False) & ""
                    End If

                    Str_Order0 &= " and a.A02=" & SqlInsert(frm.ComboA02.SelectedValue & "", False)
                    If frm.ComboC63.SelectedValue.ToString.Trim <> "" Then
                        Str_Order0 &= " and a.C63=" & SqlInsert(frm.ComboC63.SelectedValue & "", False)   '20110702 加入庫別
                    End If
                    If frm.ComboC45.SelectedValue <> "" Then
                        Str_Order0 &= " and a.C45=" & SqlInsert(frm.ComboC45.SelectedValue & "", False)
                    End If
                    frm.txtKW.Text = frm.txtKW.Text.Trim

                    If frm.txtKW.Text.Trim <> "" Then
                        Call fun_Frm_Like_SQL(objForm.Name.ToLower, frm.txtKW.Text, strSQLlike)
                        Str_Order0 &= strSQLlike
                    End If
                Else
                    frm.txtKW.Text = frm.txtKW.Text.Trim

                    If frm.txtKW.Text.Trim <> "" Then
                        Call fun_Frm_Like_SQL(objForm.Name.ToLower, frm.txtKW.Text, strSQLlike)
                        Str_Order0 &= strSQLlike
                    End If
                End If
                '排序
                If frm.ComboSort.SelectedValue <> "" Then
                    ' Sort rule as in the quotation search: ComboSort names an a column, and any
                    ' Linkckad.Tag other than "A" makes it descending.
                    Str_Order0 &= " order by a." & frm.ComboSort.SelectedValue & ""
                    If frm.Linkckad.Tag <> "A" Then
                        Str_Order0 = Str_Order0 & " desc"
                    End If
                Else
                    Str_Order0 = Str_Order0 & " order by a.A01 desc "
                End If
                frm = Nothing
            ' Same logic as frmCustOrderQuest, run against the _D tables TBB009L_D, TBB010L_D and
            ' TBB011L_D under the same aliases.
            Case "frmCustOrderQuestDelete".ToLower
                Dim frm00 = CType(objForm, frmCustOrderQuestDelete)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm00.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from (((((((TBB009L_D a "
                Str_Order0 = Str_Order0 & " left join TBA007 b on a.C05= b.a01) "
                Str_Order0 = Str_Order0 & " left join TBA037 c on a.C04=c.A01) "
                Str_Order0 = Str_Order0 & " left join TBB010L_D d on a.A01=d.A01) "
                Str_Order0 = Str_Order0 & " left join TBA015 e on d.C01=e.A01) "
                '20150409 check for no 軟體 item
                Str_Order0 = Str_Order0 & " left join TBB011L_D f on a.A01=f.A01) "
                Str_Order0 = Str_Order0 & " left join TBA011 g on f.C01=g.A01) "
                Str_Order0 = Str_Order0 & " left join TBA106 h on a.C63=h.A01) " '2020/11
                Str_Order0 = Str_Order0 & " where a.C45 not in(" & PuTBB9L_C45UN & ") "
                '20110923
                If PuWarehouseInValue_失效.Trim <> "" Then
                    Str_Order0 = Str_Order0 & " and a.C63 not in(" & PuWarehouseInValue_失效 & ")"
                End If
                ' Tag "B" switches on the same date, A02, C63 and C45 filters as
                ' frmCustOrderQuest.
                If frm00.LinkKW.Tag = "B" Then '確認
                    If frm00.ckDate.Checked Then
                        Str_Order0 &= " and a.C01 between " & SqlInsert(frm00.TxtC01L.Text, False) & " and " & SqlInsert(frm00.TxtC01R.Text, False) & ""
                    Else
                        Str_Order0 &= " and a.C68 between " & SqlInsert(frm00.TxtC01L.Text, False) & " and " & SqlInsert(frm00.TxtC01R.Text, False) & ""
                    End If

                    Str_Order0 &= " and a.A02=" & SqlInsert(frm00.ComboA02.SelectedValue & "", False)
                    If frm00.ComboC63.SelectedValue.ToString.Trim <> "" Then
                        Str_Order0 &= " and a.C63=" & SqlInsert(frm00.ComboC63.SelectedValue & "", False)   '20110702 加入庫別
                    End If
                    '20110825
                    If frm00.ComboC45.SelectedValue <> "" Then
                        Str_Order0 &= " and a.C45=" & SqlInsert(frm00.ComboC45.SelectedValue & "", False)
                    End If
                    frm00.txtKW.Text = frm00.txtKW.Text.Trim

                    If frm00.txtKW.Text.Trim <> "" Then
                        Call fun_Frm_Like_SQL(objForm.Name.ToLower, frm00.txtKW.Text, strSQLlike)
                        Str_Order0 &= strSQLlike
                    End If
                Else
                    frm00.txtKW.Text = frm00.txtKW.Text.Trim
                    If frm00.txtKW.Text.Trim <> "" Then
                        Call fun_Frm_Like_SQL(objForm.Name.ToLower, frm00.txtKW.Text, strSQLlike)
                        Str_Order0 &= strSQLlike
                    End If
                End If
                '排序
                If frm00.ComboSort.SelectedValue <> "" Then
                    Str_Order0 &= " order by a." & frm00.ComboSort.SelectedValue & ""
                    If frm00.Linkckad.Tag <> "A" Then
                        Str_Order0 = Str_Order0 & " desc"
                    End If
                Else
                    Str_Order0 = Str_Order0 & " order by a.A01 desc "

                End If
                frm00 = Nothing
            ' Same shape as the customer-order search, on TBB179, TBB180 and TBB182, with no C45
            ' list condition.
            Case "frmRepairQuest".ToLower
                Dim frm00 = CType(objForm, frmRepairQuest)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm00.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from (((((((TBB179 a "
                Str_Order0 = Str_Order0 & " left join TBA007 b on a.C05= b.a01) "
                Str_Order0 = Str_Order0 & " left join TBA037 c on a.C04=c.A01) "
                Str_Order0 = Str_Order0 & " left join TBB180 d on a.A01=d.A01) "
                Str_Order0 = Str_Order0 & " left join TBA015 e on d.C01=e.A01) "
                '20150409 check for no 軟體 item
                Str_Order0 = Str_Order0 & " left join TBB182 f on a.A01=f.A01) "
                Str_Order0 = Str_Order0 & " left join TBA011 g on f.C01=g.A01) "
                Str_Order0 = Str_Order0 & " left join TBA106 h on a.C63=h.A01) " '2020/11
                ' "where 1=1" gives a where that is always present, so every later filter can
                ' begin with " and" whether or not any earlier one was added.
                Str_Order0 = Str_Order0 & " where 1=1 "

                If PuWarehouseInValue_失效.Trim <> "" Then
                    Str_Order0 = Str_Order0 & " and a.C63 not in(" & PuWarehouseInValue_失效 & ")"
                End If
                ' Without tag "B", only the warehouse exclusion and the keyword restrict the rows.
                If frm00.LinkKW.Tag = "B" Then '確認
                    If frm00.ckDate.Checked Then
                        Str_Order0 &= " and a.C01 between " & SqlInsert(frm00.TxtC01L.Text, False) & " and " & SqlInsert(frm00.TxtC01R.Text, False) & ""
                    Else
                        Str_Order0 &= " and a.C68 between " & SqlInsert(frm00.TxtC01L.Text, False) & " and " & SqlInsert(frm00.TxtC01R.Text, False) & ""
                    End If

                    Str_Order0 &= " and a.A02=" & SqlInsert(frm00.ComboA02.SelectedValue & "", False)
                    If frm00.ComboC63.SelectedValue.ToString.Trim <> "" Then
                        Str_Order0 &= " and a.C63=" & SqlInsert(frm00.ComboC63.SelectedValue & "", False)   '20110702 加入庫別
                    End If
                    If frm00.ComboC45.SelectedValue <> "" Then
                        Str_Order0 &= " and a.C45=" & SqlInsert(frm00.ComboC45.SelectedValue & "", False)
                    End If
                    frm00.txtKW.Text = frm00.txtKW.Text.Trim

                    If frm00.txtKW.Text.Trim <> "" Then
                        Call fun_Frm_Like_SQL(objForm.Name.ToLower, frm00.txtKW.Text, strSQLlike)
                        Str_Order0 &= strSQLlike
                    End If
                Else
                    frm00.txtKW.Text = frm00.txtKW.Text.Trim
                    If frm00.txtKW.Text.Trim <> "" Then
                        Call fun_Frm_Like_SQL(objForm.Name.ToLower, frm00.txtKW.Text, strSQLlike)
                        Str_Order0 &= strSQLlike
                    End If
                End If
                '排序
                If frm00.ComboSort.SelectedValue <> "" Then
                    Str_Order0 &= " order by a." & frm00.ComboSort.SelectedValue & ""
                    If frm00.Linkckad.Tag <> "A" Then
                        Str_Order0 = Str_Order0 & " desc"
                    End If
                Else
                    Str_Order0 = Str_Order0 & " order by a.A01 desc "

                End If
                frm00 = Nothing
            ' Identical to frmRepairQuest except for the tables TBB184, TBB185 and TBB186.
            Case "frmLeaseQuest".ToLower
                Dim frm00 = CType(objForm, frmLeaseQuest)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm00.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from (((((((TBB184 a "
                Str_Order0 = Str_Order0 & " left join TBA007 b on a.C05= b.a01) "
                Str_Order0 = Str_Order0 & " left join TBA037 c on a.C04=c.A01) "
                Str_Order0 = Str_Order0 & " left join TBB185 d on a.A01=d.A01) "
                Str_Order0 = Str_Order0 & " left join TBA015 e on d.C01=e.A01) "
                '20150409 check for no 軟體 item
                Str_Order0 = Str_Order0 & " left join TBB186 f on a.A01=f.A01) "
                Str_Order0 = Str_Order0 & " left join TBA011 g on f.C01=g.A01) "
                Str_Order0 = Str_Order0 & " left join TBA106 h on a.C63=h.A01) " '2020/11
                ' The always-true "where 1=1" again lets each optional filter start with " and".
                Str_Order0 = Str_Order0 & " where 1=1 "
                If PuWarehouseInValue_失效.Trim <> "" Then
                    Str_Order0 = Str_Order0 & " and a.C63 not in(" & PuWarehouseInValue_失效 & ")"
                End If
                If frm00.LinkKW.Tag = "B" Then '確認
                    If frm00.ckDate.Checked Then
                        Str_Order0 &= " and a.C01 between " & SqlInsert(frm00.TxtC01L.Text, False) & " and " & SqlInsert(frm00.TxtC01R.Text, False) & ""
                    Else
                        Str_Order0 &= " and a.C68 between " & SqlInsert(frm00.TxtC01L.Text, False) & " and " & SqlInsert(frm00.TxtC01R.Text, False) & ""
                    End If

                    Str_Order0 &= " and a.A02=" & SqlInsert(frm00.ComboA02.SelectedValue & "", False)
                    If frm00.ComboC63.SelectedValue.ToString.Trim <> "" Then
                        Str_Order0 &= " and a.C63=" & SqlInsert(frm00.ComboC63.SelectedValue & "", False)   '20110702 加入庫別
                    End If
                    If frm00.ComboC45.SelectedValue <> "" Then
                        Str_Order0 &= " and a.C45=" & SqlInsert(frm00.ComboC45.SelectedValue & "", False)
                    End If
                    frm00.txtKW.Text = frm00.txtKW.Text.Trim

                    If frm00.txtKW.Text.Trim <> "" Then
                        Call fun_Frm_Like_SQL(objForm.Name.ToLower, frm00.txtKW.Text, strSQLlike)
                        Str_Order0 &= strSQLlike
                    End If
                Else
                    frm00.txtKW.Text = frm00.txtKW.Text.Trim
                    If frm00.txtKW.Text.Trim <> "" Then
                        Call fun_Frm_Like_SQL(objForm.Name.ToLower, frm00.txtKW.Text, strSQLlike)
                        Str_Order0 &= strSQLlike
                    End If
                End If
                '排序
                If frm00.ComboSort.SelectedValue <> "" Then
                    Str_Order0 &= " order by a." & frm00.ComboSort.SelectedValue & ""
                    If frm00.Linkckad.Tag <> "A" Then
                        Str_Order0 = Str_Order0 & " desc"
                    End If
                Else
                    Str_Order0 = Str_Order0 & " order by a.A01 desc "

                End If
                frm00 = Nothing
            ' Daily-sale search. It is the only branch that reads bolDelR or queries the database
            ' while building the string.
            Case "frmDailySaleQuest".ToLower
                Dim frm8 = CType(objForm, frmDailySaleQuest)
                ' The three names are chosen once here and spliced into the joins below, so both
                ' variants share the same aliases a, d and f.
                Dim tbb009 As String
                Dim tbb010 As String
                Dim tbb011 As String
                '----- 20181030 -----
                If bolDelR Then
                    ' When bolDelR is True, all three tables become their D variants, e.g. TBB009
                    ' becomes TBB009D. The joins and filters stay the same.
                    tbb009 = "TBB009D"
                    tbb010 = "TBB010D"
                    tbb011 = "TBB011D"
                Else
                    tbb009 = "TBB009"
                    tbb010 = "TBB010"
                    tbb011 = "TBB011"
                End If
                ' Inside this block, each leading dot refers to frm8.
                With frm8
                    If leTop Then
                        Str_Order0 = " Select Top 1 a.A01"
                    Else
                        Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm8.Name, True))
                    End If
                    ' Eight opening parentheses for the eight joins b to i. i adds TBB009AC
                    ' through a.C46.
                    Str_Order0 = Str_Order0 & " from ((((((((" & tbb009 & " a "
                    Str_Order0 = Str_Order0 & " left join TBA007 b on a.C05=b.a01) "
                    Str_Order0 = Str_Order0 & " left join TBA037 c on a.C04=c.A01) "
                    Str_Order0 = Str_Order0 & " left join " & tbb010 & " d on a.A01=d.A01) "
                    Str_Order0 = Str_Order0 & " left join TBA015 e on d.C01=e.A01) "
                    Str_Order0 = Str_Order0 & " left join " & tbb011 & " f on a.A01=f.A01) "
                    Str_Order0 = Str_Order0 & " left join TBA011 g on f.C01=g.A01) "
                    Str_Order0 = Str_Order0 & " left join TBA106 h on a.C43=h.A01) "
                    Str_Order0 = Str_Order0 & " left join TBB009AC i on a.C46=i.A01) "

                    ' "where 1=1" lets the warehouse exclusion and every later filter start with "
                    ' and".
                    Str_Order0 = Str_Order0 & " where 1=1 "

                    If PuWarehouseInValue_失效.Trim <> "" Then
                        Str_Order0 = Str_Order0 & " and a.C43 not in(" & PuWarehouseInValue_失效 & ")"
                    End If
                    ' When ck1 is checked, the date range and the A02, C43, C37, C46, C52 and
                    ' invoice filters are all skipped. Only the warehouse exclusion and the
                    ' keyword group remain.
                    If .ck1.Checked = False Then
                        Str_Order0 &= " and a.C01 between " & SqlInsert(.TxtC01L.Text, False)
                        Str_Order0 &= " and " & SqlInsert(.TxtC01R.Text, False) & ""
                        ' A02 is passed straight to SqlInsert without the & "" that other branches
                        ' add to SelectedValue.
                        Str_Order0 &= " and a.A02=" & SqlInsert(.ComboA02.SelectedValue, False)

                        If .ComboC43.SelectedValue <> "" Then
                            Str_Order0 &= " and a.C43=" & SqlInsert(.ComboC43.SelectedValue, False)
                        End If

                        ' ComboC37 compares a.C37 with a.C38. "A" means equal and non-zero, e.g. 5
                        ' and 5. "B" means both non-zero and different, e.g. 5 and 2. "C" means
                        ' C38 is zero while C37 is not, e.g. 5 and 0. "D" means C37 is zero. Other
                        ' values add nothing.
                        If .ComboC37.SelectedValue <> "" Then
                            Select Case .ComboC37.SelectedValue
                                Case "A"
                                    Str_Order0 = Str_Order0 & " and a.C37=a.C38 and a.C37<>0"
                                Case "B"
                                    Str_Order0 = Str_Order0 & " and a.C37<>a.C38 and a.C38<>0 and a.C37<>0"
                                Case "C"
                                    Str_Order0 = Str_Order0 & " and a.C38=0 and a.C37<>0"
                                Case "D"
                                    Str_Order0 = Str_Order0 & " and a.C37=0"
                            End Select
                        End If

                        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        'Purpose : add 抽單單別
                        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        If Trim(.ComboC46.SelectedValue) <> "" Then
                            ' An optional exact match on a.C46, the same column that joins
                            ' TBB009AC as i.
                            Str_Order0 &= String.Format(" and a.C46={0}", SqlInsert(.ComboC46.SelectedValue, False))
                        End If

                        '2020/03/23
                        If Trim(.ComboC52.SelectedValue) <> "" Then
                            ' This is the only SqlInsert call in the function that passes True as
                            ' its second argument.
                            Str_Order0 &= String.Format(" and a.C52={0}", SqlInsert(.ComboC52.SelectedValue, True))
                        End If
                        '2020/01/07 一銷發票查詢
                        If .Txtinv.Text.Trim <> "" Then
                            ' An invoice search first reads TBINVO rows with non-empty C19,
                            ' C10='Y', and C19 matching the text through Ft_Like. It then turns
                            ' their C17 values into an a.A01 in (...) list.
                            Dim strSQL As String = ""
                            Dim Error_Col As String = ""
                            Dim dt As New DataTable
                            Dim strC17 As String = ""
                            strSQL = "select C17,C19 from TBINVO where C19<>'' and C10='Y'"
                            strSQL = strSQL & " and " & Ft_Like("", "C19", .Txtinv.Text)
                            ' The query runs immediately through AdoConn1, so building this form's
                            ' SQL already hits the database.
                            dt = AdoConn1.GetDataTable(AdoConn1, strSQL, Error_Col)
                            For index As Integer = 0 To dt.Rows.Count - 1 Step 1
                                ' Commas go only between items. For example, two rows give
                                ' first,second, each rendered by SqlInsert.
                                If strC17.Trim = "" Then
                                    strC17 &= String.Format("{0}", SqlInsert(dt.Rows(index).Item("C17") & "", False))
                                Else
                                    strC17 &= String.Format(",{0}", SqlInsert(dt.Rows(index).Item("C17") & "", False))
                                End If
                            Next
                            ' When no invoice matches, no A01 filter is added, so the search then
                            ' ignores the invoice text instead of returning no rows.
                            If strC17.Trim <> "" Then
                                Str_Order0 = Str_Order0 & " and a.A01 in (" & strC17 & ")"
                            End If
                        End If
                        '2017/11/20
                        .txtKW.Text = .txtKW.Text.Trim
                        ' Twenty keyword columns across a, c, d, e, f and g. The same list is
                        ' repeated in the ck1 branch below, so any change must be made in both
                        ' places.
                        If .txtKW.Text.Trim <> "" Then
                            Str_Order0 &= Ft_Like("And(", "c.C02", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C03", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C07", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C08", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C09", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C20", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C40", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C41", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C15", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "a.A01", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "a.C33", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C43", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C44", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.A01", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C17", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "a.C03", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "d.C01", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "e.C01", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "f.C01", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "g.C01", .txtKW.Text) & ")"
                        End If


                        '-------------------------
                    Else
                        ' '' 不要有日期搜尋
                        .txtKW.Text = .txtKW.Text.Trim
                        ' Same twenty-column keyword group as the dated path, applied with no date
                        ' range at all.
                        If .txtKW.Text.Trim <> "" Then
                            Str_Order0 &= Ft_Like("And(", "c.C02", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C03", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C07", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C08", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C09", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C20", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C40", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C41", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C15", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "a.A01", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "a.C33", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C43", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C44", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.A01", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "c.C17", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "a.C03", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "d.C01", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "e.C01", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "f.C01", .txtKW.Text)
                            Str_Order0 &= Ft_Like("or", "g.C01", .txtKW.Text) & ")"
                        End If
                    End If

                    '排序
                    If .ComboSort.SelectedValue <> "" Then
                        ' ComboSort names an a column; any Linkckad.Tag other than "A" appends
                        ' desc, and a blank sort falls back to a.A01 desc.
                        Str_Order0 &= " order by a." & .ComboSort.SelectedValue & ""
                        If .Linkckad.Tag <> "A" Then
                            Str_Order0 = Str_Order0 & " desc"
                        End If
                    Else
                        Str_Order0 = Str_Order0 & " order by a.A01 desc "

                    End If
                    ' Clearing frm8 inside With is harmless, because With already holds its own
                    ' reference to the form until End With.
                    frm8 = Nothing
                End With
            ' Goods-received search on TBB014, with lines in TBB015 and items in TBA011.
            Case "frmItemReceivedQuest".ToLower
                Dim frm9 = CType(objForm, frmItemReceivedQuest)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm9.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from ((((TBB014 a "
                Str_Order0 = Str_Order0 & " left join TBA006 b on a.C02=b.a01) "
                Str_Order0 = Str_Order0 & " left join TBB015 c on a.A01=c.A01) "
                Str_Order0 = Str_Order0 & " left join TBA011 d on c.C01=d.A01) "
                '2020/01
                Str_Order0 = Str_Order0 & " left join TBA106 x on a.C18=x.A01) "
                Str_Order0 = Str_Order0 & " where a.C01 between " & SqlInsert(frm9.TxtC01L.Text, False) & " and " & SqlInsert(frm9.TxtC01R.Text, False) & ""
                ' a.C31 must be empty. This separates these rows from the receipts that
                ' frmBOMItemReceivedQuest finds by a.C31='TBB163'.
                Str_Order0 = Str_Order0 & " and a.C31=''"
                Str_Order0 = Str_Order0 & " and a.A02=" & SqlInsert(frm9.ComboA02.SelectedValue & "", False)
                If Trim(frm9.ComboC18.SelectedValue) <> "" Then
                    Str_Order0 &= " and a.C18=" & SqlInsert(frm9.ComboC18.SelectedValue & "", False)
                End If
                ' ComboC12 maps onto a.C22 and a.C21 here, with the same N, Y and T meanings as
                ' the purchase branches.
                If frm9.ComboC12.SelectedValue = "N" Then
                    Str_Order0 = Str_Order0 & " and a.C22='" & frm9.ComboC12.SelectedValue & "'"
                ElseIf frm9.ComboC12.SelectedValue = "Y" Then
                    Str_Order0 = Str_Order0 & " and a.C22='" & frm9.ComboC12.SelectedValue & "' and a.C21=''"
                ElseIf frm9.ComboC12.SelectedValue = "T" Then
                    Str_Order0 = Str_Order0 & " and a.C22='Y' and a.C21<>''"
                End If
                frm9.txtKW.Text = frm9.txtKW.Text.Trim
                If My.Forms.frmItemReceivedQuest.txtKW.Text.Trim <> "" Then
                    Str_Order0 &= Ft_Like("And(", "b.C01", frm9.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "b.C02", frm9.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C23", frm9.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C09", frm9.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.A01", frm9.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C15", frm9.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "d.C01", frm9.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "d.A01", frm9.txtKW.Text) & ") "
                End If
                ' Same three-level ordering as the purchase searches: C01 desc, A02, A01 desc.
                Str_Order0 &= " order by a.C01 desc,a.A02,a.A01 desc "
                frm9 = Nothing
            ' a.A02 is fixed to 'A' rather than read from a combo. TBA106 is joined twice, as e on
            ' C09 and f on C32, and each has its own optional combo.
            Case "frmBOMQuest".ToLower
                Dim frm = CType(objForm, frmBOMQuest)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from (((((TBB163 a "
                Str_Order0 = Str_Order0 & " left join TBA006 b on a.C02=b.a01) "
                Str_Order0 = Str_Order0 & " left join TBB164 c on a.A01=c.A01) "
                Str_Order0 = Str_Order0 & " left join TBA011 d on c.C01=d.A01) "
                '2020/11
                Str_Order0 = Str_Order0 & " left join TBA106 e on a.C09=e.A01)"
                '2021/05
                Str_Order0 = Str_Order0 & " left join TBA106 f on a.C32=f.A01)"
                ' Only the C01 range comes from the form's text boxes; every other filter here is
                ' either fixed or optional.
                Str_Order0 = Str_Order0 & " Where a.C01 between " & SqlInsert(frm.TxtC01L.Text, False) & " and " & SqlInsert(frm.TxtC01R.Text, False) & ""
                Str_Order0 = Str_Order0 & " and a.A02='A'"
                If frm.ComboC09.SelectedValue <> "" Then
                    Str_Order0 = Str_Order0 & " and a.C09=" & SqlInsert(frm.ComboC09.SelectedValue & "", False)
                End If
                '2021/05
                If frm.ComboC32.SelectedValue <> "" Then
                    Str_Order0 = Str_Order0 & " and a.C32=" & SqlInsert(frm.ComboC32.SelectedValue & "", False)
                End If
                ' "Y" keeps C06='Y' and "N" keeps C06 empty. Blank, or any other value, adds no
                ' C06 condition.
                If frm.ComboC06.SelectedValue = "Y" Then
                    Str_Order0 = Str_Order0 & " and a.C06='Y'"
                ElseIf frm.ComboC06.SelectedValue = "N" Then
                    Str_Order0 = Str_Order0 & " and a.C06=''"
                End If
                frm.txtKW.Text = frm.txtKW.Text.Trim
                If frm.txtKW.Text.Trim <> "" Then
                    Str_Order0 &= Ft_Like("And(", "a.A01", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C05", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C30", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C31", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "d.A01", frm.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "d.C01", frm.txtKW.Text)
                    ' Closes the group opened by the 'And(' on a.A01 above.
                    Str_Order0 &= ")"
                End If
                Str_Order0 &= " order by a.C01 desc,a.A02,a.A01 desc "
                frm = Nothing
            ' Same as frmItemReceivedQuest but without the TBA106 join. C18 is applied even when
            ' blank, and a.C31 is fixed to 'TBB163' instead of empty.
            Case "frmBOMItemReceivedQuest".ToLower
                Dim frm9 = CType(objForm, frmBOMItemReceivedQuest)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frm9.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from (((TBB014 a "
                Str_Order0 = Str_Order0 & " left join TBA006 b on a.C02=b.a01) "
                Str_Order0 = Str_Order0 & " left join TBB015 c on a.A01=c.A01) "
                Str_Order0 = Str_Order0 & " left join TBA011 d on c.C01=d.A01) "
                Str_Order0 = Str_Order0 & " where a.C01 between " & SqlInsert(frm9.TxtC01L.Text, False) & " and " & SqlInsert(frm9.TxtC01R.Text, False) & ""
                Str_Order0 = Str_Order0 & " and a.A02=" & SqlInsert(frm9.ComboA02.SelectedValue & "", False)
                ' Unlike frmItemReceivedQuest, ComboC18 is applied with no blank check.
                Str_Order0 = Str_Order0 & " and a.C18=" & SqlInsert(frm9.ComboC18.SelectedValue & "", False)
                Str_Order0 = Str_Order0 & " and a.C31='TBB163'" '2026002
                If frm9.ComboC12.SelectedValue = "N" Then
                    Str_Order0 = Str_Order0 & " and a.C22='" & frm9.ComboC12.SelectedValue & "'"
                ElseIf frm9.ComboC12.SelectedValue = "Y" Then
                    Str_Order0 = Str_Order0 & " and a.C22='" & frm9.ComboC12.SelectedValue & "' and a.C21=''"
                ElseIf frm9.ComboC12.SelectedValue = "T" Then
                    Str_Order0 = Str_Order0 & " and a.C22='Y' and a.C21<>''"
                End If
                frm9.txtKW.Text = frm9.txtKW.Text.Trim
                If frm9.txtKW.Text.Trim <> "" Then
                    Str_Order0 &= Ft_Like("And(", "b.C01", frm9.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "b.C02", frm9.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C23", frm9.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C09", frm9.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.A01", frm9.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.C15", frm9.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "d.C01", frm9.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "d.A01", frm9.txtKW.Text) & ") "
                End If
                Str_Order0 &= " order by a.C01 desc,a.A02,a.A01 desc "
                frm9 = Nothing
            ' Payment search on TBB167, with a single TBA006 join on C02 and one optional C04
            ' filter. The keyword covers a.C03 and a.A01.
            Case "frmPaymentQuest".ToLower
                Dim frmA = CType(objForm, frmPaymentQuest)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frmA.Name, True))
                End If
                ' One join needs just one opening parenthesis after from.
                Str_Order0 = Str_Order0 & " from (TBB167 a "
                Str_Order0 = Str_Order0 & " left join TBA006 b on a.C02=b.a01) "
                Str_Order0 = Str_Order0 & " Where a.C01 between " & SqlInsert(frmA.TxtC01L.Text, False) & " and " & SqlInsert(frmA.TxtC01R.Text, False) & ""
                If frmA.ComboC04.SelectedValue <> "" Then
                    Str_Order0 &= " and a.C04=" & SqlInsert(frmA.ComboC04.SelectedValue & "", False)
                End If
                frmA.txtKW.Text = frmA.txtKW.Text.Trim

                If frmA.txtKW.Text.Trim <> "" Then
                    Str_Order0 &= Ft_Like("And(", "a.C03", frmA.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.A01", frmA.txtKW.Text) & ") "
                End If

                Str_Order0 &= " order by a.C01 desc,a.A01 desc "
                frmA = Nothing
            ' Same shape as frmPaymentQuest on TBB169, but joining TBA166 on C09 instead of TBA006
            ' on C02.
            Case "frmPettycashQuest".ToLower
                Dim frmB = CType(objForm, frmPettycashQuest)
                If leTop Then
                    Str_Order0 = " Select Top 1 a.A01"
                Else
                    Str_Order0 = String.Format(" select {0} ", fun_FormColHand(frmB.Name, True))
                End If
                Str_Order0 = Str_Order0 & " from (TBB169 a "
                Str_Order0 = Str_Order0 & " left join TBA166 b on a.C09=b.a01) "
                Str_Order0 = Str_Order0 & " Where a.C01 between " & SqlInsert(frmB.TxtC01L.Text, False) & " and " & SqlInsert(frmB.TxtC01R.Text, False) & ""
                If frmB.ComboC04.SelectedValue <> "" Then
                    Str_Order0 &= " and a.C04=" & SqlInsert(frmB.ComboC04.SelectedValue & "", False)
                End If
                frmB.txtKW.Text = frmB.txtKW.Text.Trim

                If frmB.txtKW.Text.Trim <> "" Then
                    Str_Order0 &= Ft_Like("And(", "a.C03", frmB.txtKW.Text)
                    Str_Order0 &= Ft_Like("or", "a.A01", frmB.txtKW.Text) & ") "
                End If

                Str_Order0 &= " order by a.C01 desc,a.A01 desc "
                frmB = Nothing

        End Select
        ' Assigning to the function name sets the return value. A form matched by no case arrives
        ' here with Str_Order0 still empty.
        fun_FormQuestSQL = Str_Order0
    End Function

End Module
