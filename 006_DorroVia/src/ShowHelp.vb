' Two lookup helpers for forms. SelectDate picks a starting date, opens a UseDate picker with it
' and the caller's value, then returns whatever he holds afterwards: as is when it is blank or the
' underscore placeholder, otherwise reformatted to yyyy/MM/dd. GetHelp maps a lookup key (cIn) to
' a window title, column headers, per-column value-type flags and a SQL statement. It passes them
' to frmPosHelp for the POS-style keys and to sHelp for all others. From the filled result array
' it builds a return string chosen by cOut, joining columns with "|_|". When the dialog reports no
' pick, it returns cData1 unchanged.
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Module ShowHelp
    ''' <summary>
    ''' 此函式用來呼叫單據專屬的 查詢視窗
    ''' </summary>
    Public Function SelectDate(Optional ByVal cYmd As String = "", Optional ByVal strUser As String = "", Optional OpCancelVs As Boolean = False, Optional ByRef le勾選整批 As Boolean = False, Optional ByRef leX As Boolean = False) As String
        'leX 代表按下叉叉 不執行
        'le勾選整批 代表只顯示卡況卡告警燈
        Dim he As String = cYmd
        ' Date the picker opens on; it is always a yyyy/MM/dd string, while he keeps the caller's
        ' raw value.
        Dim cKeyIn As String
        Try
            ' Only a 10-character string that also parses as a date becomes the starting date. A
            ' shorter form such as "yyyy-M-d", or any 10-character non-date, falls back to
            ' Fun_Days.Cdays formatted the same way.
            If Len(cYmd) = 10 Then
                If IsDate(cYmd) Then
                    ' cYmd is reformatted here, but he still holds the original text, so if the
                    ' picker leaves he untouched the second Try below reformats that raw input.
                    cYmd = Fun_Days.FormatDay(cYmd, "yyyy/MM/dd")
                    cKeyIn = cYmd
                Else
                    cKeyIn = Fun_Days.FormatDay(Fun_Days.Cdays, "yyyy/MM/dd")
                End If
            Else
                cKeyIn = Fun_Days.FormatDay(Fun_Days.Cdays, "yyyy/MM/dd")
            End If
            Dim br As New UseDate
            ' The Boolean result is copied into the ByRef leX, which per the note above means the
            ' close button was pressed, so callers must check leX and not just the returned
            ' string.
            Dim bo As Boolean = br.SelectFormDate(cKeyIn, he, strUser, OpCancelVs, le勾選整批)
            leX = bo
            ' The form is closed and disposed only after its result is read. Any exception in this
            ' block is swallowed, which leaves leX at its incoming value and he at the caller's
            ' input.
            br.Close()
            br.Dispose()
        Catch ex As Exception

        End Try
        Try

            ' Dashes are turned into slashes first, so a dash placeholder "____-__-__" becomes
            ' "____/__/__" and matches the check below, and dash dates reach FormatDay in one
            ' shape.
            he = he.Replace("-", "/")
            ' The all-underscore placeholder and a blank value are returned unformatted, since
            ' formatting them as dates would fail or give a wrong value.
            If he = "____/__/__" Or he.Trim = "" Then
                SelectDate = he
            Else
                SelectDate = Fun_Days.FormatDay(he, "yyyy/MM/dd")
            End If
        Catch ex As Exception
            ' If FormatDay throws, the dash-to-slash text is returned as it stands instead of
            ' raising to the caller.
            SelectDate = he
        End Try
    End Function
    Public Function GetHelp(cIn As String, cOut As String, Optional cData1 As String = "", Optional cData2 As String = "", Optional cData3 As String = "" _
                                               , Optional cData4 As String = "", Optional staffin As Boolean = True, Optional ByRef combohouse As ComboBox = Nothing, Optional form_name As String = "", Optional cusid As String = "")

        ' The three arrays are always ReDim'd to the same upper bound N per lookup. Index 0 is
        ' never used, so slots 1..N line up with result columns 1..N.
        Dim cHeadName() As String = Nothing
        ' Per-column flags passed to the dialog; "Y" and "N" are set on amount and count columns,
        ' and unset slots stay Nothing.
        Dim cValueType() As String = Nothing
        Dim cResultArray() As String = Nothing
        Dim cSqlCommand As String = ""
        Dim cTitle As String = ""
        Dim cReturnString As String = ""
        ' Column list shared by every SELECT of lookup "1", so the union branches below return
        ' matching columns.
        Dim cValue As String = ""
        ' True when the help dialog reports a row was chosen; it decides between building a result
        ' and echoing cData1.
        Dim lef As Boolean
        ' An unmatched cIn leaves the arrays as Nothing and the SQL and title empty, and these
        ' still go to sHelp.gHelp.
        Select Case cIn''11.4
            Case "1", "1UN"
                ReDim cHeadName(3)
                ReDim cValueType(3)
                ReDim cResultArray(3)
                cTitle = "人員資料"
                cHeadName(1) = "員工碼"
                cHeadName(2) = "顯示名稱"
                cHeadName(3) = "真實姓名"
                'cValue 是一個字串,列出本查詢視窗可以回傳變數內容 COL1,COL2...COL8
                cValue = "a.A01,a.C02 as C01,a.C26 as C02"
                '16.11.13 add 人員顯示要多判斷據點
                '加入判斷據點
                Dim lex As Boolean = False
                Dim strhous As String = ""
                ' Both statements after the colon belong to the Else, so with no combo box strhous
                ' is "" and lex stays False. Otherwise lex comes from Fun_App.ck_tba007wh and
                ' strhous takes the selected value, with & "" turning Nothing into "".
                If combohouse Is Nothing Then strhous = "" Else lex = Fun_App.ck_tba007wh(combohouse.SelectedValue & "") : strhous = combohouse.SelectedValue & ""
                ' The inner join on TBA007WH, limiting staff to the chosen warehouse, applies only
                ' when lex is True and a warehouse value is present; every other path lists all of
                ' TBA007.
                If lex Then
                    If strhous.Trim = "" Then
                        cSqlCommand = "select " & cValue & " from TBA007 a where 1=1"
                    Else
                        If strhous.Trim <> "" Then
                            cSqlCommand = "select " & cValue & " from TBA007 a inner join TBA007WH b on a.A01=b.A02 where b.A01 ='" & Replace(strhous, "'", "''") & "'"
                        Else
                            cSqlCommand = "select " & cValue & " from TBA007 a where 1=1"
                        End If
                    End If
                Else
                    cSqlCommand = "select " & cValue & " from TBA007 a where 1=1"
                End If
                ' staffin True keeps rows with empty C22, False keeps rows with non-empty C22.
                ' Both add a prefix match on A01 with quotes doubled, so cData1 "O'B" becomes like
                ' 'O''B%'.
                If staffin = True Then
                    cSqlCommand += " and a.C22='' and  a.A01 like '" & Replace(cData1, "'", "''") & "%' "
                Else
                    cSqlCommand += " and a.C22<>'' and  a.A01 like '" & Replace(cData1, "'", "''") & "%' "
                End If
                ''增加聯集客戶資料 18.07.19,但條件要是判斷過據點的使用者
                ''union 客戶
                If cusid <> "" And lex Then
                    cSqlCommand = cSqlCommand + " union "
                    cSqlCommand = cSqlCommand + " select " & cValue & " from TBA007 a inner join TBA037 b on a.A01=b.C24 where b.A01 ='" & Replace(cusid.Trim, "'", "''") & "'"
                End If
                ' A non-empty cData2 adds one row with empty A01 labelled 清除選擇. Top 1 from TBA007
                ' yields that row only when TBA007 has any row, and union all keeps it from being
                ' merged away.
                If cData2.Trim() <> "" Then
                    cSqlCommand += " union all"
                    cSqlCommand += " select Top 1 '' as A01,'清除選擇' as C01,'清除選擇' as C02 from TBA007 a"
                End If
                ' The ORDER BY sorts the whole union, so the empty-key clear row sorts ahead of
                ' real staff codes.
                cSqlCommand += " order by a.A01"
            Case "3"
                ReDim cHeadName(2)
                ReDim cValueType(2)
                ReDim cResultArray(2)
                cTitle = "廠商資料查詢"
                cHeadName(1) = "廠商代號"
                cHeadName(2) = "廠商名稱"
                ' A blank cData1 lists every vendor; otherwise only codes starting with cData1.
                If Fun_App10.Trim(cData1) = "" Then
                    cSqlCommand = "select A01,C02 from TBA006 order by 1"
                Else
                    cSqlCommand = "select A01,C02 from TBA006 where A01 like '" & Replace(cData1, "'", "''") & "%' order by 1"
                End If
            Case "4"
                ReDim cHeadName(3)
                ReDim cValueType(3)
                ReDim cResultArray(3)
                cTitle = "收款方式"
                cHeadName(1) = "方式代號"
                cHeadName(2) = "方式名稱"
                cHeadName(3) = "自動沖帳"
                ' Code 00004 is shown only when PuC140 is "B" and form_name is not frmDailySale. A
                ' blank form_name or any other form keeps it, and any other PuC140 value removes
                ' it.
                If Fun_Days.PuC140 = "B" Then
                    '20210304 因為之前的版本並沒有法退至儲值這個收銀方式，所以現階段只有部分客戶用到。
                    If form_name <> "" Then
                        If form_name = "frmDailySale" Then '20210422 因為只要是key銷售退貨的就不可以退至儲值，得濾掉
                            cSqlCommand = " select A01,C01,C02 from TBB009AC where A01 <> '00004'"
                        Else
                            cSqlCommand = " select A01,C01,C02 from TBB009AC where 1=1"
                        End If

                    Else
                        cSqlCommand = " select A01,C01,C02 from TBB009AC where 1=1"
                    End If
                Else
                    cSqlCommand = " select A01,C01,C02 from TBB009AC where A01 <> '00004'"
                End If
                ' Methods flagged C03 = 'Y' are always dropped, whichever branch built the query.
                cSqlCommand += " and C03<>'Y' "
                If cData1.Trim <> "" Then
                    ' cData1 names one method code to leave out, such as the one already chosen on
                    ' the form.
                    cSqlCommand += String.Format(" and A01<>'{0}'", cData1.Replace("'", "''"))
                End If
                If cData2.Trim <> "" Then
                    ' cData2 is inserted into NOT IN as given, so callers must pass an already
                    ' quoted, comma-separated list such as '00001','00002'.
                    cSqlCommand += String.Format(" and A01 not in ({0})", cData2)
                End If
                cSqlCommand += " order by A01"

            Case "4_1"
                ReDim cHeadName(2)
                ReDim cValueType(2)
                ReDim cResultArray(2)
                cTitle = "付款方式"
                cHeadName(1) = "方式代號"
                cHeadName(2) = "方式名稱"
                '20200513 應退帳款與退至儲值 選項
                cSqlCommand = " select top 1 '00003' as A01,'應退帳款' as C01 from TBB009AC union all select top 1 '00004' as A01,'退至儲值' as C01 from TBB009AC"
            Case "5"
                ReDim cHeadName(2)
                ReDim cValueType(2)
                ReDim cResultArray(2)
                cTitle = "商品資料查詢"
                cHeadName(1) = "商品代號"
                cHeadName(2) = "名稱"
                ' Same prefix rule as the vendor lookup: blank cData1 lists all items, otherwise
                ' A01 must start with it.
                If Fun_App10.Trim(cData1) = "" Then
                    cSqlCommand = "select A01,C01 from TBA011  order by 1"
                Else
                    cSqlCommand = "select A01,C01 from TBA011 Where A01 like '" & Replace(cData1, "'", "''") & "%' order by 1"
                End If
            Case "6"
                ReDim cHeadName(3)
                ReDim cValueType(3)
                ReDim cResultArray(3)
                cTitle = "服務項目查詢"
                cHeadName(1) = "服務代號"
                cHeadName(2) = "簡稱"
                cHeadName(3) = "名稱"
                If Fun_App10.Trim(cData1) = "" Then
                    ' Services whose trimmed C01 is empty are always left out, with or without the
                    ' cData1 prefix filter.
                    cSqlCommand = "select A01,C01,C03 from TBA015 where rtrim(C01) <>'' order by 1"
                Else
                    cSqlCommand = "select A01,C01,C03 from TBA015 Where rtrim(C01) <>'' and A01 like '" & Replace(cData1, "'", "''") & "%' order by 1"
                End If
            Case "TBA032"
                ReDim cHeadName(1)
                ReDim cValueType(1)
                ReDim cResultArray(1)
                cTitle = "券子片語查詢"
                cHeadName(1) = "名稱"
                cSqlCommand = "select C01 from TBA032 order by 1 "
            Case "TBA033"
                ReDim cHeadName(1)
                ReDim cValueType(1)
                ReDim cResultArray(1)
                cTitle = "髮色片語查詢"
                cHeadName(1) = "名稱"
                cSqlCommand = "select C01 from TBA033 order by 1 "
            Case "TBA034"
                ReDim cHeadName(1)
                ReDim cValueType(1)
                ReDim cResultArray(1)
                cTitle = "染劑及數量片語查詢"
                cHeadName(1) = "名稱"
                cSqlCommand = "select C01 from TBA034 order by 1 "
            Case "TBA035"
                ReDim cHeadName(1)
                ReDim cValueType(1)
                ReDim cResultArray(1)
                cTitle = "染髮程序片語查詢"
                cHeadName(1) = "名稱"
                cSqlCommand = "select C01 from TBA035 order by 1 "
            Case "TBA051"
                ReDim cHeadName(4)
                ReDim cValueType(4)
                ReDim cResultArray(4)
                cTitle = "販售 回數券"
                cHeadName(1) = "回數券"
                cHeadName(2) = "名稱"
                cHeadName(3) = "有效天數"
                ' Columns 3 and 4 get value-type flags "N" and "Y"; how the dialog renders them is
                ' up to sHelp.
                cValueType(3) = "N"
                cHeadName(4) = "販售金額"
                cValueType(4) = "Y"
                cSqlCommand = " select A01 ,C01 ,C02 ,C04  from TBA151 where C07<>'N' order by C08,A01"
            Case "PosTBA051"
                ReDim cHeadName(4)
                ReDim cValueType(4)
                ReDim cResultArray(4)
                cTitle = "販售 回數券"
                cHeadName(1) = "回數券"
                cHeadName(2) = "名稱"
                cHeadName(3) = "有效天數"
                cValueType(3) = "N"
                cHeadName(4) = "販售金額"
                cValueType(4) = "Y"

                ' Columns are aliased T1..T5 for frmPosHelp, with T5 always an empty string.
                cSqlCommand = " select A01 as T1,C01 as T2,C02 as T3,C04 as T4 ,'' as T5 from TBA151 " & _
                    " where C07<>'N' order by C08,A01"
            Case "TBB147"
                ReDim cHeadName(5)
                ReDim cValueType(5)
                ReDim cResultArray(5)
                cTitle = "抵扣 回數/提貨 券"
                cHeadName(1) = "券代碼"
                cHeadName(2) = "名稱"
                cHeadName(3) = "次數"
                cValueType(3) = "Y"
                cHeadName(4) = "有效日期"
                cHeadName(5) = "抵扣"
                ' The display name is the TBA151 name wrapped in 「」 followed by the TBA015 service
                ' name, reached through TBA153 on both ticket keys. With SQL Server +
                ' concatenation, a missing joined row leaves the name NULL.
                cSqlCommand = " select a.A02,'「'+d.C01+'」'+c.C01 as TName,a.C03 as Qty,a.C02,a.A03 " & _
                          " from (((TBB147 a " & _
                          " left join TBA153 b on a.A02=b.A01 and a.A03=b.A02) " & _
                          " left join TBA015 c on b.A03=c.A01)" & _
                          " left join TBA151 d on a.A02=d.A01)"
                ' The owner key here comes from cData2, not cData1. Only tickets with C03 above
                ' zero remain, so used-up tickets never appear.
                cSqlCommand = cSqlCommand & " where a.A01='" & Replace(cData2, "'", "''") & "' and a.C03 >0 order by 1 "
            Case "PosTBB147"
                ReDim cHeadName(5)
                ReDim cValueType(5)
                ReDim cResultArray(5)
                cTitle = "抵扣 回數/提貨 券"
                cHeadName(1) = "券代碼"
                cHeadName(2) = "券名稱"
                cHeadName(3) = "次數"
                cValueType(3) = "Y"
                cHeadName(4) = "有效日期"
                cHeadName(5) = "抵扣"
                ' Same query as TBB147 with T1..T5 aliases for the POS dialog. Column 5 (a.A03) is
                ' what "PosTBB147" output returns alongside column 1.
                cSqlCommand = " select a.A02 as T1,'「'+d.C01+'」'+c.C01 as T2,a.C03 as T3,a.C02 as T4,a.A03 as T5" & _
                          " from (((TBB147 a " & _
                          " left join TBA153 b on a.A02=b.A01 and a.A03=b.A02) " & _
                          " left join TBA015 c on b.A03=c.A01)" & _
                          " left join TBA151 d on a.A02=d.A01)"
                cSqlCommand = cSqlCommand & " where a.A01='" & Replace(cData2, "'", "''") & "' and a.C03 >0 order by 1 "

            Case "frmCardOutOption"
                '選擇 轉入科目
                ReDim cHeadName(4)
                ReDim cValueType(4)
                ReDim cResultArray(4)
                cTitle = "科目"
                cHeadName(1) = "代號"
                cHeadName(2) = "名稱"
                cHeadName(3) = "科目碼"
                cHeadName(4) = "名稱"
                cSqlCommand = "Select  a.A01,a.C01,a.C11,b.C01 from TBA015 a " & _
                "left join TBA012 b on a.C11=b.A01 "
                ' Only services not flagged C38 = 'Y' and having a subject code in C11 are listed;
                ' the left join supplies the subject name.
                cSqlCommand += " where a.C38<>'Y' and a.C11<>'' "
                cSqlCommand += " Order by 1"
            Case "TBT001"
                ReDim cHeadName(1)
                ReDim cValueType(1)
                ReDim cResultArray(1)
                cTitle = "預約摘要"
                cHeadName(1) = "預約摘要"
                cSqlCommand = "Select C01 from TBT001 order by 1"

            Case "TBT002"
                ReDim cHeadName(1)
                ReDim cValueType(1)
                ReDim cResultArray(1)
                cTitle = "簡訊摘要"
                cHeadName(1) = "簡訊摘要"
                cSqlCommand = "Select C01 from TBT002 order by 1"

            Case "TBA103"
                ReDim cHeadName(6)
                ReDim cValueType(6)
                ReDim cResultArray(6)
                cTitle = "物流選擇"
                cHeadName(1) = "物流商碼"
                cHeadName(2) = "貨運碼"
                cHeadName(3) = "物流"
                cHeadName(4) = "貨運"
                cHeadName(5) = "收取費用"
                cHeadName(6) = "支付物流商費用"
                cSqlCommand = "Select b.A01,b.A02,a.C01,b.C01,b.C03,b.C02 from TBA103 a "
                cSqlCommand += " inner join TBA104 b on a.A01=b.A01"
                ' Carriers with empty TBA103.C10 and services not flagged TBA104.C06 = 'Y' are
                ' listed.
                cSqlCommand += " where a.C10='' and b.C06<>'Y'"
                cSqlCommand += " order by b.A01,b.A02"
            Case "TBA111"
                ReDim cHeadName(3)
                ReDim cValueType(3)
                ReDim cResultArray(3)
                cTitle = "儲值方案選擇"
                cHeadName(1) = "方案"
                cHeadName(2) = "儲值金額"
                cHeadName(3) = "回饋金額"
                ' Only plans with empty C06 are offered here.
                cSqlCommand = "Select C01,C02,C03 from TBA111 where C06=''"
                cSqlCommand += " order by 1"
            Case "TBA111-1"
                ReDim cHeadName(3)
                ReDim cValueType(3)
                ReDim cResultArray(3)
                cTitle = "儲值方案選擇"
                cHeadName(1) = "方案"
                cHeadName(2) = "儲值金額"
                cHeadName(3) = "回饋金額"

                ' Plans with empty C06 are offered to everyone. Plans with non-empty C06 are added
                ' only when TBA111CUS links them to the customer key in cData1.
                cSqlCommand = " Select C01,C02,C03 from TBA111 where C06=''"
                cSqlCommand += " union all "
                cSqlCommand += " Select C01,C02,C03 from (TBA111 as a inner join TBA111CUS as b " & _
                    "on a.A01=b.A01) where b.A02='" & Replace(cData1, "'", "''") & "'"
                cSqlCommand += " and a.C06<>''"
                cSqlCommand += " order by 1"
            Case "PosTBA111"
                ReDim cHeadName(5)
                ReDim cValueType(5)
                ReDim cResultArray(5)
                cTitle = "儲值方案選擇"
                ' Header slot 1 is left Nothing to match the always-empty T1 column.
                cHeadName(2) = "方案"
                cHeadName(3) = "儲值金額"
                cValueType(3) = "Y"
                cHeadName(4) = "回饋金額"
                cValueType(4) = "Y"

                ' POS form of TBA111: same filter, with blank T1 and T5 around the plan columns.
                cSqlCommand = "Select '' as T1,C01 as T2,C02 as T3,C03 as T4, ''as T5 from TBA111 where C06=''"
                cSqlCommand += " order by 1"
            Case "PosTBA111-1"
                ReDim cHeadName(5)
                ReDim cValueType(5)
                ReDim cResultArray(5)
                cTitle = "儲值方案選擇"
                cHeadName(2) = "方案"
                cHeadName(3) = "儲值金額"
                cValueType(3) = "Y"
                cHeadName(4) = "回饋金額"
                cValueType(4) = "Y"

                ' POS form of TBA111-1: general plans plus the customer-specific plans for cData1.
                cSqlCommand = "Select '' as T1,C01 as T2,C02 as T3,C03 as T4, ''as T5 from TBA111 where C06=''"
                cSqlCommand += " union all"
                cSqlCommand += " Select '' as T1,C01 as T2,C02 as T3,C03 as T4, ''as T5 "
                cSqlCommand += " from (TBA111 As a inner join TBA111CUS As b " & _
                    "On a.A01=b.A01) where b.A02='" & Replace(cData1, "'", "''") & "'"
                cSqlCommand += " and a.C06<>''"
                cSqlCommand += " order by 1"

            Case "TBA116"
                ReDim cHeadName(3)
                ReDim cValueType(3)
                ReDim cResultArray(3)
                cTitle = "幣別選擇"
                cHeadName(1) = "幣別代號"
                cHeadName(2) = "幣別名稱"
                cHeadName(3) = "最後一次匯率"
                cSqlCommand = "Select A01,C01,C05 from TBA116 order by 1"
            Case "TBA106"
                ReDim cHeadName(2)
                ReDim cValueType(2)
                ReDim cResultArray(2)
                cTitle = "據點選擇"
                cHeadName(1) = "代號"
                cHeadName(2) = "據點名稱"
                ' Locations are ordered by C12 first and by code second.
                cSqlCommand = "Select A01,C01 from TBA106 order by C12,A01"
            Case "TBA011PrTy"
                ReDim cHeadName(2)
                ReDim cValueType(2)
                ReDim cResultArray(2)
                cTitle = "顧客身份選擇"
                cHeadName(1) = "顧客身份代號"
                cHeadName(2) = "顧客身份名稱"
                cSqlCommand = "Select A01,C01 from TBA011PrTy order by 1"
            Case "prnCardhankEditDiff"
                ReDim cHeadName(2)
                ReDim cValueType(2)
                ReDim cResultArray(2)
                cTitle = "回數券選擇"
                cHeadName(1) = "代號"
                cHeadName(2) = "名稱"
                ' Codes and names are right-trimmed in SQL, so returned values carry no trailing
                ' padding.
                cSqlCommand = "Select rtrim(A01) as A01,rtrim(C03) as C03 from TBA015 where C11<>''"
            Case "TBB005GS"
                ReDim cHeadName(7)
                ReDim cValueType(7)
                ReDim cResultArray(7)
                cTitle = ""
                ' The title is built from two switches. Both set to "A" gives 批號,有效日選擇, only
                ' PuC842 gives 有效日選擇, and neither gives 選擇.
                If Fun_Days.PuC841 = "A" Then cTitle += "批號"
                If Fun_Days.PuC842 = "A" Then
                    If cTitle.Trim = "" Then
                        cTitle += "有效日"
                    Else
                        cTitle += ",有效日"
                    End If

                End If
                cTitle += "選擇"
                cHeadName(1) = "名稱"
                cHeadName(2) = "據點"
                cHeadName(3) = "批號"
                ' The expiry column header comes from pub_有效日. Slots 5 and 6 (A06, A07) keep no
                ' header.
                cHeadName(4) = pub_有效日
                cHeadName(7) = "庫存"
                cValueType(7) = "Y"
                cSqlCommand = " Select c.C01 as ItemN,b.C01 as WhN,a.A04,a.A05,a.A06,a.A07,a.C01"
                cSqlCommand += " from ((TBB005GS a left join TBA106 b on a.A03=b.A01)"
                cSqlCommand += " left join TBA011 c on a.A01=c.A01)"
                ' cData1 is appended after "where 1=1" as it stands. It must be empty or a ready
                ' SQL condition that starts with " and ".
                cSqlCommand += " where 1=1 " + cData1
                cSqlCommand += " order by a.A05,a.C07,a.C08"
            Case "TBB005GS_POS"
                ReDim cHeadName(8)
                ReDim cValueType(8)
                ReDim cResultArray(8)
                cTitle = ""
                If Fun_Days.PuC841 = "A" Then cTitle += "批號"
                If Fun_Days.PuC842 = "A" Then
                    If cTitle.Trim = "" Then
                        cTitle += "有效日"
                    Else
                        cTitle += ",有效日"
                    End If
                End If
                cTitle += "選擇"
                cHeadName(2) = "名稱"
                cHeadName(3) = "據點"
                cHeadName(4) = "批號"
                cHeadName(5) = pub_有效日
                cHeadName(8) = "庫存"
                cValueType(8) = "Y"
                ' POS form of TBB005GS: a blank T1 shifts every column right by one, so the stock
                ' value sits in slot 8.
                cSqlCommand = " Select '' as T1 ,rtrim(c.C01) as T2,rtrim(b.C01) as T3,rtrim(a.A04) as T4,rtrim(a.A05) as T5"
                cSqlCommand += ",a.A06,a.A07,a.C01"
                cSqlCommand += " from ((TBB005GS a left join TBA106 b on a.A03=b.A01)"
                cSqlCommand += " left join TBA011 c on a.A01=c.A01)"
                cSqlCommand += " where 1=1 " + cData1
                cSqlCommand += " order by a.A05,a.C07,a.C08"
            Case "TBB009_returnAmt"
                cTitle = "選擇歷史銷售價"
                ReDim cHeadName(7)
                ReDim cValueType(7)
                ReDim cResultArray(7)
                cHeadName(2) = "銷售單價"
                cValueType(2) = "Y"
                cHeadName(3) = "銷售數量"
                cValueType(3) = "Y"
                cHeadName(4) = "銷售金額"
                cValueType(4) = "Y"
                cHeadName(5) = "折%"
                cValueType(5) = "Y"
                cHeadName(6) = "銷售單號"
                cHeadName(7) = "銷售日期"
                Dim cYear As String = "0"
                ' A PuC910 below 1, including a non-numeric value that CINT_X turns into 0, means
                ' one year of history.
                If Fun_App.CINT_X(Fun_Days.PuC910) < 1 Then
                    cYear = "1"
                Else
                    cYear = Fun_App.CINT_X(Fun_Days.PuC910)
                End If
                Dim cDayb As String
                Dim cDaye As String
                ' The string "-N" is converted implicitly to a negative year count. The fixed
                ' "01/01" in the pattern makes the window start on January 1 of that year; PuC910
                ' = 2 starts two calendar years back.
                cDayb = Date.Now.AddYears("-" & cYear).ToString("yyyy/01/01", Globalization.CultureInfo.InvariantCulture)
                ' The end is December 31 of the year three months ahead, so from October on the
                ' window runs to the end of next year. The range test compares yyyy/MM/dd strings.
                cDaye = Date.Now.AddMonths(3).ToString("yyyy/12/31", Globalization.CultureInfo.InvariantCulture)
                cSqlCommand = "Select '' as T1,a.C03 as T2,a.C02 as T3,a.C04 as T4,a.C06 as T5"
                cSqlCommand += ",b.A01 as T6,b.C01 as T7"
                cSqlCommand += " from ((TBB011 a inner join TBB009 b on a.A01=b.A01)"
                cSqlCommand += " Left Join TBA011 c on a.C01=c.A01)"
                cSqlCommand += " where b.C01 between '" & cDayb & "' and '" & cDaye & "'"
                cSqlCommand += " And a.C01='" & Replace(cData1, "'", "''") & "'"
                ' Unlike the other values, cData2 is passed through Fun_Days.SqlInsert instead of
                ' manual quote doubling.
                cSqlCommand += String.Format(" And b.C04={0}", Fun_Days.SqlInsert(cData2, False))
                cSqlCommand += " And a.C02<>0"
                ' Only the TBB011 branch requires empty C17; the TBB011GRD branch below has no
                ' such filter.
                cSqlCommand += " and a.C17=''"
                ' A non-blank warehouse list limits sales to those warehouses; the list is
                ' inserted into IN as given.
                If Fun_App10.Trim(Fun_Days.PuWarehouse_InWhId_sql) <> "" Then cSqlCommand += " and b.C43 in(" + Fun_Days.PuWarehouse_InWhId_sql + ")"

                ' The same columns are read from TBB011GRD so both detail sources appear in one
                ' list.
                cSqlCommand += " union all"
                cSqlCommand += " Select '' as T1,a.C03 as T2,a.C02 as T3,a.C04 as T4,a.C06 as T5"
                cSqlCommand += ",b.A01 as T6,b.C01 as T7"
                cSqlCommand += " from ((TBB011GRD a inner join TBB009 b on a.A01=b.A01)"
                cSqlCommand += " Left Join TBA011 c on a.C01=c.A01)"
                cSqlCommand += " where b.C01 between '" & cDayb & "' and '" & cDaye & "'"
                cSqlCommand += " And a.C01='" & Replace(cData1, "'", "''") & "'"
                cSqlCommand += String.Format(" And b.C04={0}", Fun_Days.SqlInsert(cData2, False))
                cSqlCommand += " And a.C02<>0"
                If Fun_App10.Trim(Fun_Days.PuWarehouse_InWhId_sql) <> "" Then cSqlCommand += " and b.C43 in(" + Fun_Days.PuWarehouse_InWhId_sql + ")"

                ' Column 7 is the sale date (T7), so the newest sales come first across both
                ' branches.
                cSqlCommand += " order by 7 desc"
        End Select
        Select Case cIn''11.4
            Case "12", "PosTBB147", "PosTBA051", "PosTBA111", "PosTBA111-1", "TBB005GS_POS", "TBB009_returnAmt"
                Dim GH = New frmPosHelp
                ' The POS dialog also receives cIn and cData2, which the other path does not get.
                lef = GH.gHelp(cTitle, cSqlCommand, cHeadName, cValueType, cResultArray, cIn, "", cData2, "", "")
            Case Else
                Dim GH = New sHelp
                ' gHelp is called through the type name sHelp, so it is a Shared member that fills
                ' cResultArray.
                lef = sHelp.gHelp(cIn, cTitle, cSqlCommand, cHeadName, cValueType, cResultArray)
        End Select

        If lef Then
            ' cOut chooses the returned columns. COLn joins columns 1..n with "|_|", so COL3 over
            ' A, B, C gives "A|_|B|_|C". cOut must not exceed the lookup's column count, and an
            ' unmatched cOut returns "".
            Select Case cOut
                Case "COL1".ToUpper
                    cReturnString = cResultArray(1)
                Case "COL2".ToUpper
                    cReturnString = cResultArray(1) & "|_|" & cResultArray(2)
                Case "COL3".ToUpper
                    cReturnString = cResultArray(1) & "|_|" & cResultArray(2) & "|_|" & cResultArray(3)
                Case "COL4".ToUpper
                    cReturnString = cResultArray(1) & "|_|" & cResultArray(2) & "|_|" & cResultArray(3) _
                        & "|_|" & cResultArray(4)
                Case "COL5"
                    cReturnString = cResultArray(1) & "|_|" & cResultArray(2) & "|_|" & cResultArray(3) _
                        & "|_|" & cResultArray(4) & "|_|" & cResultArray(5)
                Case "COL6"
                    cReturnString = cResultArray(1) & "|_|" & cResultArray(2) & "|_|" & cResultArray(3) _
                        & "|_|" & cResultArray(4) & "|_|" & cResultArray(5) & "|_|" & cResultArray(6)
                Case "COL7"
                    cReturnString = cResultArray(1) & "|_|" & cResultArray(2) & "|_|" & cResultArray(3) _
                        & "|_|" & cResultArray(4) & "|_|" & cResultArray(5) & "|_|" & cResultArray(6) & "|_|" & cResultArray(7)
                Case "COL8"
                    cReturnString = cResultArray(1) & "|_|" & cResultArray(2) & "|_|" & cResultArray(3) _
                        & "|_|" & cResultArray(4) & "|_|" & cResultArray(5) & "|_|" & cResultArray(6) & "|_|" & cResultArray(7) & "|_|" & cResultArray(8)
                ' These caller-named keys return only column 1, the code of the picked row.
                Case "1.1", "frmDailySale", "frmReserveMsg", "PosTBA051"
                    cReturnString = cResultArray(1)
                ' These return column 1 and column 5; for the TBB147 lookups that is the ticket
                ' code and a.A03.
                Case "frmDailySaleCardEDIT", "PosTBB147"
                    cReturnString = cResultArray(1) & "|_|" & cResultArray(5)
                Case "1.2"
                    cReturnString = cResultArray(1) & "|_|" & cResultArray(2)
                Case "1.3"
                    cReturnString = cResultArray(1) & "|_|" & cResultArray(3)
                Case "2.1"
                    cReturnString = cResultArray(1)
                Case "3.1"
                    cReturnString = cResultArray(1)
                Case "4.1"
                    cReturnString = cResultArray(1)
                Case "5.1"
                    cReturnString = cResultArray(1) & "|_|" & cResultArray(2)
                Case "6.1"
                    cReturnString = cResultArray(1)
                Case "7.1"
                    cReturnString = cResultArray(1) & "|_|" & cResultArray(2)
                Case "8.1"
                    cReturnString = cResultArray(1)
                Case "9.1"
                    cReturnString = cResultArray(1)
                Case "10.1"
                    cReturnString = cResultArray(1)
                Case "11.1"
                    ' Column 1 is joined directly to trimmed column 2 with no "|_|" separator.
                    cReturnString = cResultArray(1) & Fun_App10.Trim(cResultArray(2))
                Case "12.1"
                    cReturnString = cResultArray(1)
                Case "12.2"
                    ' Returns column 2 alone, which suits the POS layouts whose column 1 is the
                    ' blank T1.
                    cReturnString = cResultArray(2)
                Case "14.1"
                    cReturnString = cResultArray(1)
                Case "frmHairDye", "frmHairPerm", "prnSalaryEmpHAI", "frmCodeToAcc", "frmEmpOption"
                    cReturnString = cResultArray(1)
                Case "frmCardOutOption"
                    cReturnString = cResultArray(1) & "|_|" & cResultArray(2)
            End Select
        Else
            ' On cancel or no selection the caller's prefix in cData1 comes back, so its field
            ' keeps what was typed.
            cReturnString = cData1
        End If
        Return cReturnString
    End Function

End Module
