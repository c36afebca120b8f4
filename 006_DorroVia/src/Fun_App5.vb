' Validates product codes, barcodes and API codes against TBA011 and related tables, builds the
' next automatic product number, strips control characters from scanned barcodes, and passes
' order, sales, sales-return and restock documents on to allocation converters. The check
' functions share one pattern: a failed rule sets Err.Description and calls Err.Raise, and the
' Catch copies that text into a ByRef message and returns False. Callers test the Boolean and show
' the message. fun_newItem_CodeGet calls get_new_strno when PuC15 is "A". The allocation wrappers
' add the module values PuC153 and PubLoginID before calling the converter.
Imports System.Text
Imports EZTSlogic

Partial Module Fun_App5
    ''' <summary>
    ''' Runs the barcode rules in order and stops at the first failure: the reserved six-character
    ''' prefix, the PuEzBarCodeB marker, TBA011.C30, TBA011PrTyX.C05, then TBA176.C01. Each table
    ''' lookup excludes its own code (cItemCode, by_配對折扣碼, by_多條碼商品代碼), so a record being edited
    ''' does not clash with its own barcode.
    ''' </summary>
    Public Function fun_chack_ItemBarcode(ByVal cName As String, ByVal cItemCode As String,
                                          ByVal cBardCode As String, ByRef referrmsg As String,
                                          Optional ByVal by_配對折扣碼 As String = "",
                                          Optional ByVal by_多條碼商品代碼 As String = "") As Boolean
        fun_chack_ItemBarcode = False
        Dim strSQL As String
        Dim tb As New DataTable

        Try
            cBardCode = Trim(cBardCode)
            referrmsg = ""

            ' 條碼前六碼為 EzBarcode 不可使用
            If cBardCode.Trim.Length >= 6 Then
                ' The comparison ignores case, so a barcode starting with the PuEzBarCode text in
                ' lower case is still rejected.
                If PuEzBarCode.ToUpper = cBardCode.Substring(0, 6).ToUpper Then
                    Err.Description = "條碼前六碼不可使用：" & PuEzBarCode & ",系統已使用。"
                    Err.Raise(1)
                End If
            End If
            ' 條碼出現新品條碼起頭不可使用
            If InStr_fw(cBardCode, PuEzBarCodeB) <> 0 Then
                Err.Description = "條碼不可使用" & PuEzBarCodeB & ",系統已使用。"
                Err.Raise(1)
            End If
            '減少迴圈查詢,先先出商品主檔條碼
            '================================================== 商品主檔的條碼=============================================================
            strSQL = " select A01,C27,C51 from TBA011 where C30<>'' and C30={0} and A01<>{1}"
            strSQL = String.Format(strSQL, SqlInsert(cBardCode, False), SqlInsert(cItemCode, False))
            Fun_GetData(AdoConn1, strSQL, tb, False)
            ' Only the first matching row is reported. A nonblank C51 labels it 組合代碼 instead of
            ' 商品代碼, and C27 = "Y" adds the 失效商品 marker.
            If tb.Rows.Count <> 0 Then
                Dim cItemKindTitle As String = ""
                If Trim(tb.Rows(0)("C51")) = "" Then
                    cItemKindTitle = "商品代碼"
                Else
                    cItemKindTitle = "組合代碼"
                End If
                If Trim(tb.Rows(0)("C27")) = "Y" Then
                    cItemKindTitle = cItemKindTitle & " 失效商品"
                End If
                Err.Description = cItemKindTitle & "[" & tb.Rows(0)("A01").ToString.Trim & "]已使用條碼:" & cBardCode
                Err.Raise(1)
            End If
            ' Reset also drops the columns, so the join query below fills tb with a fresh schema
            ' instead of merging into the first result.
            tb.Clear()
            tb.Reset()

            '商品別名,售價異動記錄檔[TBA011PrTy]及[TBA011PrTyX],不會寫別名條碼
            Dim strBardCode As String = ""
            strSQL = " select A01 from TBA011PrTyX where C05<>'' and C05={0} and A01<>{1}"
            strSQL = String.Format(strSQL, SqlInsert(cBardCode, False), SqlInsert(by_配對折扣碼, False))
            ' This overload returns a single value as a string, so a blank result means no other
            ' row in TBA011PrTyX uses the barcode.
            strBardCode = Fun_GetData(AdoConn1, strSQL, False).Trim
            If strBardCode <> "" Then
                Err.Description = fw("配對折扣代碼[" & strBardCode & "]已使用條碼:" & cBardCode)
                Err.Raise(1)
            End If

            '20160518
            strSQL = " select a.A01,a.C27,a.C51 from TBA011 a inner join TBA176 b on a.A01=b.A01"
            strSQL = strSQL & " where b.C01<>'' and b.C01={0} and a.A01<>{1}"
            strSQL = String.Format(strSQL, SqlInsert(cBardCode, False), SqlInsert(by_多條碼商品代碼, False))
            Fun_GetData(AdoConn1, strSQL, tb, False)
            If tb.Rows.Count <> 0 Then
                Dim cItemKindTitle As String = ""
                If Trim(tb.Rows(0)("C51")) = "" Then
                    cItemKindTitle = "商品代碼"
                Else
                    cItemKindTitle = "組合代碼"
                End If
                If Trim(tb.Rows(0)("C27")) = "Y" Then
                    cItemKindTitle = cItemKindTitle & " 失效商品"
                End If
                Err.Description = cItemKindTitle & "[" & tb.Rows(0)("A01").ToString.Trim & "]已使用在(商品多條碼):" & cBardCode
                Err.Raise(1)
            End If

            tb.Clear()
            tb.Reset()
            '================================================== 商品主檔的條碼=============================================================
            fun_chack_ItemBarcode = True

        Catch ex As Exception
            ' Err.Raise throws, so every failed rule ends here and its message becomes referrmsg.
            referrmsg = Err.Description
            fun_chack_ItemBarcode = False
        End Try
    End Function

    '檢查字元 '20160621
    Public Function fun_chack_char(by_sdata As String) As Boolean
        fun_chack_char = False
        Try
            by_sdata = Trim(by_sdata)
            For ii As Integer = 0 To by_sdata.Length - 1

                Dim strdata As String = by_sdata.Substring(ii, 1)
                Dim cc As String = Chr(Asc(strdata))
                If strdata <> cc Then Return False
            Next
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    '條碼去除異常
    Public Function fun_條碼去除異常(ByRef ref_s條碼 As String) As Boolean
        fun_條碼去除異常 = False
        Try
            ref_s條碼 = IIf(ref_s條碼.Length > 0, ref_s條碼.Replace(Chr(0), ""), ref_s條碼) 'ASCII 0（NULL）
            ref_s條碼 = IIf(ref_s條碼.Length > 0, ref_s條碼.Replace(Chr(8), ""), ref_s條碼)
            ref_s條碼 = IIf(ref_s條碼.Length > 0, ref_s條碼.Replace(Chr(9), ""), ref_s條碼)
            ref_s條碼 = IIf(ref_s條碼.Length > 0, ref_s條碼.Replace(Chr(10), ""), ref_s條碼)
            ref_s條碼 = IIf(ref_s條碼.Length > 0, ref_s條碼.Replace(Chr(12), ""), ref_s條碼) 'ASCII 12（換頁）
            ref_s條碼 = IIf(ref_s條碼.Length > 0, ref_s條碼.Replace(Chr(13), ""), ref_s條碼)
            ref_s條碼 = IIf(ref_s條碼.Length > 0, ref_s條碼.Replace(Chr(127), ""), ref_s條碼) 'ASCII 127（DEL）

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Rejects byAPICode when another TBA011 row (A01 other than byItemCode) already has it in C66.
    ''' cName is put at the start of the message.
    ''' </summary>
    Public Function fun_chack_APIItemCode(ByVal cName As String, ByVal byItemCode As String,
                                          ByVal byAPICode As String, ByRef errMessage As String) As Boolean
        fun_chack_APIItemCode = False
        Dim strSQL As String
        Dim tb As New DataTable
        Try
            errMessage = ""

            '商品C66不可重覆使用
            strSQL = " select A01,C27 from TBA011 where C66<>'' and C66={0} and A01<>{1}"
            strSQL = String.Format(strSQL, SqlInsert(byAPICode, False), SqlInsert(byItemCode, False))
            Fun_GetData(AdoConn1, strSQL, tb, False)
            If tb.Rows.Count > 0 Then
                Dim cItemKindTitle As String = ""
                If Trim(tb.Rows(0)("C27")) = "Y" Then
                    cItemKindTitle = " 失效商品"
                End If
                Err.Description = cName & cItemKindTitle & "[" & Trim(tb.Rows(0)("A01")) & "]已使用 API代碼:" & byAPICode
                Err.Raise(1)
            End If

            fun_chack_APIItemCode = True
        Catch ex As Exception
            errMessage = Err.Description
            fun_chack_APIItemCode = False
        End Try
    End Function

    '自行編碼檢查 20161012
    Public Function fun_newItem_CodeGet(cName As String, ByRef objTxt As TextBox, ByRef referrmsg As String) As Boolean
        fun_newItem_CodeGet = False
        referrmsg = ""
        Try
            '自動編碼：則換得有效的最大+1
            If PuC15 = "A" Then
                ' The generated number overwrites whatever the user typed.
                objTxt.Text = get_new_strno(AdoConn1)
            Else
                '當成新增時的自行編碼
                ' 自行編碼區
                If objTxt.Text.Trim.Length <= 3 Then
                    Err.Description = "自行編碼「" & cName & "」不可編碼小於三碼。"
                    Err.Raise(1)
                End If
                If IsNumeric(objTxt.Text.Trim) And Not CLEN(objTxt.Text.Trim) > 6 Then
                    If (InStr_fw(objTxt.Text.Trim, "E") <> 0) Or (InStr_fw(objTxt.Text.Trim, "e") <> 0) Then

                    Else
                        Err.Description = "自行編碼「" & cName & "」不可編碼為小於6位數的數值。建議前面補0，為7位數。"
                        Err.Raise(1)
                    End If
                End If
            End If
            fun_newItem_CodeGet = True
        Catch ex As Exception
            referrmsg = Err.Description
            fun_newItem_CodeGet = False
        End Try
    End Function

    '自動取號 20171108
    Public Function get_new_strno(ByRef DB As ClassDB) As String
        Dim rtnval As String = ""
        Dim tmpgetval As String = ""
        Dim tmpstrno As String = ""
        '抓出最大號碼
        rtnval = " select Top 1 A01 from TBA011 where C17='' and  " & Ft_Isnumeric("A01", True) _
            & " order by right('" & SpaceFlag(CInt(PuC730), 0, "0") & "'+rtrim(right(A01," & CInt(PuC730) & "))," & CInt(PuC730) & ") desc"
        tmpgetval = Fun_GetData(DB, rtnval, False)
        If tmpgetval.Trim = "" Then
            tmpstrno = "0000001"
        Else
            Dim intlen As Integer = CInt(PuC730)
            Dim startpos As Integer = 0
            Dim valuelen As Integer = tmpgetval.Trim.Length
            ' Example with PuC730 = 7 and a found code of "0000041": Right gives "0000041", CDbl
            ' gives 41, 41 + 1 = 42, and AddZero gets "42" with width 7. startpos is 0, so the
            ' subtractions change nothing.
            tmpstrno = (AddZero(CStr(CDbl(Right(tmpgetval.Trim, intlen - startpos)) + 1), valuelen - startpos)).ToString()
        End If
        get_new_strno = tmpstrno.Trim()
    End Function

    'TBA011- 商品主檔,不可使用組合商品 20190102
    Public Function fun_chackItemNotGRItem(ByRef DB As ClassDB, ByVal ByValue As String) As String
        Try
            If ByValue.Trim <> "" Then
                Dim strSQL As String = " Select TOP 1 rtrim(A01)+' '+rtrim(C01) from TBA011 where C51<>'' "
                ' ByValue is placed into IN (...) as is, so the caller must pass a ready-made SQL
                ' list of quoted codes.
                strSQL = strSQL & " and A01 in (" & ByValue & ")"
                Dim GRItem As String = Fun_GetData(DB, strSQL, False).Trim
                If GRItem.Trim <> "" Then
                    Err.Description = "商品不可有組合商品,無法處理更新。" & vbCrLf2 & "如需異動此組合商品,請輸入該組合商品細項" & vbCrLf2 & "組合商品:" & GRItem
                    Err.Raise(1)
                End If
            End If
            Return ""
        Catch ex As Exception
            Return Err.Description
        End Try
    End Function

    '訂單單頭轉調撥單
    Public Function fun_OrderToAllocation(ByRef DB As ClassDB, byOrderID As String, byOutWarehouse As String,
                                          bynewday As String,
                                          ByRef byAllocationID As String,
                                          bys_B09L_C91 As String,
                                          ByRef byErrMsg As String) As Boolean
        ' byErrMsg is written only on failure, so on success the caller's earlier value stays.
        Dim strerrmsg As String = ""
        If Not fun_訂單轉調撥單(DB, byOrderID, byOutWarehouse, bynewday,
                              byAllocationID, PuC153, PubLoginID & "", bys_B09L_C91, strerrmsg) Then
            byErrMsg = strerrmsg
            fun_OrderToAllocation = False
        Else
            fun_OrderToAllocation = True
        End If
    End Function

    'N021904 銷售單轉調撥單--依訂單組訂單號
    Public Function fun_SalesToAllocation(ByRef DB As ClassDB, bySalesID As String, byOutWarehouse As String,
                                          ByRef byAllocationID As String,
                                          ByRef byErrMsg As String) As Boolean
        Dim strerrmsg As String = ""
        If Not fun_銷售轉調撥單(DB, bySalesID, byOutWarehouse, byAllocationID, PuC153, PubLoginID & "", strerrmsg) Then
            byErrMsg = strerrmsg
            fun_SalesToAllocation = False
        Else
            fun_SalesToAllocation = True
        End If
    End Function

    'N020186 銷退單轉調撥單--依訂單組訂單號
    Public Function fun_SalesUnToAllocation(ByRef DB As ClassDB, bySalesID As String, byOutWarehouse As String,
                                          ByRef byAllocationID As String,
                                          ByRef byErrMsg As String) As Boolean
        Dim strerrmsg As String = ""
        If Not fun_銷退轉調撥單(DB, bySalesID, byOutWarehouse, byAllocationID, PuC153, PubLoginID & "", strerrmsg) Then
            byErrMsg = strerrmsg
            fun_SalesUnToAllocation = False
        Else
            fun_SalesUnToAllocation = True
        End If
    End Function

    '再進貨轉調撥單--依再進貨單號及倉別-- 20190509
    ' byOutWarehouse:調出倉庫
    ' byAllocationID:出貨轉調撥單號
    Public Function fun_RestockToAllocation(ByRef DB As ClassDB, bySalesID As String, byOutWarehouse As String,
                                          ByRef byAllocationID As String,
                                          ByRef byErrMsg As String) As Boolean
        Dim strerrmsg As String = ""
        ' A new Business instance is created on each call. No state is kept between conversions.
        Dim bus As New EZTSlogic.Business
        If Not bus.fun_RestockToAllocation(DB, bySalesID, byOutWarehouse, byAllocationID, PuC153, PubLoginID & "", strerrmsg) Then
            byErrMsg = strerrmsg
            fun_RestockToAllocation = False
        Else
            fun_RestockToAllocation = True
        End If
    End Function

    '轉換 20171228
    Public Function fun_strTOsb(strValue As String) As StringBuilder
        Dim sb As New StringBuilder
        Dim atmp() As String = Split(strValue, "" & vbCrLf)
        sb.Clear()
        For i As Integer = 0 To atmp.Length - 1
            sb.AppendLine(atmp(i))
        Next
        Return sb
    End Function

End Module
