' Loads the grids of an invoice form from SQL. ShowGrid1 builds one SELECT over TBB009 joined to
' TBA037 and TBA106. Its invoice columns come from blanks and customer fields when ComboC10 is
' "0", or from the TBINVO rows linked by TBINVO.C17 = A01 when it is "Y". The result is filtered
' and sorted through its DataView, copied into mydt, adjusted row by row, and DataGridView1's
' columns are then set up by position. SqlInList builds the IN lists used by both queries, and
' getGrid2Data loads the line items of the orders in strOrderA01 into mydt2 and empties mydt3.
' Every query runs through AdoConn1's single command and adapter.
Imports DorroVia.Fun_Days

Partial Public Class frmDSInvoiceBatch
    Inherits System.Windows.Forms.Form

    '-- DataGridView1 欄位索引

    Private Sub ShowGrid1()
        Dim strSQL_WHERE As New System.Text.StringBuilder
        Dim masterdt As New DataTable

        ' sbGrid1Hand is a field, so it is cleared first; otherwise a second call would append to
        ' the previous query.
        sbGrid1Hand.Clear()
        ' Column order matters because the grid setup below addresses columns by index. For modes
        ' "0" and "Y" the order is 0 ck, 1 A01, 2 C01, 3 WHIDName, 4 C31, 5 C32, 6 CTotal, 7 Cday,
        ' 8 CName, 9 CPhone, 16 CK3 and 18 Eflag.
        sbGrid1Hand.AppendLine("Select 0 as ck,rtrim(a.A01) as A01,a.C01+' '+a.C02 as C01")
        sbGrid1Hand.AppendLine(",c.C01 as WHIDName")
        sbGrid1Hand.AppendLine(",a.C31,a.C32,a.C31+a.C32 as CTotal,")

        If ComboC10.SelectedValue.ToString.Trim = "0" Then
            ' In mode "0", Cday is the SqlInsert literal of Cdays(), so every row shows the same
            ' value, and C09 and C19 are blank.
            sbGrid1Hand.AppendLine(SqlInsert(Cdays(), False) & " as Cday,")
            sbGrid1Hand.AppendLine("b.C02 as CName,")
            ' CPhone falls back in order: b.C08 when not empty, else b.C09 when not empty, else
            ' b.C07.
            sbGrid1Hand.AppendLine(Ft_IIF("b.C08=''", Ft_IIF("b.C09=''", "b.C07", "b.C09"), "b.C08") & " as CPhone,")
            sbGrid1Hand.AppendLine("b.C44,b.C43,'' as C09,")
            sbGrid1Hand.AppendLine("'' as C19,")

        ElseIf ComboC10.SelectedValue.ToString.Trim = "Y" Then
            ' In mode "Y", each invoice column is its own top 1 subquery over the TBINVO rows
            ' whose C17 is this A01 and whose C10 is 'Y'.
            sbGrid1Hand.AppendLine("(select top 1 e.C01 from TBINVO e where e.c17 = a.A01 and e.c10='Y') as Cday,")
            sbGrid1Hand.AppendLine("b.C02 as CName,")

            sbGrid1Hand.AppendLine(Ft_IIF("b.C08=''", Ft_IIF("b.C09=''", "b.C07", "b.C09"), "b.C08") & " as CPhone,")

            sbGrid1Hand.AppendLine("(select top 1 c.C02 from TBINVO C where c.c17 = a.A01 and c.c10='Y') as C44,")
            sbGrid1Hand.AppendLine("(select top 1 d.C03 from TBINVO d where d.c17 = a.A01 and d.c10='Y') as C43,")
            sbGrid1Hand.AppendLine("(select top 1 " & Ft_IIF_Isnull("E.C09", "''") & " from TBINVO E where E.c17 = a.A01 and e.c10='Y') as C09,")
            If txtKW.Text.Trim <> "" Then
                ' With a keyword, the C19 subquery also accepts TBINVO rows whose own A01 matches
                ' it, through the "or (" part closed by the ")" after Ft_Like.
                sbGrid1Hand.AppendLine("(select top 1 " & Ft_IIF_Isnull("E.C19", "''") & " from TBINVO E where (E.c17 = a.A01 and e.c10='Y') " & Ft_Like("or (", "e.A01", txtKW.Text) & ")) as C19,")
            Else
                sbGrid1Hand.AppendLine("(select top 1 " & Ft_IIF_Isnull("E.C19", "''") & " from TBINVO E where E.c17 = a.A01 and e.c10='Y') as C19,")
            End If


        End If

        ' Istate gives '未開立' when no TBINVO row has C17 = A01. Otherwise it gives '已開立' when
        ' max(C10) is 'Y', else '已作廢'. The RowFilter step below compares against these exact
        ' strings.
        sbGrid1Hand.AppendLine(Ft_IIF("(select count(x.A01) from TBINVO x where x.c17 = a.A01) <> 0",
                                      Ft_IIF("(select max(x.C10) from TBINVO x where x.c17 = a.A01 ) = 'Y'", "'已開立'", "'已作廢'"), "'未開立'") & " as Istate")

        ' CK2 and CK3 start as one constant for every row, taken from PuC279 and PuC278; CK3 is
        ' then adjusted per row after loading.
        If PuC279 = "A" Then
            sbGrid1Hand.AppendLine(",1 as CK2")
        Else
            sbGrid1Hand.AppendLine(",0 as CK2")
        End If
        If PuC278 = "A" Then
            sbGrid1Hand.AppendLine(",1 as CK3")
        Else
            sbGrid1Hand.AppendLine(",0 as CK3")
        End If
        sbGrid1Hand.AppendLine(",b.C14 as Email,b.C20+' '+b.C59 as Eflag,a.C04,")
        sbGrid1Hand.AppendLine("(select top 1 x.C11 from TBINVO x where x.c17 = a.A01 and x.C10='Y') as CprnType,")
        sbGrid1Hand.AppendLine("(select top 1 x.C22 from TBINVO x where x.c17 = a.A01 and x.C10='Y')+(select top 1 x.C20 from TBINVO x where x.c17 = a.A01 and x.C10='Y') as CgetMail")
        sbGrid1Hand.AppendLine(",a.C43 as WHID")
        ' INOrderBy defaults to 99999 so that, with sort option 5, rows not listed in my_銷售單號_in
        ' come after the listed ones.
        sbGrid1Hand.AppendLine(",99999 as INOrderBy")
        sbGrid1Hand.AppendLine("from ((TBB009 a left join TBA037 b on a.C04=b.A01) ")
        sbGrid1Hand.AppendLine("left join TBA106 c on a.C43=c.A01)")
        sbGrid1Hand.AppendLine("where 1=1 ")

        strSQL_WHERE.Clear()
        If my_銷售單號_in.Trim <> "" Then
            ' Quotes are removed from each ID before SqlInsert, so 'S1','S2' and S1,S2 give the
            ' same IN list.
            strSQL_WHERE.AppendLine(" and a.A01 in (" & SqlInList(Split(my_銷售單號_in, ","), True) & ")")
        End If
        If txtKW.Text.Trim <> "" Then
            ' The six keyword tests form one parenthesized OR group, opened by "and(" and closed
            ' after a.C03, so together they combine with the other filters by AND.
            strSQL_WHERE.AppendLine(Ft_Like("and(", "b.C02", txtKW.Text))
            strSQL_WHERE.AppendLine(Ft_Like("or", "b.C08", txtKW.Text))
            strSQL_WHERE.AppendLine(Ft_Like("or", "b.C09", txtKW.Text))
            strSQL_WHERE.AppendLine(Ft_Like("or", "b.C07", txtKW.Text))
            strSQL_WHERE.AppendLine(Ft_Like("or", "a.A01", txtKW.Text))
            strSQL_WHERE.AppendLine(Ft_Like("or", "a.C03", txtKW.Text) & ")")
        End If

        ' The C01 range is always applied, with both bounds inclusive under BETWEEN.
        strSQL_WHERE.AppendLine(String.Format(" and a.C01 between {0} and {1}", SqlInsert(TxtC01L.Text, False), SqlInsert(TxtC01R.Text, False)))

        If Trim(ComboC43.SelectedValue) <> "" Then
            strSQL_WHERE.AppendLine(String.Format(" and a.C43={0}", SqlInsert(ComboC43.SelectedValue, False)))
        End If

        If ComboC10.SelectedValue.ToString.Trim = "0" Then
            ' Mode "0" lists only rows whose a.C32 is above zero.
            strSQL_WHERE.AppendLine(" and a.C32>0")
        End If

        mydt.Clear()
        masterdt.Clear()
        ' Every WHERE part starts with "and", so it can follow "where 1=1" in any combination.
        AdoConn1.objCmd.CommandText = sbGrid1Hand.ToString & strSQL_WHERE.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(masterdt)
        ' The key on A01 lets sort option 5 find rows with Rows.Find. Setting it requires every
        ' A01 in the query result to be unique.
        masterdt.PrimaryKey = {masterdt.Columns("A01")}

        '### 再過濾一次
        masterdt.DefaultView.RowFilter = ""
        '### 送出一般發票
        If ComboC10.SelectedValue.ToString.Trim = "0" Then
            ' In mode "0", an empty ComboC101 keeps both '未開立' and '已作廢' rows, "0" keeps only
            ' '未開立' and "N" keeps only '已作廢'. Any other value leaves the filter empty.
            If ComboC101.SelectedValue.ToString.Trim = "" Then
                masterdt.DefaultView.RowFilter = " Istate <> '已開立'"
            ElseIf ComboC101.SelectedValue.ToString.Trim = "0" Then
                masterdt.DefaultView.RowFilter = " Istate = '未開立'"
            ElseIf ComboC101.SelectedValue.ToString.Trim = "N" Then
                masterdt.DefaultView.RowFilter = " Istate = '已作廢'"
            End If
        ElseIf ComboC10.SelectedValue.ToString.Trim = "Y" Then
            ' Mode "Y" keeps only issued rows; TxtC19 narrows them to a C19 substring, with single
            ' quotes doubled for the filter expression.
            If TxtC19.Text.Trim = "" Then
                masterdt.DefaultView.RowFilter = " Istate = '已開立'"
            Else
                masterdt.DefaultView.RowFilter = " Istate = '已開立' and C19 like '%" & TxtC19.Text.Replace("'", "''") & "%'"
            End If
        End If

        '### 資料排序
        Select Case ComboBoxSN.SelectedValue
            Case "0"
                ' lkSort.Tag is appended after the sort column for options 0 to 4, and option 4
                ' breaks ties on A01.
                masterdt.DefaultView.Sort = "C01 " & lkSort.Tag
            Case "1"
                masterdt.DefaultView.Sort = "A01 " & lkSort.Tag
            Case "2"
                masterdt.DefaultView.Sort = "CTotal " & lkSort.Tag
            Case "3"
                masterdt.DefaultView.Sort = "C19 " & lkSort.Tag
            Case "4"
                masterdt.DefaultView.Sort = "C04 " & lkSort.Tag & ",A01"
            Case "5"

                '----- 依銷售單號
                If my_銷售單號_in.Trim <> "" Then  '# 勾選出庫資料
                    ' Option 5 keeps the order of my_銷售單號_in by storing each ID's position in
                    ' INOrderBy. For example, 'S7','S3' gives S7 the value 0 and S3 the value 1.
                    ' An ID with no row gives IndexOf(Nothing) = -1 and is skipped. When the list
                    ' is empty, option 5 leaves the view unsorted.
                    Dim arrDT() As String = Split(my_銷售單號_in, ",")
                    Dim strIDField As String = ""
                    Dim inti As Integer = 0

                    For i As Integer = 0 To arrDT.Length - 1
                        strIDField = Trim(arrDT(i))
                        strIDField = strIDField.Replace("'", "")
                        inti = masterdt.Rows.IndexOf(masterdt.Rows.Find(New Object() {strIDField.Trim}))
                        If inti >= 0 Then
                            masterdt.Rows(inti)("INOrderBy") = i + 0
                        End If
                    Next

                    masterdt.DefaultView.Sort = "INOrderBy"
                End If
        End Select

        '-- DataView 轉 DataTable
        mydt = masterdt.DefaultView.ToTable
        ' ToTable copies only the rows that pass the filter, in view order, so mydt row indexes
        ' match the grid rows. The key is set on this copy so A01 lookups work on mydt.
        mydt.PrimaryKey = {mydt.Columns("A01")}

        '-- 更改列印方式
        If ComboC10.SelectedValue.ToString.Trim = "Y" Then
            ' Mode "Y" replaces print type codes 1 to 6 with display labels; any other value stays
            ' as loaded.
            Dim str As String
            For i As Integer = 0 To mydt.Rows.Count - 1
                str = Trim(mydt.Rows(i)("CprnType"))
                Select Case str
                    Case "1"
                        mydt.Rows(i)("CprnType") = "列印"
                    Case "2"
                        mydt.Rows(i)("CprnType") = "eMail"
                    Case "3"
                        mydt.Rows(i)("CprnType") = "手機載具"
                    Case "4"
                        mydt.Rows(i)("CprnType") = "捐贈碼"
                    Case "5"
                        mydt.Rows(i)("CprnType") = "自然人"
                    Case "6"
                        mydt.Rows(i)("CprnType") = "會員載具"
                End Select
            Next
        End If


        ' ResetBindings(False) makes controls bound to myRS reread the new list.
        myRS.DataSource = mydt

        myRS.ResetBindings(False)

        '### 系統參數仍使用的整合EINV賣減或是組合發票模式 ->自動勾選合併開票合新增發票"列印"欄位，因後續會讀取，故直接勾選
        If PuC278 = "A" Then
            ' Every CK3 started at 1 in this branch, so after the loop CK3 is 1 exactly when Email
            ' is not blank.
            For i As Integer = 0 To mydt.Rows.Count - 1
                If Trim(mydt.Rows(i)("CK3")) = "1" AndAlso Trim(mydt.Rows(i)("Email")) = "" Then
                    mydt.Rows(i)("CK3") = "0"
                End If
            Next
        Else '-- 整合EINV一行一票、廠區別拆票模式
            ' Every CK3 started at 0 in this branch, so it becomes 1 only when both C43 and Email
            ' are not blank. The change shows in the grid because it edits the bound table.
            For i As Integer = 0 To mydt.Rows.Count - 1
                If Trim(mydt.Rows(i)("CK3")) = "0" AndAlso (Trim(mydt.Rows(i)("C43")) <> "" And Trim(mydt.Rows(i)("Email")) <> "") Then
                    mydt.Rows(i)("CK3") = "1"
                End If
            Next
        End If

        ' The grid binds directly to mydt, the same table myRS holds.
        DataGridView1.DataSource = myRS.DataSource


        With DataGridView1
            .RowHeadersWidth = 25
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(GC44).Width = "200"
            .Columns(GC43).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(GC09).Width = "200"

            .Columns(GC19).Width = "100"
            .Columns(GEmail).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(GC04).Visible = False

            .Columns(GCprnType).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(GCgetMail).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(GCprnType).Visible = False 'CprnType,
            .Columns(GCgetMail).Visible = False 'CgetMail
            .Columns(GWHID).Visible = False 'WHID

            ' WHIDName (column 3) is shown only when ComboC43 has no selection, because a
            ' selection limits every row to one a.C43.
            If Trim(ComboC43.SelectedValue) = "" Then
                .Columns(3).Visible = True
            Else
                .Columns(3).Visible = False
            End If

            '### 凍結欄位
            .Columns(0).Frozen = True
            .Columns(1).Frozen = True
            .Columns(2).Frozen = True

            '### 預設隱藏發票欄位(是否開立發票Combobox資料為「未開立」才顯示)
            Select Case PuC111
                ' "C" shows C19 and hides CK2, CK3 (column 16) and Email. "E", "F" and "H" hide
                ' Cday (column 7); in mode "0" they show CK2 (except for "H"), CK3 and Email,
                ' otherwise C19, CprnType and CgetMail. Any other PuC111 hides C19, CK2, CK3 and
                ' Email.
                Case "C"
                    .Columns(GC19).Visible = True
                    .Columns(GK2).Visible = False
                    .Columns(16).Visible = False '郵件
                    .Columns(GEmail).Visible = False
                Case "E", "F", "H" '民國
                    .Columns(7).Visible = False
                    If ComboC10.SelectedValue = "0" Then
                        If PuC111 = "H" Then
                            .Columns(GK2).Visible = False
                        Else
                            .Columns(GK2).Visible = True
                        End If

                        .Columns(16).Visible = True '郵件
                        .Columns(GEmail).Visible = True
                        .Columns(GC19).Visible = False
                        .Columns(GCprnType).Visible = False
                        .Columns(GCgetMail).Visible = False
                    Else
                        .Columns(GK2).Visible = False
                        .Columns(16).Visible = False '郵件
                        .Columns(GEmail).Visible = False
                        .Columns(GC19).Visible = True
                        .Columns(GCprnType).Visible = True
                        .Columns(GCgetMail).Visible = True

                    End If
                Case Else
                    .Columns(GC19).Visible = False
                    .Columns(GK2).Visible = False
                    .Columns(16).Visible = False
                    .Columns(GEmail).Visible = False
            End Select

            Dim strFunSP As String = ""
            Dim WHID_P As String = ""
            Dim strWHID As String = ""
            If myDataFlag = "1" Then
                For i As Integer = 0 To mydt.Rows.Count - 1
                    strFunSP = mydt.Rows(i)(4) & ""
                    WHID_P = mydt.Rows(i)(5) & ""
                    strWHID = mydt.Rows(i)(6) & ""

                    ' Columns 4, 5 and 6 are C31, C32 and CTotal, whatever the variable names say.
                    ' When any of them has a fraction and PuC761 is "A", CTotal and C31 are
                    ' rounded to zero places and C32 becomes their difference, so the three still
                    ' add up. For example, 95.24, 4.76, 100 becomes 95, 5, 100.
                    If (CDBL_X(strFunSP) - CInt(CDBL_X(strFunSP))) = 0 And (CDBL_X(WHID_P) - CInt(CDBL_X(WHID_P))) = 0 And (CDBL_X(strWHID) - CInt(CDBL_X(strWHID))) = 0 Then
                    Else
                        If PuC761 = "A" Then
                            strWHID = RoundS(CDBL_X(strWHID), 0).ToString
                            strFunSP = RoundS(CDBL_X(strFunSP), 0).ToString
                            WHID_P = CInt(strWHID) - CInt(strFunSP).ToString
                            mydt.Rows(i)(4) = strFunSP
                            mydt.Rows(i)(5) = WHID_P
                            mydt.Rows(i)(6) = strWHID
                        End If
                    End If
                Next
            End If


            For i = 0 To .ColumnCount - 1
                '設定不可以排序(點欄位標題的時候會根據欄位排序資料，但是這樣會改變 DataTable 中資料列的順序，造成資料不對應
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable

                ' Columns 4 to 6 get the numeric format and right alignment. GC44 through GC19,
                ' GEmail and column 18 (Eflag) go on to the lock check, and all other columns keep
                ' their defaults. Select Case takes the first match, so 4 to 6 never reach the
                ' lock check.
                Select Case i
                    Case 4, 5, 6 '加總資料欄位
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Continue For
                    Case GC44 To GC19, GEmail, 18
                    Case Else
                        Continue For
                End Select

                ' With myDataFlag "1" these columns are editable, except C19 when PuC111 is "E" or
                ' "F"; otherwise all of them are read-only in LockColor.
                If myDataFlag = "1" Then
                    If (i = GC19 And (PuC111 = "E" Or PuC111 = "F")) Then
                        .Columns(i).DefaultCellStyle.BackColor = LockColor
                        .Columns(i).DefaultCellStyle.SelectionBackColor = LockColor
                        .Columns(i).ReadOnly = True
                    Else
                        .Columns(i).DefaultCellStyle.BackColor = UnLockColor
                        .Columns(i).DefaultCellStyle.SelectionBackColor = UnLockColor
                        .Columns(i).ReadOnly = False
                    End If
                Else
                    .Columns(i).DefaultCellStyle.BackColor = LockColor
                    .Columns(i).DefaultCellStyle.SelectionBackColor = LockColor
                    .Columns(i).ReadOnly = True
                End If

            Next
        End With

        ' The count is taken from mydt, so it counts only the rows left after the DataView filter.
        lblCount.Text = fw("共 " & mydt.Rows.Count & " 筆")


    End Sub
    ''' <summary>
    ''' Joins each ID's SqlInsert result with commas to form the body of an IN list. With
    ''' blnStripQuote, each ID is first trimmed and its single quotes removed. An empty array gives
    ''' an empty string.
    ''' </summary>
    Private Function SqlInList(ByVal arrID() As String, ByVal blnStripQuote As Boolean) As String
        Dim sbIn As New System.Text.StringBuilder
        For Each strID As String In arrID
            If blnStripQuote Then
                strID = Trim(strID).Replace("'", "")
            End If
            If sbIn.Length > 0 Then sbIn.Append(",")
            sbIn.Append(SqlInsert(strID, False))
        Next
        Return sbIn.ToString
    End Function

    ''' <summary>
    ''' Loads the line items of the orders in strOrderA01 into mydt2, choosing the source by the
    ''' same ComboC10 mode as ShowGrid1.
    ''' </summary>
    Private Sub getGrid2Data()
        Dim strSQL As String = ""
        Dim strInA01 As String = ""
        If ComboC10.SelectedValue.ToString.Trim = "0" Then
            ' strOrderA01 is expected to end with ',' (three characters), which Left drops before
            ' the split on ','. For example, S1','S2',' yields S1 and S2. It must hold at least
            ' three characters, since Strings.Left raises an exception for a negative length.
            strInA01 = SqlInList(Split(Strings.Left(strOrderA01, Len(strOrderA01) - 3), "','"), False)
            ' Mode "0" unions five sources with the same eight columns. TBB010 items count as 'A',
            ' with quantity 1 when C22 is 0, excluding rows with a non-empty C24 and the PuPOS維修品
            ' and PuPOS租借品 codes. TBB011 rows with blank C17 and all TBB011GR rows count as 'B'.
            ' Non-zero TBB009 C36 and C35 add 'D1' '運費' and 'D2' '總額折扣' lines.
            strSQL = " select a.A01 as 銷售單號,'A' as 項目類別代碼,a.C01 as 項目代碼,b.C01 as 項目名稱,"

            strSQL = strSQL & Ft_IIF("a.C22=0", "1", "a.C22") & " as 數量,a.C03 as 金額,'' as free,a.C02 as 單價 "
            strSQL += " from TBB010 a,TBA015 b "
            strSQL += " where a.c01=b.A01 and a.C24='' "
            strSQL += String.Format(" and a.C01<>{0}", SqlInsert(PuPOS維修品, False))
            strSQL += String.Format(" and a.C01<>{0}", SqlInsert(PuPOS租借品, False))
            strSQL += " and  a.A01 in (" & strInA01 & ") "
            strSQL += " union All  select a.A01 as 銷售單號,'B' as 項目類別代碼,a.C01 as 項目代碼,b.C01 as 項目名稱,a.c02 as 數量,a.C04 as 金額,b.C59 as free,a.C03 as 單價  from TBB011 a ,TBA011 b where a.c01=b.A01 and a.C17='' "
            strSQL += " and  a.A01 in (" & strInA01 & ") "
            strSQL += " union All  select a.A01 as 銷售單號,'B' as 項目類別代碼,a.C01 as 項目代碼,b.C01 as 項目名稱,a.c02 as 數量,a.C04 as 金額,b.C59 as free,a.C03 as 單價  from TBB011GR a ,TBA011 b where a.c01=b.A01 "
            strSQL += " and  a.A01 in (" & strInA01 & ") "
            strSQL = strSQL & " union All  select a.A01 as 銷售單號,'D' as 項目類別代碼,'D1' as 項目代碼,'運費' as 項目名稱,1 as 數量,a.C36 as 金額,'' as free,a.C36 as 單價  from TBB009 a where a.C36<>0 and a.A01 in (" & strInA01 & ") "
            strSQL = strSQL & " union All  select a.A01 as 銷售單號,'D' as 項目類別代碼,'D2' as 項目代碼,'總額折扣' as 項目名稱,1 as 數量,a.C35 as 金額,'' as free,a.C35 as 單價  from TBB009 a  where a.C35<>0 and a.A01 in (" & strInA01 & ") "
        ElseIf ComboC10.SelectedValue.ToString.Trim = "Y" Then
            strInA01 = SqlInList(Split(Strings.Left(strOrderA01, Len(strOrderA01) - 3), "','"), False)
            ' Mode "Y" reads the stored TBINVOD lines of issued TBINVO invoices whose C17 is
            ' listed; 單價 is always 0 here.
            strSQL = " select b.C17 as 銷售單號,a.C01 as 項目類別代碼,a.C02 as 項目代碼,a.C03 as 項目名稱, a.C04 as 數量,a.C05 as 金額,'' as free,0 as 單價 from TBINVOD a,TBINVO b where a.A01=b.A01 and b.C10='Y'"
            strSQL = strSQL & " and b.C17 in (" & strInA01 & ") "
        End If
        ' mydt2 is cleared before Fill so no rows from an earlier call remain alongside the new
        ' ones.
        mydt2.Clear()

        AdoConn1.objCmd.CommandText = strSQL
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt2)

        mydt3.Clear()
    End Sub

End Class
