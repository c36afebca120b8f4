''' <summary>
''' Builds payment bills for a subscriber account from a table of charge lines. It writes one header
''' row to ralsalioTooL.dbo.TP003 and detail rows to ralsalioTooL.dbo.TP004. Both public routines
''' stage the qualifying lines in the session temp table #TP004, check the total, read the
''' subscriber's record from ez申裝資料 and copy the staged rows under a new TP003 key. SetTP004Msg
''' reads #TP004 back to build the bill note, so it must run while that table exists. The transfer
''' routine first tries to reuse an open bill with identical detail, while the PayPal routine always
''' inserts a new one. Errors are re-raised through Err.Raise.
''' </summary>
Public Class ClassPay
    ''' <summary>
    ''' Database prefix, used only as the last argument to fun_匯款帳號產生.
    ''' </summary>
    Dim pDB As String = "telbevia.dbo."
    Dim p國泰前置帳號 As String = "6034"

    ''' <summary>
    ''' byDT columns are read by position: 0 item code, 1 charge type (1 monthly, 2 buyout), 2
    ''' months, 3 amount, 4 module name. ref匯款帳號 must not be Nothing, because it is trimmed after
    ''' the lookup; leaving it empty means no account is known yet. On success it, ref繳款期限 and
    ''' ref匯款金額 describe either a reused bill or a newly inserted one.
    ''' </summary>
    Public Sub Sub_匯款處理方式(ByRef DB As ClassMSDB, ByRef ref匯款帳號 As String, ByRef ref繳款期限 As String, ByRef ref匯款金額 As String, ByVal by申裝帳號 As String, ByVal byDT As DataTable)
        Dim strSQL As String
        Dim A01 As Integer
        Dim c05 As String
        Dim c06 As Integer
        Dim c07 As Integer
        Dim c08 As Double
        Dim C01匯款開帳 As Double = 0

        Dim Msg As String = ""
        Dim msgx As String
        Dim objPayAccount As ClasspayAccount = New ClasspayAccount
        Dim ref國泰發票金額 As String
        Dim rePayAccount As String
        Dim reBank As String
        Dim flagform As Boolean = False

        Dim DTTP003 As New DataTable  '存放長客戶SAASS 以寄出的 更新帳單已繳款

        Dim dta申裝資料 As New DataTable
        Dim str分類 As String   '分類分為 EZ匯款=1    EZPAY_SEALED4=5 EZPAY_RECEIVED4=7     EZPAY_OTHERS_GIVEAWAY4=30
        Dim TP003單號 As String
        Dim strPostMSG As String

        Try
            ' The WHERE 1=0 copies TP004's columns with no rows into a temp table bound to DB's
            ' connection session, so every later command through DB.objCmd sees it. A #TP004 must
            ' not already exist on that session, or this statement fails.
            strSQL = "select * into #TP004 from ralsalioTooL.dbo.TP004 where 1=0"
            DB.objCmd.CommandText = strSQL
            DB.objCmd.ExecuteNonQuery()

            For i As Int32 = 0 To byDT.Rows.Count - 1

                c05 = byDT.Rows(i)(0)
                A01 = byDT.Rows(i)(1)
                c06 = byDT.Rows(i)(2)
                c08 = byDT.Rows(i)(3)
                str分類 = ""
                ' Any other charge type leaves the label empty. For type 1 the label joins the
                ' trimmed module name, the fw-converted suffix and the month count c06.
                Select Case A01
                    Case 1  'A01 = 月租
                        str分類 = "[" & Fun_App10.Trim(byDT.Rows(i)(4)) & Fun_frmAuto.fw(".月租") & c06 & Fun_frmAuto.fw("月]") ' byDT.Rows(0)(4) = 模組名稱  c06=申裝月數
                    Case 2
                        str分類 = "[" & Fun_App10.Trim(byDT.Rows(i)(4)) & Fun_frmAuto.fw(".買斷]")
                End Select

                ' Rows with a blank item code or a zero or negative amount are neither staged nor
                ' added to the total. For example, amounts 500, 0 and 300 give a total of 800 and
                ' two staged rows.
                If c05.Trim <> "" And c08 > 0 Then
                    C01匯款開帳 = C01匯款開帳 + byDT.Rows(i)(3)

                    strSQL = "insert into #TP004(c02,c03,c04,c05,c06,c07,c08,模組名稱) values("
                    ' c02 holds the source row index, which keeps byDT order for SetTP004Msg's
                    ' ORDER BY C02. c03 stays empty until the copy into TP004 stamps the bill
                    ' number.
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(i, True))
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert("", False))
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(c05, False))
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(c08, True))
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(A01, True))    '含稅功能
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(c06, True))
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert("", False))
                    strSQL = strSQL & String.Format("{0})", Fun_Days.SqlInsert(str分類, False))

                    DB.objCmd.CommandText = strSQL
                    DB.objCmd.ExecuteNonQuery()

                End If

            Next

            ' A zero total stops the call before any bill is looked up or created.
            If C01匯款開帳 <= 0 Then
                Err.Description = Fun_frmAuto.fw("付款金額不可為0。")
                Err.Raise(1)
            Else
                ref匯款金額 = C01匯款開帳
            End If

            flagform = False

            '檢查是不是已顯示過該帳單
            strSQL = " Select C01,C22,匯款期限 from  ralsalioTooL.dbo.TP003 "
            ' Candidate bills for this subscriber in the transfer category whose deadline is today
            ' or later and whose C07 is not 'Y'. Style 111 gives yyyy/MM/dd text, so the
            ' comparison follows date order. The latest deadline comes first.
            strSQL = strSQL & String.Format(" where C23={0}", Fun_Days.SqlInsert(by申裝帳號, False))
            strSQL = strSQL & String.Format(" and 分類={0}", Fun_Days.SqlInsert(Fun_Days.EZ匯款, False))
            strSQL = strSQL & " and 匯款期限>=CONVERT(varchar(10),getdate(),111)"
            strSQL = strSQL & " and C07<>'Y'"
            strSQL = strSQL & " order by 匯款期限 desc"

            DB.objCmd.CommandText = strSQL
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(DTTP003)

            ' Each candidate is reused only if two anti-joins on C04 to C07 both come back empty:
            ' no stored row is missing from the staging table, and no staged row is missing from
            ' the bill. For example, staged {A,B} against stored {A} leaves B unmatched, so that
            ' bill is skipped. The first match wins, which means the latest deadline wins.
            For i As Int32 = 0 To DTTP003.Rows.Count - 1

                flagform = False ' 還有某幾筆資料在  ralsalioTooL.dbo.TP003

                strSQL = "Select a.C04 from  ralsalioTooL.dbo.TP004 a left join #TP004 b "
                strSQL = strSQL & " on a.C04=b.C04 and a.C05=b.C05 and a.C06=b.C06 and a.C07=b.C07"
                strSQL = strSQL & " where b.C04 is null "
                strSQL = strSQL & String.Format(" and a.C03={0}", Fun_Days.SqlInsert(DTTP003.Rows(i)("C01"), False))

                msgx = Fun_Days.Fun_GetData(DB, strSQL, False)
                If msgx.Trim <> "" Then
                    flagform = True
                End If

                strSQL = " Select a.C04 from #TP004 a left join ralsalioTooL.dbo.TP004 b "
                strSQL = strSQL & " on a.C04=b.C04 and a.C05=b.C05 and a.C06=b.C06 and a.C07=b.C07"
                ' The bill filter sits in the ON clause, not in WHERE, so staged rows with no
                ' partner survive the left join with NULLs. Moving it to WHERE would discard them
                ' and hide the mismatch.
                strSQL = strSQL & String.Format(" and b.C03={0}", Fun_Days.SqlInsert(DTTP003.Rows(i)("C01"), False))
                strSQL = strSQL & " where b.C04 is null "
                msgx = Fun_Days.Fun_GetData(DB, strSQL, False)
                If msgx.Trim <> "" Then
                    flagform = True
                End If

                If flagform = False Then
                    ref匯款帳號 = DTTP003.Rows(i)("C22")
                    ref繳款期限 = DTTP003.Rows(i)("匯款期限")
                    Exit For
                End If
            Next
            DTTP003.Clear()
            DTTP003.Dispose()
            ' Reached when no candidate matched, or when there were no candidates at all.
            If ref匯款帳號.Trim = "" Then
                'call fun_匯款帳號產生 不動  call  insert into ralsalioTooL.dbo.TP003 來產生繳款單號資料
                ref匯款帳號 = objPayAccount.fun_匯款帳號產生(DB, C01匯款開帳, pDB)
                If ref匯款帳號.Trim = "" Then
                    flagform = False
                Else
                    flagform = True
                End If

                If flagform = False Then
                    Err.Description = Fun_frmAuto.fw("主機繁忙中，請稍後在試......")
                    Err.Raise(1)
                Else

                    ' The deadline is the database server's current date plus two days, formatted
                    ' yyyy/MM/dd, so it does not depend on the client clock.
                    strSQL = "select CONVERT(varchar(10),getdate(),111)"
                    ref繳款期限 = Fun_Days.Fun_GetData(DB, strSQL, False).Trim
                    ref繳款期限 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, 2, CDate(ref繳款期限)), "yyyy/MM/dd")

                    '=======================================================
                    '取得繳款人資訊
                    '=======================================================
                    strSQL = " select * from telbevia.dbo.ez申裝資料 "
                    strSQL = strSQL & String.Format(" where 申裝帳號={0}", Fun_Days.SqlInsert(by申裝帳號, False))
                    DB.objCmd.CommandText = strSQL
                    DB.objAdapt.SelectCommand = DB.objCmd
                    ' Rows(0) is read below without a count check, so a missing subscriber record
                    ' throws and ends up in the Catch block.
                    DB.objAdapt.Fill(dta申裝資料)

                    ' The returned key becomes C01 of the new bill and C03 of every copied detail
                    ' row.
                    TP003單號 = Fun_Days.NumberMYDSP(DB, "ralsalioTooL.dbo.TP003", "C01", "")

                    ' Values are positional. c03 to c07 get '1', '', 0, 0 and 'N', so C07 is 'N'
                    ' and the bill qualifies for the reuse lookup next time. The contact fields
                    ' fill c08 to c13 and the tax number fills c15. Further on, the note goes to
                    ' c16, the account to c22 and the subscriber to c23, which are the columns the
                    ' lookup reads.
                    strSQL = "insert into ralsalioTooL.dbo.TP003(c01,c02,c03,c04,c05,c06,c07,c08,c09,c10,c11,c12,c13,c14,c15,c16,c17,c18,c19,c20,c21,c22,c23,c24,c25,c26,c27,分類,匯款期限)"
                    strSQL = strSQL & " values( "
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(TP003單號, False))
                    strSQL = strSQL & "getdate(),"
                    strSQL = strSQL & "'1','',0,0,'N',"
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(dta申裝資料.Rows(0)("聯絡人"), False))  'c15聯絡人
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(dta申裝資料.Rows(0)("收件地址"), False)) 'c16收件地址
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(dta申裝資料.Rows(0)("聯絡電話"), False)) 'c17聯絡電話
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(dta申裝資料.Rows(0)("行動電話"), False)) 'c18身分證字號
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(dta申裝資料.Rows(0)("郵遞區號"), False)) 'c19郵遞區號
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(dta申裝資料.Rows(0)("公司名稱"), False)) 'c20 t公司名稱
                    strSQL = strSQL & "'',"
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(dta申裝資料.Rows(0)("統一編號"), False))  '統一編號 c22

                    ' Cleared first because SetTP004Msg leaves its output untouched when #TP004
                    ' has no rows.
                    msgx = ""
                    SetTP004Msg(DB, msgx, Msg)
                    ' The note is each staged label followed by a line break, then the contact
                    ' name, the mobile number and "$" with the total. It is cut to 1000
                    ' characters.
                    Dim sqlMsg As String = Microsoft.VisualBasic.Left(msgx & Fun_Days.strNewLine & Fun_App10.Trim(dta申裝資料.Rows(0)("聯絡人")) & " [電話:" & Fun_App10.Trim(dta申裝資料.Rows(0)("行動電話")) & "] " & "$" & C01匯款開帳, 1000)
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(sqlMsg, False))
                    strSQL = strSQL & "0,NULL,'N',"
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(dta申裝資料.Rows(0)("email"), False))
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(Fun_frmAuto.fw("國泰世華013"), False))
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(ref匯款帳號, False))
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(by申裝帳號, False))
                    strSQL = strSQL & "'','','','',"
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.EZ匯款, False))
                    strSQL = strSQL & String.Format("{0})", Fun_Days.SqlInsert(ref繳款期限, False))

                    DB.objCmd.CommandText = strSQL
                    DB.objCmd.ExecuteNonQuery()

                    strSQL = " Insert into ralsalioTooL.dbo.TP004"
                    ' Copies every staged row into TP004, replacing c03 with the new bill number.
                    ' c02 keeps the source index.
                    strSQL = strSQL & String.Format(" select c02,{0},c04,c05,c06,c07,c08,模組名稱 from #TP004 ", Fun_Days.SqlInsert(TP003單號, False))
                    DB.objCmd.CommandText = strSQL
                    DB.objCmd.ExecuteNonQuery()
                End If

            End If

            ' Dropping the table lets a later call on the same session create #TP004 again.
            strSQL = " Drop Table #TP004"
            DB.objCmd.CommandText = strSQL
            DB.objCmd.ExecuteNonQuery()

        Catch ex As Exception
            ' Raises error 1 with the description of the caught error. That description is either
            ' one of the messages raised above or the underlying exception's message. The original
            ' exception object is not passed on.
            Err.Description = Err.Description
            Err.Raise(1)
        End Try

    End Sub

    ''' <summary>
    ''' Same staging and bill insertion as the transfer routine, with no search for an existing
    ''' bill. c21 is 'paypal', c22 holds the bill number itself, 分類 comes from EZPAYTYPE and the
    ''' note is only the module list cut to 100 characters. The new bill number is returned through
    ''' refTP003單號.
    ''' </summary>
    Public Sub Sub_PayPal處理方式(ByRef DB As ClassMSDB, ByRef refTP003單號 As String, ByRef ref繳款期限 As String, ByVal by申裝帳號 As String, ByVal byDT As DataTable, ByVal EZPAYTYPE As String)

        Dim dt分類 As New DataTable
        Dim strSQL As String
        Dim A01 As Integer
        Dim c05 As String
        Dim c06 As Integer
        Dim c07 As Integer
        Dim c08 As Double
        Dim c01 As Double = 0

        Dim retc010 As String
        Dim Msg As String = ""
        Dim dta申裝資料 As New DataTable
        Dim TP003單號 As String
        Dim cMSG As String
        Dim strTP004Msg As String
        Dim strzMsg As String


        Try
            strSQL = "select * into #TP004 from ralsalioTooL.dbo.TP004 where 1=0"
            DB.objCmd.CommandText = strSQL
            DB.objCmd.ExecuteNonQuery()

            For i As Int32 = 0 To byDT.Rows.Count - 1

                c05 = byDT.Rows(i)(0)
                A01 = byDT.Rows(i)(1)
                c06 = byDT.Rows(i)(2)
                c08 = byDT.Rows(i)(3)
                retc010 = ""
                Select Case A01
                    Case 1  'A01 = 月租
                        retc010 = "[" & Fun_App10.Trim(byDT.Rows(i)(4)) & Fun_frmAuto.fw(".月租") & c06 & Fun_frmAuto.fw("月]") 'byDT.Rows(0)(4)=模組名稱  c06 = 申裝月數
                    Case 2
                        retc010 = "[" & Fun_App10.Trim(byDT.Rows(i)(4)) & Fun_frmAuto.fw(".一次性]")
                End Select

                ' Adds every row's amount before the filter below, so a row with a blank code
                ' still counts toward the total without being staged. The total serves only the
                ' zero check.
                c01 = c01 + byDT.Rows(i)(3)


                If Trim(c05) <> "" And c08 > 0 Then
                    strSQL = "insert into #TP004(c02,c03,c04,c05,c06,c07,c08,模組名稱) values("
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(i, True))
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert("", False))
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(c05, False))
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(c08, True))
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(A01, True))    '含稅功能
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(c06, True))
                    strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert("", False))
                    strSQL = strSQL & String.Format("{0})", Fun_Days.SqlInsert(retc010, False))

                    DB.objCmd.CommandText = strSQL
                    DB.objCmd.ExecuteNonQuery()
                End If


            Next

            If c01 <= 0 Then
                Err.Description = Fun_frmAuto.fw("付款金額不可為0。")
                Err.Raise(1)
            End If


            ' The deadline is the server date plus two days, as yyyy/MM/dd.
            strSQL = "select CONVERT(varchar(10),getdate(),111)"
            ref繳款期限 = Fun_Days.Fun_GetData(DB, strSQL, False).Trim
            ref繳款期限 = Fun_Days.FormatDay(DateAdd(DateInterval.Day, 2, CDate(ref繳款期限)), "yyyy/MM/dd")

            '=======================================================
            '取得繳款人資訊
            '=======================================================
            strSQL = " select * from telbevia.dbo.ez申裝資料 "
            strSQL = strSQL & String.Format(" where 申裝帳號={0}", Fun_Days.SqlInsert(by申裝帳號, False))
            DB.objCmd.CommandText = strSQL
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(dta申裝資料)

            TP003單號 = Fun_Days.NumberMYDSP(DB, "ralsalioTooL.dbo.TP003", "C01", "")
            strSQL = "insert into ralsalioTooL.dbo.TP003(c01,c02,c03,c04,c05,c06,c07,c08,c09,c10,c11,c12,c13,c14,c15,c16,c17,c18,c19,c20,c21,c22,c23,c24,c25,c26,c27,分類,匯款期限)"
            strSQL = strSQL & " values( "
            strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(TP003單號, False))
            strSQL = strSQL & "getdate(),"
            strSQL = strSQL & "'1','',0,0,'N',"
            strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(dta申裝資料.Rows(0)("聯絡人"), False))  'c15聯絡人
            strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(dta申裝資料.Rows(0)("收件地址"), False)) 'c16收件地址
            strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(dta申裝資料.Rows(0)("聯絡電話"), False)) 'c17聯絡電話
            strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(dta申裝資料.Rows(0)("行動電話"), False)) 'c18身分證字號
            strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(dta申裝資料.Rows(0)("郵遞區號"), False)) 'c19郵遞區號
            strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(dta申裝資料.Rows(0)("公司名稱"), False)) 'c20 t公司名稱
            strSQL = strSQL & "'',"
            strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(dta申裝資料.Rows(0)("統一編號"), False))  '統一編號 c22

            strTP004Msg = ""
            cMSG = ""

            SetTP004Msg(DB, strTP004Msg, cMSG)

            ' Only the staged module labels go into the note, cut to their first 100 characters.
            strzMsg = Microsoft.VisualBasic.Left(strTP004Msg, 100)
            strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(strzMsg, False))

            strSQL = strSQL & "0,NULL,'N',"
            strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(dta申裝資料.Rows(0)("email"), False))
            strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert("paypal", False))
            ' The bill number is also written to c22, the column the transfer routine uses for its
            ' account.
            strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(TP003單號, False))
            strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(by申裝帳號, False))
            strSQL = strSQL & "'','','','',"
            strSQL = strSQL & String.Format("{0},", Fun_Days.SqlInsert(EZPAYTYPE, False))
            strSQL = strSQL & String.Format("{0})", Fun_Days.SqlInsert(ref繳款期限, False))


            DB.objCmd.CommandText = strSQL
            DB.objCmd.ExecuteNonQuery()

            strSQL = " Insert into ralsalioTooL.dbo.TP004"
            strSQL = strSQL & String.Format(" select c02,{0},c04,c05,c06,c07,c08,模組名稱 from #TP004 ", Fun_Days.SqlInsert(TP003單號, False))
            DB.objCmd.CommandText = strSQL
            DB.objCmd.ExecuteNonQuery()

            strSQL = " Drop Table #TP004"
            DB.objCmd.CommandText = strSQL
            DB.objCmd.ExecuteNonQuery()

            ' Assigned only after both inserts and the drop have succeeded.
            refTP003單號 = TP003單號

        Catch ex As Exception
            Err.Description = Err.Description
            Err.Raise(1)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a list of billed items for Fun_Days.PubMSCompUser, separated by full-width commas. It
    ''' includes 企業版費用 when the account's 申裝類別 is 'A', plus the name of each module with 購買方式 '1',
    ''' 計費 'Y' and a billing start before today. On an exception it returns False with the
    ''' description in msgx.
    ''' </summary>
    Private Function Strdetail(ByRef DB As ClassMSDB, ByRef prodetail As String, ByRef msgx As String) As Boolean

        Try
            Dim MsDt As New DataTable
            Dim strSql As String = ""
            Dim i As Integer = 0
            ' Doubling single quotes keeps the account value inside the SQL string literals it is
            ' spliced into.
            Dim strCompUser As String = Replace(Fun_Days.PubMSCompUser & "", "'", "''")
            strSql = " select '企業版費用' as 項目名稱 from telbevia.dbo.EZ申裝資料 a" & _
                     " where a.申裝類別 = 'A'" & _
                     " and a.申裝帳號 = '" & strCompUser & "'" & _
                     " union all" & _
                     " select b.模組名稱 as 項目名稱 from telbevia.dbo.EZ用戶模組 a" & _
                     " left join telbevia.dbo.EZ系統模組 b on  a.模組代碼=b.模組代碼 " & _
                     " where a.開始計費日 < Convert(varchar(10), getdate(), 111) " & _
                     " and a.購買方式='1' and a.計費='Y'" & _
                     " and a.申裝帳號 = '" & strCompUser & "'"

            If Fun_Days.Fun_GetData(DB, strSql, MsDt, False) = True Then

                ' With no rows, prodetail keeps whatever value the caller passed in.
                If MsDt.Rows.Count > 0 Then
                    prodetail = ""
                    For i = 0 To MsDt.Rows.Count - 1
                        prodetail = prodetail & MsDt.Rows(i)(0).ToString & "，"
                    Next
                    ' Removes the single trailing separator; Len counts characters, so the
                    ' full-width comma is exactly one.
                    prodetail = Microsoft.VisualBasic.Left(prodetail, Len(prodetail) - 1)
                End If

            Else
                prodetail = ""
            End If

        Catch ex As Exception
            msgx = Err.Description
            Return False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Lists #TP004's labels in C02 order, each followed by CRLF. For example, labels X and Y give
    ''' "X" CRLF "Y" CRLF. #TP004 must exist on DB's session when this is called. A failed query
    ''' sets the output to empty, while zero rows leave it unchanged, so callers clear it
    ''' beforehand.
    ''' </summary>
    Private Function SetTP004Msg(ByRef DB As ClassMSDB, ByRef prodetail As String, ByRef msgx As String) As Boolean

        Try
            Dim MsDt As New DataTable
            Dim strSql As String = ""
            Dim i As Integer = 0
            strSql = "select 模組名稱 from #TP004 order by C02"

            If Fun_Days.Fun_GetData(DB, strSql, MsDt, False) = True Then

                If MsDt.Rows.Count > 0 Then
                    prodetail = ""
                    For i = 0 To MsDt.Rows.Count - 1
                        prodetail = prodetail & MsDt.Rows(i)(0).ToString & vbCrLf
                    Next
                End If

            Else
                prodetail = ""
            End If

        Catch ex As Exception
            msgx = Err.Description
            Return False
        End Try
        Return True

    End Function

End Class
