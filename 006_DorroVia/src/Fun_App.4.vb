' Works out promotion prices and member-card discounts for the detail rows of two order tables.
' The first table is handled as type "A" and uses columns C15, C18, C07 and C03. The second is
' handled as the other type and uses C07, C11, C06 and C04. offtable is the entry point: it
' commits pending row edits, strips rows with a blank C01 and passes each table through offtoTBop.
' It then follows PuC52, either applying card discounts (offtablecard, then upofftable) or
' promotions through offtableKind, and finishes with comp_start. KindofftoTB splices the quoted
' list built by Kindoffid into its IN clause, and Kindofftable writes the fetched rules into the
' rows. Shared state read here includes AdoConn1, pub_價別, pub_持卡, PuC52, PuC953, PuC957 and
' intRound_金額.
Partial Module Fun_App

    ''' <summary>
    ''' Appends each row's C01 to dimid as a quoted, comma-separated SQL literal and doubles any
    ''' embedded single quote, so rows P1 and O'K give 'P1','O''K'. dimid is extended rather than
    ''' replaced, so the caller should pass it in empty. An empty table returns False and leaves
    ''' dimid untouched.
    ''' </summary>
    Function Kindoffid(ByRef tbd As DataTable, ByRef dimid As String) As Boolean
        If tbd.Rows.Count = 0 Then
            Return False
        End If
        Try
            For j As Integer = 0 To tbd.Rows.Count - 1
                dimid = dimid + "'" + tbd.Rows(j).Item("C01").ToString.Replace("'", "''") + "',"
            Next
            ' Drops the trailing comma left by the loop, because the result goes straight into an
            ' IN (...) list.
            dimid = Left(dimid, Len(dimid) - 1)
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Loads the promotion rules of profile userkind (a.a01) for the items in dimid into tboff,
    ''' then rewrites each row's ps1 into a display note. TYPE1 "B" reads items from TBA011 with
    ''' price c09, keeps only those with a blank C17 and uses rule kinds A and B. Any other value
    ''' reads TBA015 with price c02 and uses kinds C and D. dimid is inserted as-is, so it must
    ''' already be a quoted list like the one Kindoffid builds.
    ''' </summary>
    Function KindofftoTB(ByVal TYPE1 As String, ByVal userkind As String, ByRef tboff As DataTable, ByRef dimid As String) As Boolean
        Dim SqlStr As String = ""
        Dim i As Integer = 0
        Try
            '明細
            If TYPE1 = "B" Then
                ' In each union, the first query matches a rule to items through b.c04 and labels
                ' ps1 with the bracketed TBA013/TBA014 name for that code. The second query
                ' matches the item code b.a01 directly and leaves ps1 empty.
                SqlStr = "select b.A01,a.A03,b.c01 as 名稱,a.c01 as 數據,a.c03 as 類別,c.c01 as 價格別,b.c09 as 原價,'['+d.c01+']' as ps1"
                SqlStr = SqlStr + " from ((TBA011Pr a inner join TBA011 b on a.a02 = b.c04) inner join TBA011PrTy c on a.a01 = c.a01) inner join TBA013 d on b.c04 = d.a01"
                SqlStr = SqlStr + " where a.a01='" + Replace(userkind, "'", "''") + "' and a.a03 ='A' and b.a01 in (" + dimid + ") and rtrim(b.C17) =''"
                SqlStr = SqlStr + " union select b.A01,a.A03,b.c01 as 名稱,a.c01 as 數據,a.c03 as 類別,c.c01 as 價格別,b.c09 as 原價,'' as ps1"
                SqlStr = SqlStr + " from (TBA011Pr a inner join TBA011 b on a.a02 = b.a01) inner join TBA011PrTy c on a.a01 = c.a01"
                SqlStr = SqlStr + " where a.a01='" + Replace(userkind, "'", "''") + "' and a.a03 ='B' and b.a01 in (" + dimid + ") and rtrim(b.C17) =''"
            Else
                SqlStr = "select b.A01,a.A03,b.c01 as 名稱,a.c01 as 數據,a.c03 as 類別,c.c01 as 價格別,b.c02 as 原價,'['+d.c01+']' as ps1"
                SqlStr = SqlStr + " from ((TBA011Pr a inner join TBA015 b on a.a02 = b.c04) inner join TBA011PrTy c on a.a01 = c.a01) inner join TBA014 d on b.c04 = d.a01"
                SqlStr = SqlStr + " where a.a01='" + Replace(userkind, "'", "''") + "' and a.a03 ='C' and b.a01 in (" + dimid + ")"
                SqlStr = SqlStr + " union select b.A01,a.A03,b.c01 as 名稱,a.c01 as 數據,a.c03 as 類別,c.c01 as 價格別,b.c02 as 原價,'' as ps1"
                SqlStr = SqlStr + " from (TBA011Pr a inner join TBA015 b on a.a02 = b.a01) inner join TBA011PrTy c on a.a01 = c.a01"
                SqlStr = SqlStr + " where a.a01='" + Replace(userkind, "'", "''") + "' and a.a03 ='D' and b.a01 in (" + dimid + ")"
            End If

            ' Category "A" rows carry a percentage in 數據 and get a "折扣: n%" note. Every other
            ' category carries a fixed price and gets an "優惠價: n" note. Both notes show the item
            ' name, the bracketed label, the price level and the original price from 原價.
            If Fun_GetData(AdoConn1, SqlStr, tboff, False) Then
                For i = 0 To tboff.Rows.Count - 1
                    If tboff.Rows(i).Item("類別").ToString = "A" Then
                        tboff.Rows(i).Item("ps1") = tboff.Rows(i).Item("名稱").ToString & " " & tboff.Rows(i).Item("ps1").ToString & "[" & pub_價別 & tboff.Rows(i).Item("價格別").ToString & fw("] 原單價: ") & FormatRound(tboff.Rows(i).Item("原價").ToString, False, False) & fw(" 折扣: ") & FormatRound(tboff.Rows(i).Item("數據").ToString, False, False) & "%"
                    Else
                        tboff.Rows(i).Item("ps1") = tboff.Rows(i).Item("名稱").ToString & " " & tboff.Rows(i).Item("ps1").ToString & "[" & pub_價別 & tboff.Rows(i).Item("價格別").ToString & fw("] 原單價: ") & FormatRound(tboff.Rows(i).Item("原價").ToString, False, False) & fw(" 優惠價: ") & FormatRound(tboff.Rows(i).Item("數據").ToString, False, False)
                    End If
                Next
                Return True
            End If
        Catch ex As Exception

            ' Any exception while building, fetching or formatting returns False, and tboff may
            ' then be partly filled.
            Return False
        End Try

        Return True
    End Function


    '用產品來帶出優惠 
    Function Kindofftable(ByVal type1 As String, ByRef tboff As DataTable, ByRef tbd As DataTable, ByVal By倉庫代號 As String) As Boolean
        ' Applies the first matching rule from tboff, as filled by KindofftoTB, to each eligible
        ' row of tbd. It returns True only if at least one row changed, and returns False at once
        ' for an empty tbd. Before the loop, tbd is passed through offtoTBop again with the
        ' current pub_價別.
        If tbd.Rows.Count = 0 Then Return False

        Dim i As Integer
        Dim mycheck As Boolean = False
        '回明細 再重新執行一次
        offtoTBop(type1, tbd, By倉庫代號, False, -1, False, True, pub_價別)

        ' Type "A" rows are eligible when C15 is blank and the note column is C18. In the other
        ' branch they are eligible when C07 is blank and the note column is C11. In both, a note
        ' already marking an add-on, a gift or a manual discount excludes the row.
        If type1 = "A" Then
            For i = 0 To tbd.Rows.Count - 1
                If tbd.Rows(i).Item("C15").ToString.Trim = "" Then
                    If Not (InStr_fw(tbd.Rows(i).Item("C18").ToString.Trim, pub_加購品) <> 0 _
                    Or InStr_fw(tbd.Rows(i).Item("C18").ToString.Trim, pub_贈品) <> 0 _
                    Or InStr_fw(tbd.Rows(i).Item("C18").ToString.Trim, pub_手動折扣) <> 0) Then
                        '判斷折扣附加
                        Dim flgAdd As Boolean = True
                        ' DisType is only checked when the table has that column at an index above
                        ' 0. A blank or "Z" value still lets the promotion in; any other value
                        ' means another discount already holds the row.
                        If tbd.Columns.IndexOf("DisType") > 0 Then
                            If Trim(tbd.Rows(i).Item("DisType")) <> "" And Trim(tbd.Rows(i).Item("DisType")) <> "Z" Then
                                flgAdd = False
                            End If
                        End If
                        If flgAdd Then

                            ' Limits tboff to the rules for this row's item code. The filter is
                            ' cleared after each row so the next lookup starts unfiltered.
                            tboff.DefaultView.RowFilter = "A01='" + tbd.Rows(i).Item("C01").ToString.Trim + "'"
                            '單號排前面
                            tboff.DefaultView.Sort = "A03 desc "
                            ' Count is used as a Boolean here, so any nonzero count means a rule
                            ' matched.
                            If tboff.DefaultView.Count Then
                                If tboff.DefaultView.Item(0)("類別").ToString = "A" Then
                                    ' A percentage rule applies only while C07 is still "100", so
                                    ' it never stacks on an earlier rate. For example, C03 200
                                    ' with 數據 90 becomes 180.
                                    If tbd.Rows(i).Item("C07").ToString.Trim = "100" Then
                                        tbd.Rows(i).Item("C07") = tboff.DefaultView.Item(0)("數據").ToString
                                        tbd.Rows(i).Item("C03") = tbd.Rows(i).Item("C03") * tbd.Rows(i).Item("C07") / 100
                                        tbd.Rows(i).Item("C18") = tboff.DefaultView.Item(0)("ps1").ToString
                                        mycheck = True
                                    End If
                                Else
                                    ' A price rule replaces C02 whatever the current rate and
                                    ' recomputes C03 as C02 × C22, so 50 × 3 gives 150. It also
                                    ' resets C07 to "100".
                                    tbd.Rows(i).Item("C02") = tboff.DefaultView.Item(0)("數據").ToString
                                    tbd.Rows(i).Item("C03") = Convert.ToDouble(tbd.Rows(i).Item("C02")) * Convert.ToDouble(tbd.Rows(i).Item("C22"))
                                    tbd.Rows(i).Item("C18") = tboff.DefaultView.Item(0)("ps1").ToString
                                    tbd.Rows(i).Item("C07") = "100"
                                    mycheck = True
                                End If
                            End If
                            tboff.DefaultView.RowFilter = ""
                        End If
                    End If
                End If
            Next
        Else
            For i = 0 To tbd.Rows.Count - 1
                If tbd.Rows(i).Item("C07").ToString.Trim = "" Then
                    If Not (InStr_fw(tbd.Rows(i).Item("C11").ToString.Trim, pub_加購品) <> 0 _
                    Or InStr_fw(tbd.Rows(i).Item("C11").ToString.Trim, pub_贈品) <> 0 _
                    Or InStr_fw(tbd.Rows(i).Item("C11").ToString.Trim, pub_手動折扣) <> 0) Then
                        '判斷折扣附加
                        Dim flgAdd As Boolean = True
                        If tbd.Columns.IndexOf("DisType") > 0 Then
                            If Trim(tbd.Rows(i).Item("DisType")) <> "" And Trim(tbd.Rows(i).Item("DisType")) <> "Z" Then
                                flgAdd = False
                            End If
                        End If
                        If flgAdd Then

                            tboff.DefaultView.RowFilter = "A01='" + tbd.Rows(i).Item("C01").ToString.Trim + "'"
                            '單號排前面
                            tboff.DefaultView.Sort = "A03 desc  "
                            If tboff.DefaultView.Count Then
                                If tboff.DefaultView.Item(0)("類別").ToString = "A" Then
                                    ' Here C04 is scaled by C06/100 and rounded through RoundS
                                    ' with intRound_金額. For example, C04 1000 at 85 gives 850.
                                    If tbd.Rows(i).Item("C06").ToString.Trim = "100" Then
                                        tbd.Rows(i).Item("C06") = tboff.DefaultView.Item(0)("數據").ToString
                                        tbd.Rows(i).Item("C04") = RoundS(tbd.Rows(i).Item("C04") * tbd.Rows(i).Item("C06") / 100, intRound_金額)
                                        tbd.Rows(i).Item("C11") = tboff.DefaultView.Item(0)("ps1").ToString
                                        '1100119增加判斷 因為優惠是在主檔 所以 從 優惠折扣 改到 客戶折扣
                                        If Not (PuC953 = "A" And PuC957 = "B") Then
                                            If tbd.Columns.IndexOf("DisType") > 0 Then
                                                tbd.Rows(i).Item("DisType") = "K"
                                            End If
                                        End If

                                        mycheck = True
                                    End If
                                Else
                                    ' For a price rule, C03 takes the promotion price and C04
                                    ' becomes RoundS(price × C02). For example, price 40 with C02
                                    ' 5 gives 200. C06 is then reset to "100".
                                    tbd.Rows(i).Item("C03") = tboff.DefaultView.Item(0)("數據").ToString
                                    tbd.Rows(i).Item("C04") = RoundS(Convert.ToDouble(tboff.DefaultView.Item(0)("數據").ToString) * Convert.ToDouble(tbd.Rows(i).Item("C02")), intRound_金額)
                                    tbd.Rows(i).Item("C11") = tboff.DefaultView.Item(0)("ps1").ToString
                                    tbd.Rows(i).Item("C06") = "100"
                                    '1100119增加判斷 因為優惠是在主檔 所以 從 優惠折扣 改到 客戶折扣
                                    If Not (PuC953 = "A" And PuC957 = "B") Then
                                        If tbd.Columns.IndexOf("DisType") > 0 Then
                                            tbd.Rows(i).Item("DisType") = "K"
                                        End If
                                    End If
                                    mycheck = True

                                End If
                            End If
                            tboff.DefaultView.RowFilter = ""
                        End If
                    End If
                End If
            Next
        End If

        If mycheck Then
            Return True
        Else
            Return False
        End If

    End Function


    '把空字串 & null都清除 1090727
    Sub clstable(ByRef tbd As DataTable, ByVal Colname As String)
        ' Removes rows whose Colname value trims to blank, but only when the table holds at least
        ' two rows, so a lone row always stays. Scanning from the end keeps the lower indices
        ' valid after each RemoveAt, which lets the copy tbd2 be read at the same index as tbd.
        ' Any exception ends the pass silently and keeps the removals already made.
        Dim i As Integer
        '把有null的去掉
        If tbd.Rows.Count > 1 Then
            Try
                Dim tbd2 As DataTable = tbd.Copy
                For i = tbd2.Rows.Count - 1 To 0 Step -1
                    If Trim(tbd2.Rows(i).Item(Colname)) = "" Then
                        tbd.Rows.RemoveAt(i)
                    End If
                Next

            Catch ex As Exception

            End Try
        End If

    End Sub

    '把空字串 & null都清除 1090727
    Sub clstable_空白都清除(ByRef tbd As DataTable, ByVal Colname As String)
        ' Does the same removal as clstable but without the row-count guard or the copy, so a
        ' table whose only row is blank ends up empty.
        Dim i As Integer
        '把有null的去掉
        Try
            For i = tbd.Rows.Count - 1 To 0 Step -1
                If Trim(tbd.Rows(i).Item(Colname)) = "" Then
                    tbd.Rows.RemoveAt(i)
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

    '1090802 第二節點
    '載入優惠
    Function offtable(ByVal loadtb1 As Boolean, ByVal loadtb2 As Boolean, _
                        ByRef TxtC04 As TextBox, _
                        ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, _
                        ByRef DataGridView2 As DataGridView, ByVal ItemColImage As Integer, _
                        ByRef DataGridView1 As DataGridView, ByVal comprest As Boolean, _
                        ByRef ComboC05 As ComboBox, ByVal By倉庫代號 As String, _
                        Optional ByVal bydec匯率 As Decimal = 1) As Boolean

        '1090820 end editf 找不到動態行
        end_edit_mydt(mydt2, mydt3)
        ' When there is nothing to price, the function returns True without touching the tables.
        ' That covers two empty tables, or two tables that each hold a single row with a blank
        ' C01.
        If mydt2.Rows.Count = 0 And mydt3.Rows.Count = 0 Then
            Return True
        End If
        If mydt2.Rows.Count = 1 And mydt3.Rows.Count = 1 Then
            If Trim(mydt2.Rows(0).Item("C01") & "") = "" And Trim(mydt3.Rows(0).Item("C01")) = "" Then
                Return True
            End If
        End If

        Dim startC As Boolean = False
        ' Blank-C01 rows are removed before offtoTBop runs, so only entered items are evaluated.
        ' Type "A" always pairs with mydt2 and type "B" with mydt3.
        If loadtb1 Then
            '1090723 先清除 判斷 DisType
            clstable(mydt2, "C01")
            offtoTBop("A", mydt2, By倉庫代號, False, -1, True, startC, "")
        End If
        If loadtb2 Then
            '1090723 先清除 判斷 DisType
            clstable(mydt3, "C01")
            offtoTBop("B", mydt3, By倉庫代號, False, -1, True, startC, "")
        End If

        ' PuC52 picks the discount source. "A" applies card discounts for the number typed in
        ' TxtC04, "B" applies promotions through offtableKind, and any other value applies
        ' neither. The result of offtablecard is not used.
        If PuC52 = "A" Then '銷貨單帶出折價券
            If offtablecard(loadtb1, loadtb2, TxtC04, mydt2, mydt3, By倉庫代號) Then

            End If
        ElseIf PuC52 = "B" Then '銷貨單帶出優惠
            offtableKind(loadtb1, loadtb2, TxtC04, mydt2, mydt3, By倉庫代號)
        End If

        '優惠部份
        Dim SelectA02 As String = ""
        ' comp_start always runs last, with an empty SelectA02, after the row-level discounts are
        ' in place. offtable then reports True whatever happened.
        comp_start(mydt2, mydt3, AdoConn1, DataGridView1, DataGridView2, ComboC05, _
                   ItemColImage, SelectA02, By倉庫代號, comprest, True, False, bydec匯率)

        Return True
    End Function

    '1090820 end editf
    Sub end_edit_mydt(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable)
        ' Commits any pending edit on every row of both tables, so proposed values are in place
        ' before the pricing code reads them.
        For i = 0 To mydt2.Rows.Count - 1
            mydt2.Rows(i).EndEdit()
        Next
        For i = 0 To mydt3.Rows.Count - 1
            mydt3.Rows(i).EndEdit()
        Next
    End Sub

    ''' <summary>
    ''' Single-table overload that commits pending edits on every row of mydt.
    ''' </summary>
    Sub end_edit_mydt(ByRef mydt As DataTable)
        For i = 0 To mydt.Rows.Count - 1
            mydt.Rows(i).EndEdit()
        Next
    End Sub
    ''' <summary>
    ''' Refreshes each grid and then ends its current edit, first dg1 and then dg2.
    ''' </summary>
    Sub end_edit_dg(ByRef dg1 As DataGridView, ByRef dg2 As DataGridView)
        dg1.Refresh()
        dg1.EndEdit()
        dg2.Refresh()
        dg2.EndEdit()
    End Sub


    '優惠
    Function offtablecard(ByVal loadtb1 As Boolean, ByVal loadtb2 As Boolean, _
                          ByRef TxtC04 As TextBox, _
                          ByRef mydt2 As DataTable, _
                          ByRef mydt3 As DataTable, _
                          ByVal By倉庫代號 As String) As Boolean

        ' A blank card number returns False before any query runs.
        If TxtC04.Text.Trim = "" Then Return False

        Dim str1 As String = ""
        Dim card1 As String = ""
        Dim tb1 As New DataTable
        Dim tb2 As New DataTable
        Dim PS1str As String = ""

        ' Builds one comma-terminated marker for each filled field of the card record: C36 gives
        ' $A$, C37 gives $B$ and C01 gives $C$. Each test is written through Ft_IIF.
        str1 = "select " & Ft_IIF("rtrim(a.C36)=''", "''", "'$A$,'")
        str1 = str1 + "+" & Ft_IIF("rtrim(a.C37)=''", "''", "'$B$,'")
        str1 = str1 + " +" & Ft_IIF("rtrim(a.C01)=''", "''", "'$C$,'")
        str1 = str1 + " as card1 from TBA037 a where a.A01 = '" + TxtC04.Text.Replace("'", "''") + "'"
        card1 = Fun_GetData(AdoConn1, str1, False)


        If card1.Trim = "" Then Return False
        ' Strips the trailing comma and turns each $ into a quote to form an IN list. For example,
        ' "$A$,$C$," becomes 'A','C'.
        card1 = Left(card1, card1.Length - 1).Replace("$", "'")

        ' Service discounts (TBA037OFF rows with A01 'A') are applied to mydt2, after offtoTBop
        ' has processed it with pub_持卡. Product discounts (A01 'B') go to mydt3 in the block
        ' below.
        If loadtb1 Then
            offtoTBop("A", mydt2, By倉庫代號, False, -1, False, True, pub_持卡)
            str1 = String.Format("select a.*,{0} as ps1 ", SqlInsert(fw("[服務折扣]"), False))
            str1 = str1 + " from TBA037OFF a where a.A01 ='A' and a.A03 in (" & card1 & ")"
            If Fun_GetData(AdoConn1, str1, tb1, False) Then
                '前面一樣開始判斷
                tb1.PrimaryKey = New DataColumn() {tb1.Columns("A01"), tb1.Columns("A02"), tb1.Columns("A03")}
                For i = 0 To tb1.Rows.Count - 1
                    ' A03 names the card kind that earned the rule. PS1str is not cleared per row,
                    ' so an A03 outside A, B and C reuses the previous row's label.
                    Select Case tb1.Rows(i).Item("A03").ToString
                        Case "A"
                            PS1str = pub_持卡 & fw("會員卡")
                        Case "B"
                            PS1str = pub_持卡 & fw("貴賓卡")
                        Case "C"
                            PS1str = pub_持卡 & fw("儲值卡")
                    End Select
                    ' Appends the card label and the percentage to the service prefix in ps1. The
                    ' resulting note is later copied into the row by upofftable.
                    tb1.Rows(i).Item("ps1") = tb1.Rows(i).Item("ps1").ToString & "[" & PS1str & "]" & " 折扣: " & FormatRound(tb1.Rows(i).Item("C01").ToString, False, False) & "%"
                Next

                upofftable("A", tb1, mydt2)
            End If
        End If

        If loadtb2 Then
            offtoTBop("B", mydt3, By倉庫代號, False, -1, False, True, pub_持卡)
            str1 = String.Format("select a.*,{0} as ps1 ", SqlInsert(fw("[商品折扣]"), False))
            str1 = str1 + " from TBA037OFF a where a.A01 ='B' and a.A03 in (" & card1 & ")"
            If Fun_GetData(AdoConn1, str1, tb2, False) Then
                '前面一樣開始判斷
                tb2.PrimaryKey = New DataColumn() {tb2.Columns("A01"), tb2.Columns("A02"), tb2.Columns("A03")}
                For i = 0 To tb2.Rows.Count - 1
                    Select Case tb2.Rows(i).Item("A03").ToString
                        Case "A"
                            PS1str = pub_持卡 & fw("會員卡")
                        Case "B"
                            PS1str = pub_持卡 & fw("貴賓卡")
                        Case "C"
                            PS1str = pub_持卡 & fw("儲值卡")
                    End Select
                    ' Builds the same note for product discounts, with the 商品折扣 prefix.
                    tb2.Rows(i).Item("ps1") = tb2.Rows(i).Item("ps1").ToString & "[" & PS1str & "]" & " 折扣: " & FormatRound(tb2.Rows(i).Item("C01").ToString, False, False) & "%"
                Next

                upofftable("B", tb2, mydt3)
            End If
        End If
        ' Returns True once the card yields a kind list, whether or not any row was discounted.
        Return True

    End Function

    '載入優惠卡
    Function upofftable(ByVal type1 As String, ByRef tboff As DataTable, ByRef tbd As DataTable) As Boolean
        ' Applies the card discounts in tboff, as built by offtablecard, to tbd and returns True
        ' only if some row changed. An empty tbd returns False.
        If tbd.Rows.Count = 0 Then Return False

        Dim i As Integer
        Dim mycheck As Boolean = False
        If type1 = "A" Then '銷貨單帶出服務折扣
            For i = 0 To tbd.Rows.Count - 1
                If tbd.Rows(i).Item("C15").ToString.Trim = "" Then
                    If Not (InStr_fw(tbd.Rows(i).Item("C18").ToString.Trim, pub_加購品) <> 0 _
                    Or InStr_fw(tbd.Rows(i).Item("C18").ToString.Trim, pub_贈品) <> 0 _
                    Or InStr_fw(tbd.Rows(i).Item("C18").ToString.Trim, pub_手動折扣) <> 0) Then
                        '判斷折扣附加
                        Dim flgAdd As Boolean = True
                        ' Unlike Kindofftable, any non-blank DisType blocks the card discount,
                        ' including "Z".
                        If tbd.Columns.IndexOf("DisType") > 0 Then
                            If Trim(tbd.Rows(i).Item("DisType")) <> "" Then
                                flgAdd = False
                            End If
                        End If
                        If flgAdd Then
                            '1090712 有資料
                            tboff.DefaultView.RowFilter = "A02='" + tbd.Rows(i).Item("C01").ToString.Trim + "'"
                            ' The ascending sort on C01 puts the lowest rate first, which is the
                            ' deepest percentage, so 85 wins over 90.
                            tboff.DefaultView.Sort = "C01 "

                            If tboff.DefaultView.Count Then
                                ' The discount applies only while C07 is still "100", so C03 200
                                ' at 85 becomes 170. C18 is then rebuilt from C01Name, the card
                                ' note and DefAmt as the original price.
                                If tbd.Rows(i).Item("C07").ToString.Trim = "100" Then
                                    tbd.Rows(i).Item("C07") = tboff.DefaultView.Item(0)("C01").ToString
                                    tbd.Rows(i).Item("C03") = tbd.Rows(i).Item("C03") * tbd.Rows(i).Item("C07") / 100
                                    tbd.Rows(i).Item("C18") = tbd.Rows(i).Item("C01Name") & " " & tboff.DefaultView.Item(0)("ps1").ToString & " 原單價: " & FormatRound(tbd.Rows(i).Item("DefAmt"), False, False)
                                    mycheck = True
                                End If
                            End If
                            tboff.DefaultView.RowFilter = ""
                        End If
                    End If
                End If
            Next
        Else
            For i = 0 To tbd.Rows.Count - 1
                If tbd.Rows(i).Item("C07").ToString.Trim = "" Then
                    ' Rows in the second table are also skipped when C17 holds any text.
                    If Not (tbd.Rows(i).Item("C17").ToString.Trim <> "" _
                    Or InStr_fw(tbd.Rows(i).Item("C11").ToString.Trim, pub_加購品) <> 0 _
                    Or InStr_fw(tbd.Rows(i).Item("C11").ToString.Trim, pub_贈品) <> 0 _
                    Or InStr_fw(tbd.Rows(i).Item("C11").ToString.Trim, pub_手動折扣) <> 0) Then
                        '判斷折扣附加
                        Dim flgAdd As Boolean = True
                        If tbd.Columns.IndexOf("DisType") > 0 Then
                            If Trim(tbd.Rows(i).Item("DisType")) <> "" Then
                                flgAdd = False
                            End If
                        End If
                        If flgAdd Then
                            tboff.DefaultView.RowFilter = "A02='" + tbd.Rows(i).Item("kindid").ToString.Trim + "'"

                            tboff.DefaultView.Sort = "C01 "

                            If tboff.DefaultView.Count Then
                                If tbd.Rows(i).Item("C06").ToString.Trim = "100" Then
                                    tbd.Rows(i).Item("C06") = tboff.DefaultView.Item(0)("C01").ToString
                                    ' C04 is scaled by the rate without RoundS here, unlike the
                                    ' promotion path in Kindofftable.
                                    tbd.Rows(i).Item("C04") = tbd.Rows(i).Item("C04") * tbd.Rows(i).Item("C06") / 100
                                    tbd.Rows(i).Item("C11") = tbd.Rows(i).Item("C01Name") & " " & tboff.DefaultView.Item(0)("ps1").ToString & " 原單價: " & FormatRound(tbd.Rows(i).Item("DefAmt").ToString, False, False)
                                    mycheck = True
                                End If
                            End If
                            tboff.DefaultView.RowFilter = ""
                        End If
                    End If
                End If
            Next

        End If

        If mycheck Then
            Return True
        Else
            Return False
        End If

    End Function

End Module
