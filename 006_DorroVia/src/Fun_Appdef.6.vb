' Accounting helpers that work on a shared ClassDB connection. They delete note rows tied to a
' source document, look up the voucher linked to a document, and fill in blank account-code
' columns on setup tables, creating any missing account codes first. Each function reports failure
' by returning False and putting the exception text in its ByRef message argument, so callers must
' check the Boolean. The fill-in routines call fun_AccCodeadd before they write a code into a
' table, so every code they write has already been passed to BACC.
Imports System.Text
Imports EZTSlogic


Partial Module Fun_Appdef

    ''' <summary>
    ''' Deletes every TBB161 row whose C18/C19 match the given source and source number, but only if
    ''' all of those rows have status "E". Any other status throws, so nothing is deleted.
    ''' </summary>
    Function fun_應收票據_Del(ByRef DB As ClassDB, _
                        ByVal by來源 As String, ByVal by來源單號 As String, ByRef errMessage As String) As Boolean
        Dim strSQL As String = ""
        Dim DT As New DataTable
        Dim sb1 As New Text.StringBuilder
        Dim strErr As String = ""
        Try
            '-- 檢查是否狀態為 已作廢 --
            strSQL = "Select A01 as 應收票據編號,C11 as 目前狀況,C15 as 支票號碼 from TBB161 "
            strSQL &= String.Format(" where C18={0}", SqlInsert(by來源, False))
            strSQL &= String.Format(" and C19={0}", SqlInsert(by來源單號, False))
            DB.objCmd.CommandText = strSQL
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(DT)
            sb1.Clear()
            ' Deletes are only collected in sb1 during the loop. One blocked row throws before
            ' Exec_SqlMSAC runs, so the batch is all or nothing for the rows checked here.
            For i As Integer = 0 To DT.Rows.Count - 1
                If Trim(DT.Rows(i).Item("目前狀況")) <> "E" Then
                    strErr = "應收票據編號:" & Trim(DT.Rows.Item(i).Item("應收票據編號")) & vbCrLf2
                    strErr &= "支票號碼:" & Trim(DT.Rows.Item(i).Item("支票號碼")) & vbCrLf2
                    ' The message says "A" rows are cashed. Every other non-"E" status is reported
                    ' as voided.
                    If Trim(DT.Rows(i).Item("目前狀況")) = "A" Then
                        strErr &= "狀態:已兌現" & vbCrLf2
                    Else
                        strErr &= "狀態:已作廢" & vbCrLf2
                    End If
                    strErr &= "請先變更狀態,才可異動."
                    Throw New ArgumentException(strErr)
                End If

                strSQL = " Delete From TBB161 Where A01={0}"
                strSQL = String.Format(strSQL, DB.sqlstr(DT.Rows(i).Item("應收票據編號"), False))
                sb1.AppendLine(strSQL)
            Next
            DT.Clear()
            ' All queued deletes go to Exec_SqlMSAC as one StringBuilder, after every row has
            ' passed the status check.
            Exec_SqlMSAC(DB, sb1, False, Nothing, Nothing)
            '--------------------

            Return (True)
        Catch ex As Exception
            ' Err.Description holds the message of the caught exception, so the caller gets the
            ' status text built above.
            errMessage = Err.Description
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Same flow as fun_應收票據_Del, but on TBB162. Rows with a status other than "E" block the delete
    ''' and produce a message, and the deletes run only once every row has passed.
    ''' </summary>
    Function fun_應付票據_Del(ByRef DB As ClassDB, _
                        ByVal by來源 As String, ByVal by來源單號 As String, ByRef errMessage As String) As Boolean
        Dim strSQL As String = ""
        Dim DT As New DataTable
        Dim sb1 As New Text.StringBuilder
        Dim strErr As String = ""
        Try
            '-- 檢查是否狀態為 已作廢 --
            strSQL = "Select A01 as 應付票據編號,C11 as 目前狀況,C15 as 支票號碼 from TBB162 "
            strSQL &= String.Format(" where C18={0}", SqlInsert(by來源, False))
            strSQL &= String.Format(" and C19={0}", SqlInsert(by來源單號, False))
            DB.objCmd.CommandText = strSQL
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(DT)
            sb1.Clear()
            For i As Integer = 0 To DT.Rows.Count - 1
                If Trim(DT.Rows(i).Item("目前狀況")) <> "E" Then
                    strErr = "應付票據編號:" & Trim(DT.Rows.Item(i).Item("應付票據編號")) & vbCrLf2
                    strErr &= "支票號碼:" & Trim(DT.Rows.Item(i).Item("支票號碼")) & vbCrLf2
                    If Trim(DT.Rows(i).Item("目前狀況")) = "A" Then
                        strErr &= "狀態:已兌現" & vbCrLf2
                    Else
                        strErr &= "狀態:已作廢" & vbCrLf2
                    End If
                    strErr &= "請先變更狀態,才可異動."
                    Throw New ArgumentException(strErr)
                End If

                ' Each matched row is deleted by its A01 key rather than by the C18/C19 filter, so
                ' only rows that passed the status check are included.
                strSQL = " Delete From TBB162 Where A01={0}"
                strSQL = String.Format(strSQL, DB.sqlstr(DT.Rows(i).Item("應付票據編號"), False))
                sb1.AppendLine(strSQL)
            Next
            DT.Clear()
            Exec_SqlMSAC(DB, sb1, False, Nothing, Nothing)
            '--------------------

            Return (True)
        Catch ex As Exception
            errMessage = Err.Description
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Puts the default "10010" into refWHID when it is blank or whitespace and leaves any other
    ''' value alone. The return value is always an empty string, so the result is in the ByRef
    ''' argument.
    ''' </summary>
    Function fun_收付款_WHID(ByRef refWHID As String) As String
        If Trim(refWHID) = "" Then
            refWHID = "10010"

        End If
        Return ("")
    End Function

    ''' <summary>
    ''' Thin wrapper over BACC.fun_銀行存款 that passes the document number and the 增減碼 value through
    ''' unchanged.
    ''' </summary>
    Public Function fun_銀行存款(ByRef DB As ClassDB, ByVal by銀行往來單號 As String, ByVal byint增減碼 As Short, ByRef errMessage As String) As Boolean
        Try
            Dim blsOK As Boolean = New BACC().fun_銀行存款(DB, by銀行往來單號, byint增減碼, errMessage)


            ' A False result is turned into an exception so it goes through the same catch as real
            ' errors. errMessage ends up holding the same text that BACC wrote.
            If blsOK = False Then
                Throw New ArgumentException(errMessage)
            End If

            Return (True)
        Catch ex As Exception
            errMessage = Err.Description
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Shows the LinkLabel as "傳" with the voucher key in Tag when a TBB154 row points back to this
    ''' source document. Otherwise the link stays hidden.
    ''' </summary>
    Public Function fun_get傳票號碼(ByRef DB As ClassDB, ByVal by來源 As String, ByVal by來源單號 As String, ByRef objlink As LinkLabel) As Boolean
        Dim strSQL As String = ""
        Dim DT As New DataTable
        Dim sb1 As New Text.StringBuilder

        ' The link is reset before the early returns, so a skipped lookup leaves it hidden and
        ' empty instead of showing a value from an earlier document.
        objlink.Visible = False
        objlink.Tag = ""
        objlink.Text = ""

        If PuC836 = "B" Then
            Return (True)

        End If

        If PuC871 = "B" Then
            Return (True)
        End If

        ' A document still showing the auto-number placeholder, or with a blank number, has no
        ' saved number to look up, so the query is skipped.
        If by來源單號 = fw("自動編號") Or by來源單號.Trim = "" Then
            Return (True)

        End If

        Try
            strSQL = "Select A01 from TBB154 "
            strSQL &= String.Format(" where C17={0}", SqlInsert(by來源, False))
            strSQL &= String.Format(" and C18={0}", SqlInsert(by來源單號, False))
            DB.objCmd.CommandText = strSQL
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(DT)
            sb1.Clear()
            ' Only the first matching row is used. An empty A01 there leaves the link hidden.
            If DT.Rows.Count > 0 Then
                objlink.Tag = Trim(DT.Rows(0).Item("A01") & "")
                If objlink.Tag <> "" Then
                    objlink.Visible = True
                    objlink.Text = "傳"
                End If
            End If
            Return (True)
        Catch ex As Exception
            ' A failure returns False with no message, and the link stays hidden.
            Return (False)
        End Try


    End Function

    ''' <summary>
    ''' Fills the blank C06 account code on TBB009AC rows. Row "00001" gets the cash code and every
    ''' other row gets the receivable code.
    ''' </summary>
    Function fun_收款方式_ACCODE_自動處理(ByRef DB As ClassDB, ByRef errmsg As String) As Boolean
        Dim strSQL As String = ""
        Dim DT As New DataTable
        Dim puAC_Ce_現金 As String = AdoConn1.puAC_Ce_現金
        Dim puAC_Ce_應收帳款 As String = AdoConn1.puAC_Ce_應收帳款
        Try
            '-----------------------
            strSQL = " select A01,C01 from TBB009AC"
            ' Rows "00000" and "00004" are left out of the query, and only rows whose C06 is still
            ' empty are picked up. Rows that already have a code are never changed.
            strSQL &= " where A01 not in('00000','00004')"
            strSQL &= " and C06=''"
            DT = AdoConn1.GetDataTable(DB, strSQL, errmsg)
            ' GetDataTable reports trouble through errmsg rather than by throwing, so a nonblank
            ' errmsg counts as failure.
            If errmsg.Trim <> "" Then Throw New ArgumentException(errmsg)

            ' Both fixed codes are made sure to exist once, and only when at least one row needs
            ' filling.
            If DT.Rows.Count > 0 Then
                If fun_AccCodeadd(DB, puAC_Ce_現金, fw("現金"), False, errmsg) = False Then Throw New ArgumentException(errmsg)
                If fun_AccCodeadd(DB, puAC_Ce_應收帳款, fw("應收帳款"), False, errmsg) = False Then Throw New ArgumentException(errmsg)

            End If

            ' The updates run one row at a time through AdoConn1.objCmd, not through DB. Rows
            ' updated before a failure stay updated.
            For i As Integer = 0 To DT.Rows.Count - 1
                Select Case Trim(DT.Rows(i).Item("A01"))
                    Case "00001"
                        strSQL = String.Format(" update TBB009AC set C06={0}", SqlInsert(puAC_Ce_現金, False))
                        strSQL &= String.Format(" where A01={0}", SqlInsert(DT.Rows(i).Item("A01"), False))
                        AdoConn1.objCmd.CommandText = strSQL
                        AdoConn1.objCmd.ExecuteNonQuery()
                    Case "00000"
                    Case "00004"
                    Case Else
                        strSQL = String.Format(" update TBB009AC set C06={0}", SqlInsert(puAC_Ce_應收帳款, False))
                        strSQL &= String.Format(" where A01={0}", SqlInsert(DT.Rows(i).Item("A01"), False))
                        AdoConn1.objCmd.CommandText = strSQL
                        AdoConn1.objCmd.ExecuteNonQuery()
                End Select
            Next

        Catch ex As Exception
            errmsg = Err.Description
            Return (False)
        End Try
        Return (True)
    End Function

    ''' <summary>
    ''' For each detail line of one income/expense document, fills whichever pair of TBA012 account
    ''' columns is blank for that line's item. The pair depends on the header 類別 and the line's
    ''' yCash flag.
    ''' </summary>
    Function fun_其他收入支出_ACCCODE_自動處理(ByRef DB As ClassDB, ByVal by收入支出單號 As String, ByRef errmsg As String) As Boolean
        Dim strSQL As String = ""
        Dim DT As New DataTable
        Dim puAC_Ce_現金 As String = AdoConn1.puAC_Ce_現金
        Dim puAC_Ce_銀行存款 As String = pub_autoCode_銀行存款
        Try
            '-----------------------
            strSQL = " Select a.C01 as 日期,a.C02 as 類別,a.C19 as WhID,b.C01 as Code,c.C01 as CodeName,"
            strSQL &= " b.C02 as flag,b.C03 as 金額,b.C05 as yCash,"
            strSQL &= " c.C11,c.C12,c.C13,c.C14,c.C15,c.C16,c.C17,c.C18 from ((TBB012 a "
            strSQL &= " inner join TBB013 b on a.A01=b.A01)"
            ' The left join keeps detail lines whose item has no TBA012 row. For those lines, Code
            ' still comes from the detail row.
            strSQL &= " left join TBA012 c on b.C01=c.A01)"
            strSQL &= String.Format(" where a.A01={0}", SqlInsert(by收入支出單號, False))
            DT = DB.GetDataTable(DB, strSQL, errmsg)
            If errmsg.Trim <> "" Then Throw New ArgumentException(errmsg)

            ' The cash and bank-deposit codes are made sure to exist once before any line is
            ' processed, and only if the document has lines.
            If DT.Rows.Count > 0 Then
                If fun_AccCodeadd(DB, puAC_Ce_現金, fw("現金"), False, errmsg) = False Then Throw New ArgumentException(errmsg)
                If fun_AccCodeadd(DB, puAC_Ce_銀行存款, fw("銀行存款"), False, errmsg) = False Then Throw New ArgumentException(errmsg)

            End If
            Dim pubAccCode As String = ""
            Dim pubAccName As String = ""
            Dim puset As String = ""
            For i As Integer = 0 To DT.Rows.Count - 1
                ' These are cleared on every line so that nothing built for the previous item is
                ' carried into the next update.
                pubAccCode = ""
                pubAccName = ""
                puset = ""
                ' Type "1" uses C11/C12 for cash lines and C15/C16 for other lines. Any other type
                ' uses C13/C14 for cash lines and C17/C18 for other lines.
                If Trim(DT.Rows(i).Item("類別")) = "1" Then
                    If Trim(DT.Rows(i).Item("yCash")) = "Y" Then
                        ' The update runs only when at least one column of the pair is blank, so
                        ' puset always gets at least one assignment. Columns that already have a
                        ' value are kept.
                        If Trim(DT.Rows(i).Item("C11")) = "" Or Trim(DT.Rows(i).Item("C12")) = "" Then
                            puset = ""
                            If Trim(DT.Rows(i).Item("C11")) = "" Then
                                puset &= " set C11=" & SqlInsert(puAC_Ce_現金, False)
                            End If

                            If Trim(DT.Rows(i).Item("C12")) = "" Then
                                pubAccCode = Trim(DT.Rows(i).Item("Code"))
                                pubAccName = Trim(DT.Rows(i).Item("CodeName"))

                                ' The item's own code is registered with its name before it is
                                ' written into the table. The fixed cash or bank codes were
                                ' registered earlier with False.
                                If fun_AccCodeadd(DB, pubAccCode, pubAccName, True, errmsg) = False Then Throw New ArgumentException(errmsg)

                                ' The first assignment adds " set " and a later one adds a comma.
                                ' For example, with C11 and C12 both blank the result is " set
                                ' C11='cash', C12='code'". With only C12 blank it is " set
                                ' C12='code'".
                                If puset.Trim = "" Then
                                    puset &= " set C12=" & SqlInsert(pubAccCode, False)
                                Else
                                    puset &= ",C12=" & SqlInsert(pubAccCode, False)

                                End If
                            End If
                            strSQL = " update TBA012 " & puset
                            strSQL &= String.Format(" where A01={0}", SqlInsert(DT.Rows(i).Item("Code"), False))
                            AdoConn1.objCmd.CommandText = strSQL
                            AdoConn1.objCmd.ExecuteNonQuery()

                        End If
                    Else
                        If Trim(DT.Rows(i).Item("C15")) = "" Or Trim(DT.Rows(i).Item("C16")) = "" Then
                            puset = ""
                            If Trim(DT.Rows(i).Item("C15")) = "" Then
                                ' For non-cash type "1" lines, the bank-deposit code goes in C15
                                ' and the item code in C16.
                                puset &= " set C15=" & SqlInsert(puAC_Ce_銀行存款, False)
                            End If

                            If Trim(DT.Rows(i).Item("C16")) = "" Then
                                pubAccCode = Trim(DT.Rows(i).Item("Code"))
                                pubAccName = Trim(DT.Rows(i).Item("CodeName"))
                                If fun_AccCodeadd(DB, pubAccCode, pubAccName, True, errmsg) = False Then Throw New ArgumentException(errmsg)

                                If puset.Trim = "" Then
                                    puset &= " set C16=" & SqlInsert(pubAccCode, False)
                                Else
                                    puset &= ",C16=" & SqlInsert(pubAccCode, False)

                                End If
                            End If
                            strSQL = " update TBA012 " & puset

                            strSQL &= String.Format(" where A01={0}", SqlInsert(DT.Rows(i).Item("Code"), False))
                            AdoConn1.objCmd.CommandText = strSQL
                            AdoConn1.objCmd.ExecuteNonQuery()
                        End If
                    End If
                Else
                    If Trim(DT.Rows(i).Item("yCash")) = "Y" Then
                        If Trim(DT.Rows(i).Item("C13")) = "" Or Trim(DT.Rows(i).Item("C14")) = "" Then
                            puset = ""
                            ' In the non-"1" branches the order is reversed. The fixed cash code
                            ' goes in C14 and the item code in C13.
                            If Trim(DT.Rows(i).Item("C14")) = "" Then
                                puset &= " set C14=" & SqlInsert(puAC_Ce_現金, False)
                            End If

                            If Trim(DT.Rows(i).Item("C13")) = "" Then
                                pubAccCode = Trim(DT.Rows(i).Item("Code"))
                                pubAccName = Trim(DT.Rows(i).Item("CodeName"))
                                If fun_AccCodeadd(DB, pubAccCode, pubAccName, True, errmsg) = False Then Throw New ArgumentException(errmsg)

                                If puset.Trim = "" Then
                                    puset &= " set C13=" & SqlInsert(pubAccCode, False)
                                Else
                                    puset &= ",C13=" & SqlInsert(pubAccCode, False)

                                End If
                            End If
                            strSQL = " update TBA012 " & puset

                            strSQL &= String.Format(" where A01={0}", SqlInsert(DT.Rows(i).Item("Code"), False))
                            AdoConn1.objCmd.CommandText = strSQL
                            AdoConn1.objCmd.ExecuteNonQuery()
                        End If
                    Else
                        If Trim(DT.Rows(i).Item("C17")) = "" Or Trim(DT.Rows(i).Item("C18")) = "" Then
                            puset = ""
                            ' For non-cash lines that are not type "1", the bank code goes in C18
                            ' and the item code in C17.
                            If Trim(DT.Rows(i).Item("C18")) = "" Then
                                puset &= " set C18=" & SqlInsert(puAC_Ce_銀行存款, False)
                            End If

                            If Trim(DT.Rows(i).Item("C17")) = "" Then
                                pubAccCode = Trim(DT.Rows(i).Item("Code"))
                                pubAccName = Trim(DT.Rows(i).Item("CodeName"))
                                If fun_AccCodeadd(DB, pubAccCode, pubAccName, True, errmsg) = False Then Throw New ArgumentException(errmsg)

                                If puset.Trim = "" Then
                                    puset &= " set C17=" & SqlInsert(pubAccCode, False)
                                Else
                                    puset &= ",C17=" & SqlInsert(pubAccCode, False)

                                End If
                            End If
                            strSQL = " update TBA012 " & puset

                            strSQL &= String.Format(" where A01={0}", SqlInsert(DT.Rows(i).Item("Code"), False))
                            AdoConn1.objCmd.CommandText = strSQL
                            AdoConn1.objCmd.ExecuteNonQuery()
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            errmsg = Err.Description
            Return (False)
        End Try
        Return (True)
    End Function

    ''' <summary>
    ''' Passes the code, the name, the leupName flag and the global PuC153 to BACC.fun_AccCodeadd,
    ''' and turns a False result into a False return with errmsg set.
    ''' </summary>
    Function fun_AccCodeadd(ByRef DB As ClassDB, ByVal strAc_Code As String, ByVal strAc_Name As String, ByVal leupName As Boolean, ByRef errmsg As String) As Boolean
        Try

            ' PuC153 is read at call time, so the value passed to BACC depends on the global state
            ' when this runs.
            If New BACC().fun_AccCodeadd(DB, strAc_Code, strAc_Name, leupName, PuC153, errmsg) = False Then
                Throw New ArgumentException(errmsg)
            End If

        Catch ex As Exception
            errmsg = Err.Description
            Return (False)
        End Try
        Return (True)
    End Function

End Module
