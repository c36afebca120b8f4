' Builds accounting vouchers from two kinds of income and expense documents, and passes bank
' transaction and receivable note postings on to EZTSlogic.BACC with the logged-in user added. The
' two voucher builders read source rows through DB.GetDataTable. Each creates the voucher master
' with fun_傳票主檔_InUp, which fills in the voucher code, and then adds numbered debit and credit
' lines under that code with fun_傳票明細_InUp. Both builders do nothing and report success when
' PuC836 is "B". Every function raises its failures through Err with a description, copies
' Err.Description into errMessage in the Catch, and returns False.
Imports System.Math
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.FileIO

Partial Module Fun_Appdef
    ''' <summary>
    ''' Builds one voucher for an other-income document: one debit line for the header total, then
    ''' one credit line per detail row with a non-zero amount. The generated voucher code is
    ''' returned through ref傳票編碼.
    ''' </summary>
    Public Function fun_傳票_其他收入_Add(ByRef DB As EZTSlogic.ClassDB, by其他收入單號 As String, byWhID As String, ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        Dim g_Sql As String = "", dt傳票單頭 As New DataTable, dt傳票單身 As New DataTable, str傳票編碼 As String = ""
        Dim int明細項次 As Integer = 0
        ' Cleared first so that a caller never sees an old code when this returns early, finds no
        ' header or fails.
        ref傳票編碼 = ""
        Dim str摘要 As String = ""
        ' With PuC836 set to "B", no voucher is written, and ref傳票編碼 stays empty even though the
        ' result is True.
        If PuC836 = "B" Then Return True
        Try
            'get 單頭 資料
            'CODE 改用 其他收入單號資料(Explode)
            g_Sql = " Select a.*,b.C02 as 顧客名稱"
            ' The left join keeps the header row even when C02 has no match in TBA037, so 顧客名稱 can
            ' be null and is concatenated with "" before it is trimmed.
            g_Sql += " from (TBB171 a left join TBA037 b on a.C02=b.A01)"
            g_Sql += String.Format(" where a.A01={0}", SqlInsert(by其他收入單號, False))
            dt傳票單頭 = DB.GetDataTable(DB, g_Sql, errMessage)
            ' GetDataTable reports failure only through errMessage, so a non-blank message is
            ' turned into a raised error that the Catch converts back.
            If errMessage.Trim <> "" Then Err.Description = errMessage : Err.Raise(1)
            'get 單身 資料
            g_Sql = " Select *"
            g_Sql += " from TBB172 a "
            g_Sql += String.Format(" where a.A01={0}", SqlInsert(by其他收入單號, False))
            dt傳票單身 = DB.GetDataTable(DB, g_Sql, errMessage)
            If errMessage.Trim <> "" Then Err.Description = errMessage : Err.Raise(1)

            ' A missing header is not treated as an error: nothing is written and the function
            ' still returns True with an empty voucher code.
            If dt傳票單頭.Rows.Count > 0 Then
                '傳票單頭 
                If fun_傳票主檔_InUp(DB, CStr(dt傳票單頭.Rows(0).Item("C01")), byWhID, DB.puACC_InCode_其他收入, by其他收入單號, Trim(dt傳票單頭.Rows(0).Item("C03")), str傳票編碼, errMessage) = False Then
                    Err.Description = errMessage : Err.Raise(1)
                End If
                '傳票單身 
                int明細項次 += 1
                str摘要 = "其他收入單號:" & by其他收入單號
                ' The single debit line uses the fixed receivable account and the header total
                ' C08, with the request-form source code rather than the other-income one. Line
                ' number 1 is always this debit.
                If fun_傳票明細_InUp(DB, str傳票編碼, int明細項次.ToString, AdoConn1.puAC_Ce_應收帳款, DB.puACC_InCode_請款單, by其他收入單號, CDBL_X(dt傳票單頭.Rows(0).Item("C08")).ToString, DB.puACC_借, str摘要, errMessage) = False Then
                    Err.Description = errMessage : Err.Raise(1)
                End If
                For Row As Integer = 0 To dt傳票單身.Rows.Count - 1
                    If CDBL_X(dt傳票單身.Rows(Row).Item("C05")) <> 0 Then
                        ' The account check runs only for rows that will be posted, so a
                        ' zero-amount row with a blank C07 does not stop the voucher.
                        If Trim(dt傳票單身.Rows(Row).Item("C07")) = "" Then
                            Err.Description = "明細會計科目必須輸入!!"
                            Err.Raise(1)
                        End If
                        int明細項次 += 1
                        str摘要 = "其他收入單號:" & by其他收入單號
                        ' The summary grows by appending the customer name, detail C01 and detail
                        ' C02, each only when non-blank and separated by single spaces.
                        If Trim(dt傳票單頭.Rows(0).Item("顧客名稱") & "") <> "" Then str摘要 += " " & Trim(dt傳票單頭.Rows(0).Item("顧客名稱") & "")
                        If Trim(dt傳票單身.Rows(Row).Item("C01")) <> "" Then str摘要 += " " & Trim(dt傳票單身.Rows(Row).Item("C01"))
                        If Trim(dt傳票單身.Rows(Row).Item("C02")) <> "" Then str摘要 += " " & Trim(dt傳票單身.Rows(Row).Item("C02"))
                        ' Each credit line uses the row's own account C07 and amount C05. Whether
                        ' the credits add up to the header C08 is not checked here.
                        If fun_傳票明細_InUp(DB, str傳票編碼, int明細項次.ToString, dt傳票單身.Rows(Row).Item("C07").ToString, DB.puACC_InCode_其他收入支出, by其他收入單號, CDBL_X(dt傳票單身.Rows(Row).Item("C05")).ToString, DB.puACC_貸, str摘要, errMessage) = False Then
                            Err.Description = errMessage : Err.Raise(1)
                        End If
                    End If
                Next
                ' The code is handed back only after every line succeeds, so a failure partway
                ' leaves ref傳票編碼 empty.
                ref傳票編碼 = str傳票編碼
            End If

        Catch ex As Exception
            errMessage = Err.Description
            Return False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Builds a voucher for an other income or expense document in which each detail row becomes a
    ''' balanced debit and credit pair. The accounts for each pair come from the item's settings in
    ''' TBA012.
    ''' </summary>
    Public Function fun_傳票_其他收入支出_Add(ByRef DB As EZTSlogic.ClassDB, by收入支出單號 As String, ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        Dim g_Sql As String = "", dt_dbDa As New DataTable
        Dim str傳票編碼 As String = ""
        Dim int明細項次 As Integer = 0
        ref傳票編碼 = ""
        If PuC836 = "B" Then Return True
        Try
            '自動填 函數ACC Code
            If fun_其他收入支出_ACCCODE_自動處理(DB, by收入支出單號, errMessage) = False Then Err.Description = errMessage : Err.Raise(1)
            'get 資料
            'CODE 已改用 明細兩筆 生成傳票
            g_Sql = " Select a.C01 as 日期,a.C02 as 類別,a.C19 as WhID,b.C01 as Code,c.C01 as CodeName,"
            g_Sql += " b.C02 as flag,b.C03 as 金額,b.C05 as yCash,"
            g_Sql += " c.C11,c.C12,c.C13,c.C14,c.C15,c.C16,c.C17,c.C18 from ((TBB012 a "
            ' The inner join returns one row per detail line, with the header fields repeated on
            ' each row. That is why row 0 can supply the date, WhID and 類別 for the master.
            g_Sql += " inner join TBB013 b on a.A01=b.A01)"
            ' The left join supplies the eight account columns C11 to C18 for each item code. An
            ' item with no settings leaves them empty, and the checks below stop on that.
            g_Sql += " left join TBA012 c on b.C01=c.A01)"
            g_Sql += String.Format(" where a.A01={0}", SqlInsert(by收入支出單號, False))
            dt_dbDa = DB.GetDataTable(DB, g_Sql, errMessage)
            If errMessage.Trim <> "" Then Err.Description = errMessage : Err.Raise(1)
            If dt_dbDa.Rows.Count > 0 Then
                '傳票單頭
                Dim str摘要I As String
                ' 類別 "1" means income, and any other value is treated as expense. Because 類別 comes
                ' from the header, every row takes the same branch.
                If Trim(dt_dbDa.Rows(0).Item("類別")) = "1" Then
                    str摘要I = "其他收入:" & by收入支出單號
                Else
                    str摘要I = "其他支出:" & by收入支出單號
                End If
                If fun_傳票主檔_InUp(DB, Trim(dt_dbDa.Rows(0).Item("日期")),
                                    Trim(dt_dbDa.Rows(0).Item("WhID")), DB.puACC_InCode_其他收入支出,
                                    by收入支出單號, str摘要I, str傳票編碼, errMessage) = False Then
                    Err.Description = errMessage : Err.Raise(1)
                End If

            Else
                ' An empty result here means the document has no detail rows or no longer exists,
                ' and the user is asked to query again.
                Err.Description = "請重新,查詢資料."
                Err.Raise(1)
            End If

            Dim Str1會計科目 As String = "", str摘要2 As String = ""
            ' This prefix tells the user where the missing income or expense account mappings are
            ' set up. It opens every account error raised in the loop below.
            Str1會計科目 = "有設置啟用【會計系統】請先至" & vbCrLf2
            Str1會計科目 += "【會計系統】【基本設定】【其他收支項目 對應 會計科目】" & vbCrLf2
            For Row As Integer = 0 To dt_dbDa.Rows.Count - 1
                ' Cash and non-cash income use C11/C12 and C15/C16, and cash and non-cash expense
                ' use C13/C14 and C17/C18, debit first and credit second. Both lines of a pair
                ' post the same 金額.
                If Trim(dt_dbDa.Rows(Row).Item("類別")) = "1" Then
                    '收入
                    '現金與非現金做處理
                    If Trim(dt_dbDa.Rows(Row).Item("yCash")) = "Y" Then
                        '現金
                        If Trim(dt_dbDa.Rows(Row).Item("C11")) = "" Or Trim(dt_dbDa.Rows(Row).Item("C12")) = "" Then
                            Err.Description = Str1會計科目 & "(" & Trim(dt_dbDa.Rows(Row).Item("CodeName")) & ") 對應科目設定,請設定 【收入-現金】【借貸科目】"
                            Err.Raise(1)
                            Exit Function
                        End If
                        int明細項次 += 1
                        str摘要2 = "其他收入:" & by收入支出單號 & " " & Trim(dt_dbDa.Rows(Row).Item("CodeName"))
                        If fun_傳票明細_InUp(DB, str傳票編碼, int明細項次.ToString, Trim(dt_dbDa.Rows(Row).Item("C11")),
                                             DB.puACC_InCode_其他收入支出, by收入支出單號,
                                             CDBL_X(dt_dbDa.Rows(Row).Item("金額")).ToString, DB.puACC_借,
                                             str摘要2, errMessage) = False Then
                            Err.Description = errMessage : Err.Raise(1)
                        End If
                        int明細項次 += 1
                        str摘要2 = "其他收入:" & by收入支出單號 & " " & Trim(dt_dbDa.Rows(Row).Item("CodeName"))
                        If fun_傳票明細_InUp(DB, str傳票編碼, int明細項次.ToString, Trim(dt_dbDa.Rows(Row).Item("C12")),
                                                 DB.puACC_InCode_其他收入支出, by收入支出單號,
                                                 CDBL_X(dt_dbDa.Rows(Row).Item("金額")).ToString, DB.puACC_貸,
                                                 str摘要2, errMessage) = False Then
                            Err.Description = errMessage : Err.Raise(1)
                        End If

                    Else
                        '非現金
                        If Trim(dt_dbDa.Rows(Row).Item("C15")) = "" Or Trim(dt_dbDa.Rows(Row).Item("C16")) = "" Then
                            Err.Description = Str1會計科目 & "(" & Trim(dt_dbDa.Rows(Row).Item("CodeName")) & ") 對應科目設定,請設定 【收入-非現金】【借貸科目】"
                            Err.Raise(1)
                            Exit Function
                        End If
                        int明細項次 += 1
                        str摘要2 = "其他收入:" & by收入支出單號 & " " & Trim(dt_dbDa.Rows(Row).Item("CodeName"))
                        If fun_傳票明細_InUp(DB, str傳票編碼, int明細項次.ToString, Trim(dt_dbDa.Rows(Row).Item("C15")),
                                             DB.puACC_InCode_其他收入支出, by收入支出單號,
                                             CDBL_X(dt_dbDa.Rows(Row).Item("金額")).ToString, DB.puACC_借,
                                             str摘要2, errMessage) = False Then
                            Err.Description = errMessage : Err.Raise(1)
                        End If
                        int明細項次 += 1
                        str摘要2 = "其他收入:" & by收入支出單號 & " " & Trim(dt_dbDa.Rows(Row).Item("CodeName"))
                        If fun_傳票明細_InUp(DB, str傳票編碼, int明細項次.ToString, Trim(dt_dbDa.Rows(Row).Item("C16")),
                                                 DB.puACC_InCode_其他收入支出, by收入支出單號,
                                                 CDBL_X(dt_dbDa.Rows(Row).Item("金額")).ToString, DB.puACC_貸,
                                                 str摘要2, errMessage) = False Then
                            Err.Description = errMessage : Err.Raise(1)
                        End If

                    End If

                Else
                    '支出
                    '現金與非現金做處理
                    If Trim(dt_dbDa.Rows(Row).Item("yCash")) = "Y" Then
                        '現金
                        If Trim(dt_dbDa.Rows(Row).Item("C13")) = "" Or Trim(dt_dbDa.Rows(Row).Item("C14")) = "" Then
                            Err.Description = Str1會計科目 & "(" & Trim(dt_dbDa.Rows(Row).Item("CodeName")) & ") 對應科目設定,請設定 【支出-現金】【借貸科目】"
                            Err.Raise(1)
                            Exit Function
                        End If
                        int明細項次 += 1
                        str摘要2 = "其他支出:" & by收入支出單號 & " " & Trim(dt_dbDa.Rows(Row).Item("CodeName"))
                        If fun_傳票明細_InUp(DB, str傳票編碼, int明細項次.ToString, Trim(dt_dbDa.Rows(Row).Item("C13")),
                                             DB.puACC_InCode_其他收入支出, by收入支出單號,
                                             CDBL_X(dt_dbDa.Rows(Row).Item("金額")).ToString, DB.puACC_借,
                                             str摘要2, errMessage) = False Then
                            Err.Description = errMessage : Err.Raise(1)
                        End If
                        int明細項次 += 1
                        str摘要2 = "其他支出:" & by收入支出單號 & " " & Trim(dt_dbDa.Rows(Row).Item("CodeName"))
                        If fun_傳票明細_InUp(DB, str傳票編碼, int明細項次.ToString, Trim(dt_dbDa.Rows(Row).Item("C14")),
                                                 DB.puACC_InCode_其他收入支出, by收入支出單號,
                                                 CDBL_X(dt_dbDa.Rows(Row).Item("金額")).ToString, DB.puACC_貸,
                                                 str摘要2, errMessage) = False Then
                            Err.Description = errMessage : Err.Raise(1)
                        End If

                    Else
                        '非現金
                        If Trim(dt_dbDa.Rows(Row).Item("C17")) = "" Or Trim(dt_dbDa.Rows(Row).Item("C18")) = "" Then
                            Err.Description = Str1會計科目 & "(" & Trim(dt_dbDa.Rows(Row).Item("CodeName")) & ") 對應科目設定,請設定 【支出-非現金】【借貸科目】"
                            Err.Raise(1)
                            Exit Function
                        End If
                        int明細項次 += 1
                        str摘要2 = "其他支出:" & by收入支出單號 & " " & Trim(dt_dbDa.Rows(Row).Item("CodeName"))
                        If fun_傳票明細_InUp(DB, str傳票編碼, int明細項次.ToString, Trim(dt_dbDa.Rows(Row).Item("C17")),
                                             DB.puACC_InCode_其他收入支出, by收入支出單號,
                                             CDBL_X(dt_dbDa.Rows(Row).Item("金額")).ToString, DB.puACC_借,
                                             str摘要2, errMessage) = False Then
                            Err.Description = errMessage : Err.Raise(1)
                        End If
                        int明細項次 += 1
                        str摘要2 = "其他支出:" & by收入支出單號 & " " & Trim(dt_dbDa.Rows(Row).Item("CodeName"))
                        If fun_傳票明細_InUp(DB, str傳票編碼, int明細項次.ToString, Trim(dt_dbDa.Rows(Row).Item("C18")),
                                                 DB.puACC_InCode_其他收入支出, by收入支出單號,
                                                 CDBL_X(dt_dbDa.Rows(Row).Item("金額")).ToString, DB.puACC_貸,
                                                 str摘要2, errMessage) = False Then
                            Err.Description = errMessage : Err.Raise(1)
                        End If

                    End If
                End If
            Next
            ' Set only after every row's pair has been written, so any error leaves ref傳票編碼 empty.
            ref傳票編碼 = str傳票編碼
        Catch ex As Exception
            ' Errors raised through Err.Raise carry their description here. The caller receives it
            ' in errMessage along with False.
            errMessage = Err.Description
            Return False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Passes all arguments through to BACC.fun_銀行往來_SysTem and inserts PubLoginID just before
    ''' ref往來編號. The new record number comes back through ref往來編號.
    ''' </summary>
    Public Function fun_銀行往來_SysTem(ByRef DB As EZTSlogic.ClassDB, by日期 As String, by往來分類 As String, by銀行碼 As String, byWhID As String, by金額 As Double, by來源單別 As String, by來源單號 As String, by備註 As String, ByRef ref往來編號 As String, ByRef errMessage As String) As Boolean

        Try
            Dim BA As New EZTSlogic.BACC
            If BA.fun_銀行往來_SysTem(DB, by日期, by往來分類, by銀行碼, byWhID, by金額, by來源單別, by來源單號, by備註, ref往來編號, PubLoginID, errMessage) = False Then
                Err.Description = errMessage : Err.Raise(1)
            End If
            Return True
        Catch ex As Exception
            errMessage = Err.Description
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Forwards the receipt's note posting to BACC and inserts PubLoginID before the remark
    ''' argument, so the order differs from this function's own parameter list. Any failure message
    ''' from BACC is returned through errMessage.
    ''' </summary>
    Public Function fun_收款_應收票據_SysTem(ByRef DB As EZTSlogic.ClassDB, str收款單號 As String, str日期 As String, str據點代號 As String, str託收銀行 As String, stradd備註 As String, ByRef errMessage As String) As Boolean
        Try
            Dim BA As New EZTSlogic.BACC
            If BA.fun_收款_應收票據_SysTem(DB, str收款單號, str日期, str據點代號, str託收銀行, PubLoginID, stradd備註, errMessage) = False Then
                Err.Description = errMessage : Err.Raise(1)
            End If
            Return True
        Catch ex As Exception
            errMessage = Err.Description
            Return False
        End Try
    End Function

End Module
