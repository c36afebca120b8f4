' Writes source-document postings into the accounting tables: it adds a receivable-note row,
' builds a two-line voucher for a product issue, and deletes the vouchers and bank-transaction
' rows linked to a source document. The voucher builder calls the voucher-master helper first and
' uses the voucher number it returns as the key for each detail line. The master helper and the
' voucher delete both read max(A01) from TBB158 as the last closed posting month and refuse to
' touch that month or any earlier one. Every function reports failure through a False return and
' the ByRef errMessage, and never throws.
Imports EZTSlogic.BACC
Imports EZTSlogic.basCode
Imports EZTSlogic.AppClass
Imports System.Text
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NPOI.HSSF.UserModel
Partial Module Fun_Appdef
    ''' <summary>
    ''' Inserts one TBB161 row for an incoming note and returns its new key through ref應收票據單號. The
    ''' key is cleared first, so it stays empty on any failure and holds the inserted key only after
    ''' ExecuteNonQuery succeeds.
    ''' </summary>
    Friend Function fun_應收票據_SysTem(ByRef DB As EZTSlogic.ClassDB, _
                   ByVal str來源單別 As String, _
                   ByVal str來源單號 As String, _
                   ByVal str收票日期 As String, _
                   ByVal str支票兌現日 As String, _
                   ByVal str據點代號 As String, _
                   ByVal str託收銀行 As String, _
                   ByVal str支票號碼 As String, _
                   ByVal dec票據金額 As Double, _
                   ByVal str備註 As String, _
                   ByRef ref應收票據單號 As String, _
                   ByRef errMessage As String) As Boolean
        Dim s1 As String = ""
        Dim sFieldList As String = ""
        ref應收票據單號 = ""
        Try
            ' The key comes from NumberMY on AdoConn1, not on the DB passed in, and is taken
            ' before the insert runs.
            Dim sortMax As String = NumberMY(AdoConn1, "TBB161", "A01", Fun_Days.Cdays, False)
            ' Thirty-one columns are listed here (A01 plus C01 to C30), and the value list below
            ' must add exactly one value per column, in the same order.
            sFieldList = "A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10"
            sFieldList = sFieldList & "  ,C11,C12,C13,C14,C15,C16,C17,C18,C19,C20"
            sFieldList = sFieldList & "  ,C21,C22,C23,C24,C25,C26,C27,C28,C29,C30"

            s1 = " insert into TBB161 (" + sFieldList + ") values ("
            s1 = s1 & SqlInsert(sortMax, False) & ","
            s1 = s1 & SqlInsert(str收票日期, False) & ","   '收票日期
            s1 = s1 & SqlInsert(str支票兌現日, False) & ","  '票據到期日
            ' C03 gets the same date as C02, so both the due date and the uncashed-amount base
            ' date equal the cheque cash date.
            s1 = s1 & SqlInsert(str支票兌現日, False) & "," '未兌現金額計算基準
            s1 = s1 & SqlInsert("", False) & "," '承兌人代號
            s1 = s1 & SqlInsert("", False) & "," '承兌人
            s1 = s1 & SqlInsert("", False) & "," '客戶代號
            s1 = s1 & SqlInsert("", False) & "," '簡稱
            s1 = s1 & SqlInsert(dec票據金額.ToString, True) & "," '票據金額
            s1 = s1 & SqlInsert("", False) & "," '未兌現金額
            s1 = s1 & SqlInsert("0", True) & "," '利息
            s1 = s1 & SqlInsert("E", False) & "," '狀態
            s1 = s1 & SqlInsert(str託收銀行, False) & "," '託收銀行代號
            s1 = s1 & SqlInsert("", False) & "," '託收銀行部門
            s1 = s1 & SqlInsert("", False) & "," '託收銀行帳號
            s1 = s1 & SqlInsert(str支票號碼, False) & "," '票號
            s1 = s1 & SqlInsert("", False) & "," '字軌
            s1 = s1 & SqlInsert("", False) & "," '保密事項
            s1 = s1 & SqlInsert(str來源單別, False) & "," '來源單別 
            s1 = s1 & SqlInsert(str來源單號, False) & "," '來源單號 
            s1 = s1 & SqlInsert("S", False) & "," '來源資料
            ' Both timestamps use the invariant culture, so the text format does not depend on the
            ' machine's regional settings.
            s1 = s1 & SqlInsert(Date.Now.ToString("yyyy/MM/dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture), False) & "," '建立日期
            s1 = s1 & SqlInsert(Date.Now.ToString("yyyy/MM/dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture), False) & "," '異動日期
            s1 = s1 & SqlInsert(PubLoginID, False) & "," '建立人員
            s1 = s1 & SqlInsert(PubLoginID, False) & "," '異動人員
            s1 = s1 & SqlInsert(str備註, False) & "," '備註
            s1 = s1 & SqlInsert("A", False) & "," 'A:新增 D:刪除
            s1 = s1 & SqlInsert(str據點代號, False) & "," 'E01 據點
            s1 = s1 & SqlInsert("", False) & "," 'E02 部門
            s1 = s1 & SqlInsert("", False) & "," 'E03 區域
            s1 = s1 & SqlInsert("0", True) & ")"

            DB.objCmd.CommandText = s1
            DB.objCmd.ExecuteNonQuery()
            '-----------------------------------------
            ref應收票據單號 = sortMax
            Return True
        Catch ex As Exception
            ' Err.Description is copied into errMessage, and that covers exceptions thrown by the
            ' insert as well.
            errMessage = Err.Description
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Posts a product-issue voucher for one requisition number and returns the voucher number
    ''' through ref傳票編碼. It returns True with an empty number when nothing is posted, so callers
    ''' must check the number and not only the Boolean.
    ''' </summary>
    Public Function fun_傳票_產品出庫_Add(ByRef DB As EZTSlogic.ClassDB, _
           ByVal by領料單號 As String, _
           ByRef ref傳票編碼 As String, _
           ByRef errMessage As String) As Boolean
        Dim s1 As String = ""
        Dim table1 As DataTable = New DataTable
        Dim table2 As DataTable = New DataTable
        Dim c8 As String = ""
        Dim i21 As Integer = 0
        ref傳票編碼 = ""
        Dim s傳票摘要 As String = ""
        '-----------------------------------
        If PuC836 = "B" Then Return True
        Try
            ' The payment-method account-code routine runs before the requisition is read, and a
            ' failure there stops the posting.
            If fun_收款方式_ACCODE_自動處理(DB, errMessage) = False Then
                Err.Description = errMessage
                ' Err.Raise jumps to the Catch block, which turns Err.Description into the
                ' returned error message. The other functions here use the same pattern.
                Err.Raise(1)
            End If
            s1 = " Select *"
            s1 = s1 & " from TBB018 a"
            s1 = s1 & String.Format(" where a.A01={0}", SqlInsert(by領料單號, False))
            table1 = DB.GetDataTable(DB, s1, errMessage)
            If errMessage.Trim <> "" Then
                Err.Description = errMessage
                Err.Raise(1)
            End If
            ' The amount is the sum of each TBB019 line's C04 multiplied by the matching TBA011
            ' item's C34, for this one requisition.
            s1 = " select a.A01,sum(a.C04*b.C34) as Amt from TBB019 a "
            s1 = s1 & " left join TBA011 b on a.C02=b.A01"
            s1 = s1 & String.Format(" where  a.A01={0} group by a.A01", SqlInsert(by領料單號, False))
            DB.objCmd.CommandText = s1
            DB.objAdapt.SelectCommand = DB.objCmd
            table2 = DB.GetDataTable(DB, s1, errMessage)
            If errMessage.Trim <> "" Then
                Err.Description = errMessage
                Err.Raise(1)
            End If
            '-----------------------------------------------
            If table1.Rows.Count > 0 And table2.Rows.Count > 0 Then
                If Fun_App10.Trim(table1.Rows(0)("C09")) = "1" Then

                    '--------------------------------------
                    Dim str_Cr_Code As String = ""
                    Dim str_De_Code As String = ""
                    ' The amount is rounded once to intRound places, and that one value is used on
                    ' both lines, so the debit and the credit always match.
                    Dim Amt As String = RoundS(CDBL_X(table2.Rows(0)("Amt") & ""), intRound)
                    str_Cr_Code = Fun_App10.Trim(table1.Rows(0)("C18")) '資產減項科目
                    str_De_Code = Fun_App10.Trim(table1.Rows(0)("C11"))  '費用
                    ' The credit account in C18 is required, and the check runs before the voucher
                    ' master is created. A missing account therefore leaves no master behind.
                    If Fun_App10.Trim(str_Cr_Code) = "" Then
                        Err.Description = "勾選【產生營業費用】" & vbCrLf2 & "請選擇,資產減項科目。"
                        Err.Raise(1)
                    End If
                    ' C01 supplies the voucher date, C11 is passed in the WhID slot and C07 is the
                    ' summary. The new voucher number comes back in c8.
                    If fun_傳票主檔_InUp(DB, CStr(table1.Rows(0)("C01")), str_De_Code, _
                                 DB.puACC_InCode_商品出庫, by領料單號, Fun_App10.Trim(table1.Rows(0)("C07")), c8, errMessage) = False Then
                        Err.Description = errMessage
                        Err.Raise(1)
                    End If
                    '--------------------------------------
                    Dim s_where As String = ""
                    Dim puAccCode As String = ""
                    Dim s_C1 As String = fw("報廢")
                    Dim s_C2 As String = fw("消耗")
                    Dim s_C3 As String = fw("其他用途")
                    ' A non-blank PuC719, PuC720 or PuC721 replaces the default label text for
                    ' that usage type.
                    If PuC719.Trim <> "" Then s_C1 = PuC719
                    If PuC720.Trim <> "" Then s_C2 = PuC720
                    If PuC721.Trim <> "" Then s_C3 = PuC721

                    ' C08 picks both the expense account and its label: "1" and "2" get their own
                    ' accounts, and every other value, blank included, uses the C868 account.
                    Select Case Fun_App10.Trim(table1.Rows(0)("C08"))
                        Case "1" '//費用 (1:報廢，2:消耗，3:其他)
                            puAccCode = DB.puAC_Ce_產品出庫費用C866
                            s_where = s_C1
                        Case "2"
                            puAccCode = DB.puAC_Ce_產品出庫費用C867
                            s_where = s_C2
                        Case Else
                            puAccCode = DB.puAC_Ce_產品出庫費用C868
                            s_where = s_C3
                    End Select
                    '--------------------------------------
                    '--------------------------------------
                    i21 += 1
                    s傳票摘要 = "商品出庫單號:" & by領料單號 & " 商品出庫," & s_where & "費用"
                    ' c8 is passed both as the voucher number and as the source number of the
                    ' detail line.
                    If fun_傳票明細_InUp(DB, c8, i21.ToString, puAccCode, DB.puACC_InCode_商品出庫, c8, CDBL_X(Amt).ToString, DB.puACC_借, s傳票摘要, errMessage) = False Then
                        Err.Description = errMessage
                        Err.Raise(1)
                    End If
                    '--------------------------------------
                    '付款方式傳票處理
                    '--------------------------------------
                    i21 += 1
                    s傳票摘要 = "商品出庫單號:" & by領料單號 & " 商品出庫," & s_where & "費用"

                    ' The credit line posts the same amount to the account from header C18.
                    If fun_傳票明細_InUp(DB, c8, i21.ToString, str_Cr_Code, DB.puACC_InCode_商品出庫, c8, CDBL_X(Amt).ToString, DB.puACC_貸, s傳票摘要, errMessage) = False Then
                        Err.Description = errMessage
                        Err.Raise(1)
                    End If
                    '--------------------------------------
                    ref傳票編碼 = c8
                    '--------------------------------------
                End If
            End If
            '--------------------------------------
        Catch ex As Exception
            errMessage = Err.Description
            Return False
        End Try
        '-----------------------------------------
        Return True
        '-----------------------------------------
    End Function

    ''' <summary>
    ''' Creates a voucher master through BACC.fun_AccMaster_InUp, after checking the date and the
    ''' closed period, and returns the new voucher number.
    ''' </summary>
    Public Function fun_傳票主檔_InUp(ByRef DB As EZTSlogic.ClassDB, _
          ByVal by傳票日期 As String, _
          ByVal byWhID As String, _
          ByVal by來源單據 As String, _
          ByVal by來源單號 As String, _
          ByVal by摘要 As String, _
          ByRef ref傳票號碼 As String, _
          ByRef errMessage As String) As Boolean
        ref傳票號碼 = ""
        '-----------------------------------
        Try
            Dim ACCX As EZTSlogic.BACC = New EZTSlogic.BACC
            Dim t_ACCA01 As String = ""
            If by傳票日期.Trim = "" Then
                Err.Description = "傳票日期異常!!"
                Err.Raise(1)
            Else
                ' ChackDay returns error text, and any non-blank result rejects the date.
                errMessage = ChackDay(by傳票日期, "傳票日期", True)
                If errMessage.Trim <> "" Then
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
            End If
            'fun_AccMaster_InUp
            t_ACCA01 = Fun_App10.Trim(DB.GetData(DB, " Select max(A01) from TBB158", False) & "")
            ' The check compares text: the first seven characters of a "yyyy/MM/dd" date give
            ' "yyyy/MM", which is compared with the stored closed month. A date in that month or
            ' any earlier month is refused.
            If Left(by傳票日期, 7) <= t_ACCA01 Then
                Err.Description = "已過帳年月:" & t_ACCA01 & vbCrLf2 &
                    t_ACCA01 & "資料無法新增.修改.刪除,含之前資料" & vbCrLf2 &
                    "請先至【會計系統】【過帳月結】" & vbCrLf2 &
                    "刪除過帳資料."
                Err.Raise(1)
            End If
            '-----------------------------------
            If ACCX.fun_AccMaster_InUp(DB, _
                        by傳票日期, _
                        byWhID, _
                        by來源單據, _
                        by來源單號, _
                        by摘要, _
                        PubLoginID, _
                        ref傳票號碼, _
                        errMessage) = False Then
                Err.Description = errMessage
                Err.Raise(1)
            Else
                ' A success result that still returns a blank voucher number is treated as a
                ' failure, so callers never receive an empty number together with True.
                If ref傳票號碼.Trim = "" Then
                    Err.Description = "傳票號碼取得失敗,請重新執行一次."
                    Err.Raise(1)
                End If
            End If
            '-----------------------------------
        Catch ex As Exception
            errMessage = Err.Description
            Return False
        End Try
        '-----------------------------------------
        Return True
        '-----------------------------------------
    End Function
    ''' <summary>
    ''' Adds one voucher detail line through BACC.fun_AccDetails_InUp. It refuses a blank account
    ''' code before calling it.
    ''' </summary>
    Public Function fun_傳票明細_InUp(ByRef DB As EZTSlogic.ClassDB, _
         ByVal by傳票號碼 As String, _
         ByVal by傳票序號 As Integer, _
         ByVal bystr科目碼 As String, _
         ByVal by來源 As String, _
         ByVal by來源單號 As String, _
         ByVal by金額 As String, _
         ByVal by借貸 As String, _
         ByVal by摘要 As String, _
         ByRef errMessage As String) As Boolean
        '-----------------------------------
        Try
            Dim ACCX As EZTSlogic.BACC = New EZTSlogic.BACC
            If bystr科目碼.Trim = "" Then
                Err.Description = "錯誤!!科目碼,不得空白!!"
                Err.Raise(1)
            End If
            '--------------------------------------------
            If ACCX.fun_AccDetails_InUp(DB, _
                    by傳票號碼, _
                        by傳票序號, _
                        bystr科目碼, _
                        by來源, _
                        by來源單號, _
                        by金額, _
                        by借貸, _
                        by摘要, _
                        errMessage) = False Then
                Err.Description = errMessage
                Err.Raise(1)
            End If
            '-----------------------------------
        Catch ex As Exception
            errMessage = Err.Description
            Return False
        End Try
        '-----------------------------------------
        Return True
        '-----------------------------------------
    End Function
    ''' <summary>
    ''' Deletes every voucher whose TBB154 row carries this source type in C17 and this source
    ''' number in C18, and removes each voucher's TBB155 details with it.
    ''' </summary>
    Public Function fun_傳票_Del(ByRef DB As EZTSlogic.ClassDB, _
          ByVal by來源 As String, _
          ByVal by來源單號 As String, _
          ByRef errMessage As String) As Boolean
        Dim s1 As String = ""
        Dim dataA As DataTable = New DataTable
        Dim str_sql As New StringBuilder
        Try
            ' The closed month is read once, then checked against each voucher's date in C01
            ' inside the loop.
            Dim t_ACCA01 As String = Fun_App10.Trim(DB.GetData(DB, " Select max(A01) from TBB158", False) & "")
            s1 = "Select A01,C01 from TBB154 "
            s1 = s1 & String.Format(" where C17={0}", SqlInsert(by來源, False))
            s1 = s1 & String.Format(" and C18={0}", SqlInsert(by來源單號, False))
            DB.objCmd.CommandText = s1
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(dataA)
            str_sql.Clear()
            ' The deletes are only collected here and are run together after the loop. A
            ' closed-period voucher anywhere in the list therefore aborts the whole call before
            ' anything is deleted.
            For i As Int32 = 0 To dataA.Rows.Count - 1
                If Left(CStr(dataA.Rows(i)("C01")), 7) <= t_ACCA01 Then
                    Err.Description = "已過帳年月:" & t_ACCA01 & vbCrLf2 &
                                  t_ACCA01 & "資料無法新增.修改.刪除,含之前資料" & vbCrLf2 &
                                  "請先至【會計系統】【過帳月結】" & vbCrLf2 &
                                  "刪除過帳資料."
                    Err.Raise(1)
                End If
                ' For each voucher, the TBB155 detail delete is queued before the TBB154 master
                ' delete.
                s1 = " Delete From TBB155 Where A01={0}"
                s1 = String.Format(s1, DB.sqlstr(dataA.Rows(i)("A01"), False))
                str_sql.AppendLine(s1)

                s1 = " Delete From TBB154 Where A01={0} "
                s1 = String.Format(s1, DB.sqlstr(dataA.Rows(i)("A01"), False))
                str_sql.AppendLine(s1)
            Next
            dataA.Clear()
            ' With no matching vouchers, the batch passed here is empty.
            Fun_Days.Exec_SqlMSAC(DB, str_sql, False, Nothing, Nothing)
            Return True
        Catch ex As Exception
            errMessage = Err.Description
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Removes the TBB159 bank-transaction rows whose C12 and C13 match the source type and number.
    ''' </summary>
    Public Function fun_銀行往來_Del(ByRef DB As EZTSlogic.ClassDB, _
         ByVal by來源 As String, _
         ByVal by來源單號 As String, _
         ByRef errMessage As String) As Boolean
        Dim s1 As String = ""
        Dim dataA As DataTable = New DataTable
        Dim str_sql As New StringBuilder
        Try
            s1 = "Select A01 from TBB159 "
            s1 = s1 & String.Format(" where C12={0}", SqlInsert(by來源, False))
            s1 = s1 & String.Format(" and C13={0}", SqlInsert(by來源單號, False))
            DB.objCmd.CommandText = s1
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(dataA)
            str_sql.Clear()
            For i As Int32 = 0 To dataA.Rows.Count - 1
                ' fun_銀行存款 runs right away for each row, with -1 as its third argument, while the
                ' row deletes are only queued. If a later row fails, the earlier rows have already
                ' been through fun_銀行存款, and no delete runs.
                If fun_銀行存款(DB, CStr(dataA.Rows(i)("A01")), -1, errMessage) = False Then
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
                ' ---------------------------------------------------------------------------------
                s1 = " Delete From TBB159 Where A01={0}"
                s1 = String.Format(s1, DB.sqlstr(dataA.Rows(i)("A01"), False))
                str_sql.AppendLine(s1)
            Next
            dataA.Clear()
            ' The queued TBB159 deletes run together in one call after every row has gone through
            ' fun_銀行存款.
            Fun_Days.Exec_SqlMSAC(DB, str_sql, False, Nothing, Nothing)
            Return True
        Catch ex As Exception
            errMessage = Err.Description
            Return False
        End Try
    End Function
End Module
