' Builds the accounting voucher for one sales document. It first confirms that the payment-method
' accounts are set up, then reads the sale's totals (joined with its order and customer) and its
' receivable rows. It writes a voucher header, then appends numbered detail lines through
' fun_傳票明細_InUp. Credit lines cover sales, service, freight, stored value, coupons sold and output
' tax. Debit lines cover discounts, deposits, rewards, coupons and stored value used, and each
' payment row. Any failure is raised through Err and turned into a False return with errMessage
' set.
Partial Module Fun_Appdef

    ''' <summary>
    ''' 傳票 營業收入
    ''' </summary>
    Public Function fun_傳票_營業收入_Add(ByRef DB As EZTSlogic.ClassDB, ByVal by銷售單號 As String, ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        Dim SqlStr As String = ""
        Dim dt As New DataTable
        Dim dt傳票應收款 As New DataTable
        Dim str傳票編碼 As String = ""
        Dim int項次 As Integer = 0

        ' Cleared up front so a caller sees an empty voucher code on every failure path; it is
        ' filled only after the last detail line succeeds.
        ref傳票編碼 = ""
        '稅額
        Dim dbl稅額 As Double = 0
        '訂金稅額
        Dim dbl訂金稅額 As Double = 0
        '客戶註記
        Dim s客戶註記 As String = ""

        '****[檢核區] start****
        If PuC836 = "B" Then
            ' ref傳票編碼 stays empty on this early exit, so the caller gets True together with no
            ' voucher code.
            Return True    '回傳True,不執行詳細傳票
        End If
        '****[檢核區] end****

        Try
            '先檢查【收款方式】
            If fun_收款方式_ACCODE_自動處理(DB, errMessage) = False Then
                Err.Description = errMessage
                Err.Raise(1)
            End If

            '檢查有設置會計系統的 請檢查收款對應的會計科目
            SqlStr = " Select C06 from TBB009AC "
            ' Requires TBB009AC row "00001" to carry an account in C06. The receivable loop below
            ' posts payment type "00001" to puAC_Ce_應收帳款 instead of a per-row account.
            SqlStr &= String.Format(" where A01={0}", SqlInsert("00001"))
            ' GetData returns a single value as text, so a missing row and a blank account both
            ' fail this check.
            If DB.GetData(DB, SqlStr).Trim = "" Then
                Err.Description = "有設置啟用【會計系統】請先至" & vbCrLf2 & _
                                  "【會計系統】【基本設定】【銷售收款方式 對應 會計科目】" & vbCrLf2 & _
                                  "設定對應的會計科目。" & vbCrLf2 & _
                                  "不使用可至" & vbCrLf2 & _
                                  "【設定】【基礎設定】【功能使用】" & vbCrLf2 & _
                                  "【會計系統】設為,不使用即可"
                Err.Raise(1)
            End If

            '讀取銷售資料
            SqlStr = " Select a.C01,a.C43"
            ' Stored value here is C26+C47+C49, so it already includes both reward amounts. For
            ' example, C26=1000 and C47=100 credits 1100 here, and the 儲值回饋 block below debits the
            ' 100 back.
            SqlStr &= ",a.C30 as 卡券販售,a.C26+a.C47+a.C49 as 儲值金額"
            ' Coupon sales (C30) are removed from goods revenue and from 營業收入, because they are
            ' credited on their own line below.
            SqlStr &= ",a.C10-a.C30 as 銷貨收入,a.C11 as 服務收入"
            ' C35 is negated here, so discount lines below are posted as debits of this flipped
            ' value.
            SqlStr &= ",-1*a.C35 as 折扣金額,a.C36 as 運費"
            SqlStr &= ",a.C15-a.C30 as 營業收入,a.C51 as 支付運費"
            SqlStr &= ",a.C14 as 卡券抵扣,a.C47 as 儲值回饋,a.C49 as 消費回饋"
            SqlStr &= ",a.C25 as 抵扣儲值,a.C37 as 應收帳款,a.C31 as 未稅額,a.C32 as 稅額"
            ' Wrapped with a fallback of 0 because the left join to TBB009L can find no order row
            ' for the sale.
            SqlStr &= "," & Ft_IIF_Isnull("b.C46", "0") & " as 訂金"
            SqlStr &= ",a.C33 as 訂單單號,c.C02 as 顧客名稱,b.C86 as 平台說明"
            SqlStr &= "," & Ft_IIF_Isnull("b.C93", "0") & " as 訂金稅額"
            SqlStr &= "," & Ft_IIF_Isnull("a.C63", "0") & " as 折扣積點"
            SqlStr &= " from ((TBB009 a left join TBB009L b on a.C33=b.A01)"
            SqlStr &= " left join TBA037 c on a.C04=c.A01)"
            SqlStr &= String.Format(" where a.A01={0}", SqlInsert(by銷售單號))
            ' Query errors arrive through errMessage, not as exceptions, so each read is followed
            ' by an explicit check.
            dt = DB.GetDataTable(DB, SqlStr, errMessage)
            If errMessage.Trim <> "" Then
                Err.Description = errMessage
                Err.Raise(1)
            End If

            ' Every later Rows(0) read assumes the sale exists. An empty result throws here, which
            ' still ends in the Catch and a False return.
            If Trim(dt.Rows(0).Item("顧客名稱")) <> "" Then
                ' The leading space lets the name be appended directly to the detail notes.
                s客戶註記 = " " & Trim(dt.Rows(0).Item("顧客名稱"))
            End If

            dbl稅額 = CDBL_X(dt.Rows(0).Item("稅額"))
            dbl訂金稅額 = CDBL_X(dt.Rows(0).Item("訂金稅額"))

            '讀取應收款資料
            SqlStr = " Select a.A03,a.C01,"
            SqlStr &= " a.C02 as 現金,b.C06 as 科目,"
            SqlStr &= " b.C01 as CodeName,a.C01 as 應收款,a.A03 as 支付類型 from (TBB009AR a "
            SqlStr &= " inner join TBB009AC b on a.A03=b.A01)"
            SqlStr &= String.Format(" where a.A01={0}", SqlInsert(by銷售單號))
            SqlStr &= " order by a.C01 "
            dt傳票應收款 = DB.GetDataTable(DB, SqlStr, errMessage)
            If errMessage.Trim <> "" Then
                Err.Description = errMessage
                Err.Raise(1)
            End If

            ' Header note. Detail notes are rebuilt per line because some add the customer or
            ' extra text.
            Dim s備註 As String = ""
            s備註 = "銷售單號:" & by銷售單號

            '寫入 傳票主檔
            If fun_傳票主檔_InUp(DB, Trim(dt.Rows(0).Item("C01")), Trim(dt.Rows(0).Item("C43")), DB.puACC_InCode_銷售, by銷售單號, _
                                        s備註, str傳票編碼, errMessage) = False Then
                Err.Description = errMessage
                Err.Raise(1)
            End If

            ' Names the one revenue account whose line will be booked net of tax. It stays empty
            ' when there is no tax or when revenue equals the untaxed amount.
            Dim s銷售科目 As String = ""

            If dbl稅額 <> 0 Then
                ' Revenue differing from the untaxed amount means tax is inside the revenue total.
                ' For example, 營業收入 1050 with 未稅額 1000 and tax 50 picks a revenue account to carry
                ' the tax.
                If CDBL_X(dt.Rows(0).Item("營業收入")) <> CDBL_X(dt.Rows(0).Item("未稅額")) Then  '有開發票
                    ' Priority is goods, then service, then freight, falling back to goods when
                    ' all three are zero.
                    If CDBL_X(dt.Rows(0).Item("銷貨收入")) <> 0 Then
                        s銷售科目 = DB.puAC_Ce_銷貨收入
                    ElseIf CDBL_X(dt.Rows(0).Item("服務收入")) <> 0 Then
                        s銷售科目 = DB.puAC_Ce_服務收入
                    ElseIf CDBL_X(dt.Rows(0).Item("運費")) <> 0 Then
                        s銷售科目 = DB.puAC_Ce_銷貨運費
                    Else
                        s銷售科目 = DB.puAC_Ce_銷貨收入    'C36 有運沒賣為例
                    End If
                End If
            End If

            Dim s明細備註 As String = ""

            '銷貨收入
            If CDBL_X(dt.Rows(0).Item("銷貨收入")) <> 0 Then
                Dim s金額 As String = dt.Rows(0).Item("銷貨收入") & ""
                If s銷售科目 = DB.puAC_Ce_銷貨收入 Then
                    ' Tax taken out of the goods line. With 銷貨收入 1050 and tax 50, this credits
                    ' 1000, and the tax block credits the 50.
                    s金額 = CDBL_X(dt.Rows(0).Item("銷貨收入")) - dbl稅額
                End If
                ' The item number advances only for lines actually written, so numbering stays
                ' consecutive whatever amounts are zero.
                int項次 += 1
                s明細備註 = "銷售單號:" & by銷售單號 & s客戶註記
                If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, DB.puAC_Ce_銷貨收入, _
                               DB.puACC_InCode_銷售, by銷售單號, CDBL_X(s金額).ToString, _
                               DB.puACC_貸, s明細備註, errMessage) = False Then   '貸方
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
            End If

            '服務收入
            If CDBL_X(dt.Rows(0).Item("服務收入")) <> 0 Then
                Dim s金額 As String = dt.Rows(0).Item("服務收入") & ""
                If s銷售科目 = DB.puAC_Ce_服務收入 Then
                    s金額 = CDBL_X(dt.Rows(0).Item("服務收入")) - dbl稅額
                End If

                Dim dt隱藏 As New DataTable
                ' Reads the sale's hidden POS adjustment items (bundle discount, red-blue pairing,
                ' difference item). These only build note text; the service amount posted is
                ' unchanged.
                SqlStr = " Select a.A01,a.A03,a.C01,a.C03 from TBB010 a "
                SqlStr &= String.Format(" where a.A01={0}", SqlInsert(by銷售單號))
                SqlStr &= String.Format(" and a.C01 in({0},{1},{2})", SqlInsert(puPOS配組折扣), _
                                            SqlInsert(puPOS紅藍配), SqlInsert(puPOS差額項目))
                SqlStr &= " order by a.C01 "
                dt隱藏 = DB.GetDataTable(DB, SqlStr, errMessage)
                If errMessage.Trim <> "" Then
                    Err.Description = errMessage
                    Err.Raise(1)
                End If

                Dim s隱藏說明 As String = ""
                Dim dbl隱藏金額一 As Double = 0   '配組折扣
                Dim dbl隱藏金額二 As Double = 0   '差額項目

                For Each dr隱藏 As DataRow In dt隱藏.Rows
                    Dim s品號註記 As String = Trim(dr隱藏.Item("C01") & "")
                    ' Bundle discount and red-blue pairing share the first total; the difference
                    ' item goes to the second.
                    If s品號註記 = puPOS配組折扣 OrElse s品號註記 = puPOS紅藍配 Then
                        dbl隱藏金額一 += CDBL_X(dr隱藏.Item("C03") & "")
                    ElseIf s品號註記 = puPOS差額項目 Then
                        dbl隱藏金額二 += CDBL_X(dr隱藏.Item("C03") & "")
                    End If
                Next

                ' Picks the note by which totals are nonzero. For example, -20 and 0.4 give
                ' "小數點調整/配組折扣:-19.6".
                If dbl隱藏金額一 <> 0 And dbl隱藏金額二 <> 0 Then
                    s隱藏說明 = "小數點調整/配組折扣:" & (dbl隱藏金額一 + dbl隱藏金額二).ToString
                ElseIf dbl隱藏金額二 <> 0 Then
                    s隱藏說明 = "小數點調整:" & dbl隱藏金額二.ToString
                ElseIf dbl隱藏金額一 <> 0 Then
                    s隱藏說明 = "配組折扣:" & dbl隱藏金額一.ToString
                End If


                int項次 += 1
                ' Two spaces separate the customer part from the adjustment note; the note is
                ' empty when no hidden item had an amount.
                s明細備註 = "銷售單號:" & by銷售單號 & s客戶註記 & Space(2) & s隱藏說明
                If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, DB.puAC_Ce_服務收入, _
                                     DB.puACC_InCode_銷售, by銷售單號, CDBL_X(s金額).ToString, _
                                     DB.puACC_貸, s明細備註, errMessage) = False Then   '貸方
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
            End If

            s明細備註 = "銷售單號:" & by銷售單號 & s客戶註記
            '運費
            If CDBL_X(dt.Rows(0).Item("運費")) <> 0 Then
                Dim s金額 As String = dt.Rows(0).Item("運費") & ""
                ' The freight line is netted only when the chosen account equals puAC_Ce_運費收入;
                ' otherwise the full freight is credited.
                If s銷售科目 = DB.puAC_Ce_運費收入 Then
                    s金額 = CDBL_X(dt.Rows(0).Item("運費")) - dbl稅額
                End If
                int項次 += 1
                s明細備註 = "銷售單號:" & by銷售單號 & s客戶註記
                If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, DB.puAC_Ce_運費收入, _
                                     DB.puACC_InCode_銷售, by銷售單號, CDBL_X(s金額).ToString, _
                                     DB.puACC_貸, s明細備註, errMessage) = False Then   '貸方
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
            End If

            '折扣金額
            If CDBL_X(dt.Rows(0).Item("折扣金額")) <> 0 Then
                ' In this mode the per-account discount rows in TBB009CT are preferred, but only
                ' when their C02 total matches the sale's discount exactly.
                If puC945 = "A" Then  '現金折扣
                    Dim dt折扣試算 As New DataTable
                    Dim dbl折扣金額試算 As Double = 0
                    SqlStr = " select * from TBB009CT "
                    SqlStr &= String.Format(" where A01={0}", SqlInsert(by銷售單號))
                    dt折扣試算 = DB.GetDataTable(DB, SqlStr, errMessage)
                    ' Sums C02 over every discount row for the sale; zero rows give a total of 0.
                    For Each dr In dt折扣試算.Rows
                        dbl折扣金額試算 += CDBL_X(dr("C02").ToString)
                    Next
                    ' On a mismatch, the sale-level discount is used instead and split into a
                    ' points part and a remainder, the same way as the non-"A" branch.
                    If dbl折扣金額試算 <> CDBL_X(dt.Rows(0).Item("折扣金額")) Then  '不相等時的處理
                        '有折扣,有抵扣積點
                        Dim dbl折扣金額 As Double = CDBL_X(dt.Rows(0).Item("折扣金額"))
                        ' Points are split off only when they are nonzero and do not exceed the
                        ' discount. For example, discount 100 with points 30 debits 30 and then
                        ' 70; points 120 leave the whole 100 on the discount line.
                        If CDBL_X(dt.Rows(0).Item("折扣積點")) <> 0 _
                               And CDBL_X(dt.Rows(0).Item("折扣金額")) >= CDBL_X(dt.Rows(0).Item("折扣積點")) Then
                            dbl折扣金額 -= CDBL_X(dt.Rows(0).Item("折扣積點"))
                            int項次 += 1
                            s明細備註 = "銷售單號:" & by銷售單號 & s客戶註記 & " 抵扣積點"
                            If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, DB.puAC_Ce_銷貨折扣_抵扣積點, _
                                            DB.puACC_InCode_銷售, by銷售單號, CDBL_X(dt.Rows(0).Item("折扣積點")).ToString, _
                                            DB.puACC_借, s明細備註, errMessage) = False Then   '借方
                                Err.Description = errMessage
                                Err.Raise(1)
                            End If
                        End If
                        ' Skipped when points used up the whole discount, such as discount 30 with
                        ' points 30.
                        If dbl折扣金額 <> 0 Then
                            int項次 += 1
                            s明細備註 = "銷售單號:" & by銷售單號 & s客戶註記
                            If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, DB.puAC_Ce_銷貨折扣, _
                                            DB.puACC_InCode_銷售, by銷售單號, dbl折扣金額.ToString, _
                                            DB.puACC_借, s明細備註, errMessage) = False Then   '借方
                                Err.Description = errMessage
                                Err.Raise(1)
                            End If
                        End If
                    Else
                        '都相等時的處理
                        For Each dr In dt折扣試算.Rows
                            ' When totals match, each nonzero row is debited to the account in its
                            ' own C01, with its C08 text in the note.
                            If CDBL_X(dr("C02")) <> 0 Then
                                int項次 += 1
                                s明細備註 = "銷售單號:" & by銷售單號 & s客戶註記 & " " & Trim(dr("C08").ToString)
                                If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, dr("C01").ToString, _
                                                DB.puACC_InCode_銷售, by銷售單號, CDBL_X(dr("C02")).ToString, _
                                                DB.puACC_借, s明細備註, errMessage) = False Then   '借方
                                    Err.Description = errMessage
                                    Err.Raise(1)
                                End If
                            End If
                        Next
                    End If
                    ' Only the table contents are cleared; the table itself is dropped when the
                    ' method ends.
                    dt折扣試算.Clear()
                Else
                    Dim dbl折扣金額 As Double = CDBL_X(dt.Rows(0).Item("折扣金額"))
                    ' The same points split as in the mismatch case above.
                    If CDBL_X(dt.Rows(0).Item("折扣積點")) <> 0 _
                        And CDBL_X(dt.Rows(0).Item("折扣金額")) >= CDBL_X(dt.Rows(0).Item("折扣積點")) Then
                        dbl折扣金額 -= CDBL_X(dt.Rows(0).Item("折扣積點"))
                        int項次 += 1
                        s明細備註 = "銷售單號:" & by銷售單號 & s客戶註記 & " 抵扣積點"
                        If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, DB.puAC_Ce_銷貨折扣_抵扣積點, _
                                        DB.puACC_InCode_銷售, by銷售單號, CDBL_X(dt.Rows(0).Item("折扣積點")).ToString, _
                                        DB.puACC_借, s明細備註, errMessage) = False Then   '借方
                            Err.Description = errMessage
                            Err.Raise(1)
                        End If
                    End If
                    If dbl折扣金額 <> 0 Then
                        int項次 += 1
                        s明細備註 = "銷售單號:" & by銷售單號 & s客戶註記
                        If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, DB.puAC_Ce_銷貨折扣, _
                                        DB.puACC_InCode_銷售, by銷售單號, dbl折扣金額.ToString, _
                                        DB.puACC_借, s明細備註, errMessage) = False Then   '借方
                            Err.Description = errMessage
                            Err.Raise(1)
                        End If
                    End If
                End If
            End If

            '儲值 貸方
            If CDBL_X(dt.Rows(0).Item("儲值金額")) <> 0 Then
                int項次 += 1
                ' These notes put "顧客:" directly after the sale number instead of using s客戶註記.
                s明細備註 = "銷售單號:" & by銷售單號 & "顧客:" & Trim(dt.Rows(0).Item("顧客名稱"))
                If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, DB.puAC_Ce_儲值, _
                                     DB.puACC_InCode_銷售, by銷售單號, CDBL_X(dt.Rows(0).Item("儲值金額")).ToString, _
                                     DB.puACC_貸, s明細備註, errMessage) = False Then   '貸方
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
            End If

            '卡券金額 貸方
            If CDBL_X(dt.Rows(0).Item("卡券販售")) <> 0 Then
                int項次 += 1
                s明細備註 = "銷售單號:" & by銷售單號 & "顧客:" & Trim(dt.Rows(0).Item("顧客名稱"))
                If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, DB.puAC_Ce_卡券, _
                                                DB.puACC_InCode_銷售, by銷售單號, CDBL_X(dt.Rows(0).Item("卡券販售")).ToString, _
                                                DB.puACC_貸, s明細備註, errMessage) = False Then   '貸方
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
            End If

            '稅額
            If dbl稅額 <> 0 Then
                s明細備註 = "銷售單號:" & by銷售單號 & s客戶註記
                ' Tax already issued on the order's deposit is removed from this sale's tax
                ' credit. For example, tax 50 with deposit tax 10 credits 40. This runs only when
                ' the sale itself has tax.
                dbl稅額 -= dbl訂金稅額
                If dbl訂金稅額 > 0 Then
                    ' When deposit tax exists, the note names the order and the tax already issued
                    ' instead of the customer.
                    s明細備註 = "銷售單號:" & by銷售單號 & " 訂單單號:" & dt.Rows(0).Item("訂單單號") & " 訂金已開立稅額:" & dbl訂金稅額
                End If
                If CDBL_X(dt.Rows(0).Item("營業收入")) = CDBL_X(dt.Rows(0).Item("未稅額")) Then
                    int項次 += 1
                    If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, DB.puAC_Ce_營業稅額, _
                                     DB.puACC_InCode_銷售, by銷售單號, dbl稅額.ToString, _
                                     DB.puACC_貸, s明細備註, errMessage) = False Then   '貸方
                        Err.Description = errMessage
                        Err.Raise(1)
                    End If
                Else
                    int項次 += 1
                    If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, DB.puAC_Ce_營業稅額, _
                                     DB.puACC_InCode_銷售, by銷售單號, dbl稅額.ToString, _
                                     DB.puACC_貸, s明細備註, errMessage) = False Then   '貸方
                        Err.Description = errMessage
                        Err.Raise(1)
                    End If
                End If
            End If

            '訂金 借方
            If CDBL_X(dt.Rows(0).Item("訂金")) <> 0 Then
                Dim dbl訂金 As Double = CDBL_X(dt.Rows(0).Item("訂金"))
                ' The deposit is debited net of its tax. For example, deposit 210 with deposit tax
                ' 10 debits 200. This subtraction happens even when the sale's own tax is zero.
                dbl訂金 -= dbl訂金稅額
                int項次 += 1
                s明細備註 = " 銷售單號:" & by銷售單號 & " 訂單單號:" & dt.Rows(0).Item("訂單單號") & ",已收訂金."
                If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, DB.puAC_Ce_訂金, _
                                     DB.puACC_InCode_銷售, by銷售單號, dbl訂金.ToString, _
                                     DB.puACC_借, s明細備註, errMessage) = False Then   '借方
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
            End If

            '儲值回饋 借方
            If CDBL_X(dt.Rows(0).Item("儲值回饋")) <> 0 Then
                ' Debit that offsets the reward part already included in the stored-value credit.
                int項次 += 1
                s明細備註 = "銷售單號:" & by銷售單號 & "顧客:" & Trim(dt.Rows(0).Item("顧客名稱"))
                If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, DB.puAC_Ce_儲值回饋, _
                                                DB.puACC_InCode_銷售, by銷售單號, CDBL_X(dt.Rows(0).Item("儲值回饋")).ToString, _
                                                DB.puACC_借, s明細備註, errMessage) = False Then   '借方
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
            End If

            '消費回饋 借方
            If CDBL_X(dt.Rows(0).Item("消費回饋")) <> 0 Then
                int項次 += 1
                s明細備註 = "銷售單號:" & by銷售單號 & "顧客:" & Trim(dt.Rows(0).Item("顧客名稱"))
                If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, DB.puAC_Ce_消費回饋, _
                                                DB.puACC_InCode_銷售, by銷售單號, CDBL_X(dt.Rows(0).Item("消費回饋")).ToString, _
                                                DB.puACC_借, s明細備註, errMessage) = False Then   '借方
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
            End If

            '卡券抵扣 借方
            If CDBL_X(dt.Rows(0).Item("卡券抵扣")) <> 0 Then
                int項次 += 1
                s明細備註 = "銷售單號:" & by銷售單號 & "顧客:" & Trim(dt.Rows(0).Item("顧客名稱"))
                ' The same account as the coupon-sale credit, used here as a debit for coupons
                ' redeemed on this sale.
                If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, DB.puAC_Ce_卡券, _
                                                DB.puACC_InCode_銷售, by銷售單號, CDBL_X(dt.Rows(0).Item("卡券抵扣")).ToString, _
                                                DB.puACC_借, s明細備註, errMessage) = False Then   '借方
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
            End If

            '抵扣儲值 借方
            If CDBL_X(dt.Rows(0).Item("抵扣儲值")) <> 0 Then
                int項次 += 1
                s明細備註 = "銷售單號:" & by銷售單號 & "顧客:" & Trim(dt.Rows(0).Item("顧客名稱"))
                If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, DB.puAC_Ce_儲值, _
                                                DB.puACC_InCode_銷售, by銷售單號, CDBL_X(dt.Rows(0).Item("抵扣儲值")).ToString, _
                                                DB.puACC_借, s明細備註, errMessage) = False Then   '借方
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
            End If

            ' Rows come in C01 order. Only positive amounts are posted, and payment types with no
            ' TBB009AC row are dropped by the inner join.
            For x As Integer = 0 To dt傳票應收款.Rows.Count - 1
                If CDBL_X(dt傳票應收款.Rows(x).Item("應收款")) > 0 Then
                    int項次 += 1
                    ' Payment type "00001" always goes to the receivable account. Every other type
                    ' uses the account set on its payment method.
                    If Trim(dt傳票應收款.Rows(x).Item("支付類型")) = "00001" Then
                        s明細備註 = "銷售單號:" & by銷售單號 & " " & Trim(dt傳票應收款.Rows(x).Item("CodeName")) & s客戶註記
                        If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, DB.puAC_Ce_應收帳款, _
                                             DB.puACC_InCode_銷售, by銷售單號, CDBL_X(dt傳票應收款.Rows(x).Item("應收款")).ToString, _
                                             DB.puACC_借, s明細備註, errMessage) = False Then   '借方
                            Err.Description = errMessage
                            Err.Raise(1)
                        End If
                    Else
                        ' A payment method without an account stops the whole voucher; lines
                        ' already written are not removed here.
                        If Trim(dt傳票應收款.Rows(x).Item("科目")) = "" Then
                            Err.Description = "請先設定【付款科目設定】"
                            Err.Raise(1)
                        End If
                        s明細備註 = "銷售單號:" & by銷售單號 & " " & Trim(dt傳票應收款.Rows(x).Item("CodeName")) & s客戶註記
                        If fun_傳票明細_InUp(DB, str傳票編碼, int項次.ToString, dt傳票應收款.Rows(x).Item("科目"), _
                                             DB.puACC_InCode_銷售, by銷售單號, CDBL_X(dt傳票應收款.Rows(x).Item("應收款")).ToString, _
                                             DB.puACC_借, s明細備註, errMessage) = False Then   '借方
                            Err.Description = errMessage
                            Err.Raise(1)
                        End If
                    End If
                End If
            Next

            ' Reached only after every detail line succeeded.
            ref傳票編碼 = str傳票編碼
        Catch ex As Exception
            ' Both Err.Raise failures and runtime exceptions land here. The text in
            ' Err.Description becomes errMessage for the caller.
            errMessage = Err.Description
            Return False
        End Try

        Return True
    End Function

End Module
