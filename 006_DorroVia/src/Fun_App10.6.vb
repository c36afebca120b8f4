' Shared helper functions for a larger program: text cleanup and column wrapping, a timed charge
' calculator, DES encoding and SHA-256 hex hashing, a download wrapper, warehouse and close-date
' lookups, logistics query URLs, and SQL date-range clauses. The functions do not call one another
' except through the module-level Trim. They share outside state: the AdoConn1 connection and
' module settings such as PuC172, PuC251, PuC291 to PuC295 and PuC153. Most report failure the
' same way: they set Err.Description, call Err.Raise(1), then copy Err.Description into the ByRef
' message in the Catch block and return False.
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO

Partial Module Fun_App10
    ''' <summary>
    ''' Takes an untyped value, so concatenating "" first turns Nothing into "" before any string
    ''' member is used. The loop only ever looks at the last character, so it strips trailing CR and
    ''' LF characters and nothing else. For example, "AB" &amp; vbCrLf removes LF at index 3, then
    ''' CR at index 2, leaving "AB". Strings.Trim then removes outer spaces.
    ''' </summary>
    Public Function Trim(ByVal AA) As String
        Dim I
        Try
            AA = AA & ""
            If AA.Trim = "" Then AA = ""

            For I = AA.Length - 1 To 0 Step -1
                If Right(AA, 1) = Chr(10) Or Right(AA, 1) = Chr(13) Then
                    AA = AA.ToString.Remove(I, 1)
                End If
            Next

            Return Strings.Trim(AA)
        Catch ex As Exception
            Return Strings.Trim(AA & "")
        End Try

    End Function

    ''' <summary>
    ''' Wraps strFlag through EZTSlogic.Bfun. If that call throws, the input is returned unchanged.
    ''' </summary>
    Public Function fun_FlagNewline_V(ByVal strFlag As String, ByVal byColLen As Integer, ByVal byleftSpace As Integer, Optional ALL_SPACE As Integer = 0, Optional ByRef one_len As Integer = 0) As String
        fun_FlagNewline_V = "" : Dim strTemp As String = ""
        Try
            strTemp = New EZTSlogic.Bfun().fun_FlagNewline_V(strFlag, byColLen, byleftSpace)
            '20180205為左邊強迫性須為列印空白長度
            If ALL_SPACE > 0 And PuC172 <> "A" Then
                ' Only applies when ALL_SPACE is set and PuC172 is not "A". The text is flattened
                ' (CR/LF removed, trimmed), and only if its CLEN is at least byColLen but below
                ' ALL_SPACE is it rebuilt by PrnStr to ALL_SPACE. one_len then reports the new
                ' CLEN back to the caller.
                If CLEN(strTemp.Replace(vbCr, "").Replace(vbLf, "").Trim) < ALL_SPACE And CLEN(strTemp.Replace(vbCr, "").Replace(vbLf, "").Trim) >= byColLen Then
                    strTemp = PrnStr(ALL_SPACE, strTemp.Replace(vbCr, "").Replace(vbLf, "").Trim, False)
                    one_len = CLEN(strTemp)
                End If
            End If
            fun_FlagNewline_V = strTemp
        Catch ex As Exception
            fun_FlagNewline_V = strFlag
            Return fun_FlagNewline_V
        End Try
    End Function

    ''' <summary>
    ''' Returns True and leaves both ByRef outputs untouched unless PuC251 is "A" and both texts
    ''' parse as dates. Any exception during the calculation returns False.
    ''' </summary>
    Public Function fun_計時計費(ByVal strLabelT20TIME As String, ByVal strLabelT20TIMEend As String, ByRef refstrmessage As String, ByRef refintCash As Decimal) As Boolean
        fun_計時計費 = True
        Dim strTmessage As String
        Dim strMinute As Decimal
        Dim intCash As Decimal
        Dim strMinuteYUU As Decimal
        Try
            If PuC251 = "A" Then '計時收費
                If IsDate(strLabelT20TIME) And IsDate(strLabelT20TIMEend) Then
                    ' The message shows characters 6 to 15 of each timestamp. Minutes are counted
                    ' from the first 16 characters of each, so seconds are ignored.
                    strTmessage = PuPOS計時收費名稱 & ":" & strLabelT20TIME.Substring(6, 10) & "至" & strLabelT20TIMEend.Substring(6, 10)
                    strMinute = DateDiff(DateInterval.Minute, CDate(Left(strLabelT20TIME, 16)), CDate(Left(strLabelT20TIMEend, 16))) '總分
                    intCash = 0
                    strMinuteYUU = 0
                    strTmessage = strTmessage & String.Format(" 共{0}分", strMinute)
                    strMinuteYUU = strMinute
                    '20120628 因為前30分鐘會和升降機聯動功能衝突問題，故提出新的設計
                    If PuC291 <> 0 Then

                        ' With a free period PuC291 set, the base charge PuC292 always applies.
                        ' Minutes beyond PuC291 add floor(extra / PuC293) * PuC294, passed through
                        ' RoundS. Example: PuC291=30, PuC292=50, PuC293=15, PuC294=20 and 70
                        ' minutes gives 40 extra minutes, floor(40/15)=2, so the amount before
                        ' rounding is 50+40=90.
                        If strMinute <= PuC291 Then
                            intCash = PuC292 '加入 30分鐘的
                        Else
                            intCash = PuC292 '加入 30分鐘的 
                            If PuC293 <> 0 Then
                                strMinuteYUU = strMinuteYUU - PuC291 '扣除免費時段
                                intCash = intCash + RoundS(((Math.Floor(strMinuteYUU / PuC293)) * PuC294), intRound)
                            End If
                        End If
                    Else
                        ' With no free period, every started block is not charged: only whole
                        ' PuC293-minute blocks count, each costing PuC294.
                        intCash = intCash + RoundS(((Math.Floor(strMinuteYUU / PuC293)) * PuC294), intRound)
                    End If
                    ' The cap PuC295 applies only when both it and the block length are non-zero.
                    If PuC295 <> 0 And PuC293 <> 0 Then   '封頂
                        If intCash > PuC295 Then intCash = PuC295
                    End If
                    refstrmessage = strTmessage
                    refintCash = intCash
                End If
            End If
        Catch ex As Exception
            Return False
        End Try
        Return fun_計時計費
    End Function
    ''' <summary>
    ''' Encrypts the UTF-8 bytes of the input with DES, using the same first eight ASCII characters
    ''' of sEncode as both key and IV. It returns uppercase hex, two characters per byte. Because
    ''' DES works in 8-byte blocks with padding, a 3-byte input such as "abc" yields 8 bytes, i.e.
    ''' 16 hex characters.
    ''' </summary>
    Public Function EnCode(ByVal EnString) As String
        Dim sEncode As String = "ENCODE_KEY_PLACEHOLDER"

        Dim objMd5 As New System.Security.Cryptography.DESCryptoServiceProvider
        objMd5.Key = System.Text.ASCIIEncoding.ASCII.GetBytes(sEncode.Substring(0, 8))
        objMd5.IV = System.Text.ASCIIEncoding.ASCII.GetBytes(sEncode.Substring(0, 8))

        Dim byt() As Byte = Encoding.UTF8.GetBytes(EnString)
        Dim ms As New MemoryStream
        Dim cs As New CryptoStream(ms, objMd5.CreateEncryptor, CryptoStreamMode.Write)
        cs.Write(byt, 0, byt.Length)
        ' FlushFinalBlock writes the padded last block. Without it, ms would lack the final bytes.
        cs.FlushFinalBlock()

        Dim builder As New System.Text.StringBuilder()
        Dim i As Int16
        Dim bHash() As Byte = ms.ToArray()
        For i = 0 To bHash.Length - 1
            builder.AppendFormat("{0:X2}", bHash(i))
        Next i
        ms.Close()
        Return builder.ToString()

    End Function
    ''' <summary>
    ''' Hashes the UTF-8 bytes with SHA-256. The 32-byte digest becomes 64 lowercase hex characters,
    ''' which are then uppercased.
    ''' </summary>
    Public Function getHashSha256(ByVal EnString) As String
        Dim builder = New StringBuilder()

        Dim bytes() As Byte = Encoding.UTF8.GetBytes(EnString)
        Dim hash() As Byte
        Dim sha256Hash As SHA256 = New SHA256Managed()
        hash = sha256Hash.ComputeHash(bytes)
        Dim newPassword As String = String.Empty
        For index As Integer = 0 To hash.Length - 1
            builder.AppendFormat("{0:x2}", hash(index))
        Next
        getHashSha256 = builder.ToString().ToUpper()
    End Function
    Public Function file_download(ByVal file_path As String, ByVal file_name As String _
                                  , ByVal download_memo As String, ByRef msgx As String _
        , ByVal zip_bool As Boolean _
         , Optional ByVal ck_file As String = "" _
        , Optional ByVal all_path1 As String = "" _
        , Optional ByVal byfilepath As String = "" _
        , Optional ByVal byfileNameCloseExe As String = "" _
        , Optional ByVal byMSSQL As Boolean = True _
        , Optional ByVal bySize As Integer = 0) As Boolean
        ' When byMSSQL is False, gHelp is tried first with the caller's flags and size. If that
        ' returns False, it is retried with byMSSQL True and size 0, and the retry's result is
        ' ignored. The function returns True unless an exception occurs, in which case msgx gets
        ' its description.
        Try
            If byMSSQL = False Then
                If frmDownTV.gHelp(file_name, "", download_memo, all_path1, byfilepath, byfileNameCloseExe, byMSSQL, bySize) = False Then
                    '先再試一次下載
                    If frmDownTV.gHelp(file_name, "", download_memo, all_path1, byfilepath, byfileNameCloseExe, True, 0) = False Then
                        '不處理
                    End If
                End If
            Else
                frmDownTV.gHelp(file_name, "", download_memo, all_path1, byfilepath, byfileNameCloseExe, True, 0)
            End If
        Catch ex As Exception
            msgx = Err.Description
            Return False
        End Try
        Return True
    End Function

    '//// 訂單 取得出貨庫
    Public Function pub_get_OrderOutWH(ByRef DB As EZTSlogic.ClassDB _
        , ByVal byWHID As String _
        , ByRef refOutWHID As String _
        , ByRef errMessage As String) As Boolean
        Dim datx_A As New DataTable
        Dim SQL As String
        Try
            ' An empty byWHID is rejected before querying. The code is quoted through SqlInsert
            ' for the WHERE clause.
            If byWHID.Trim = "" Then
                Err.Description = fw("送入據點代號,異常") : Call Err.Raise(1)
            End If
            '
            SQL = " select * from TBA106 "
            SQL &= String.Format(" where A01={0}", SqlInsert(byWHID, False))
            datx_A = AdoConn1.GetDataTable(DB, SQL, errMessage)
            If errMessage.Trim <> "" Then Err.Description = errMessage : Call Err.Raise(1)
            If datx_A.Rows.Count <= 0 Then
                Err.Description = fw("送入據點代號,異常") : Call Err.Raise(1)
            ElseIf Trim(datx_A.Rows(0).Item("C10")) = "" Then
                refOutWHID = byWHID
            Else
                refOutWHID = Trim(datx_A.Rows(0).Item("C10"))
            End If
            If Trim(refOutWHID) = "" Then
                Err.Description = fw("出貨據點異常!!") : Call Err.Raise(1)
            End If
            '
            pub_get_OrderOutWH = True
        Catch ex As Exception
            errMessage = Err.Description
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same lookup as pub_get_OrderOutWH, but byWHID is placed into the WHERE text verbatim. The
    ''' caller must therefore pass it already in SQL literal form, including any quotes.
    ''' </summary>
    Public Function pub_get_OrderOutWH_Whid_no_sql(ByRef DB As EZTSlogic.ClassDB _
        , ByVal byWHID As String _
        , ByRef refOutWHID As String _
        , ByRef errMessage As String) As Boolean
        Dim datx_A As New DataTable
        Dim sql As String
        Try
            If byWHID.Trim = "" Then
                Err.Description = fw("送入據點代號,異常") : Call Err.Raise(1)
            End If
            '
            sql = " select * from TBA106 "
            sql &= String.Format(" where A01={0}", byWHID)

            datx_A = AdoConn1.GetDataTable(DB, sql, errMessage)
            If errMessage.Trim <> "" Then Err.Description = errMessage : Call Err.Raise(1)
            If datx_A.Rows.Count <= 0 Then
                Err.Description = fw("送入據點代號,異常") : Call Err.Raise(1)
            ElseIf Trim(datx_A.Rows(0).Item("C10")) = "" Then
                refOutWHID = byWHID
            Else
                refOutWHID = Trim(datx_A.Rows(0).Item("C10"))
            End If
            If Trim(refOutWHID) = "" Then
                Err.Description = fw("出貨據點異常!!") : Call Err.Raise(1)
            End If
            '
            pub_get_OrderOutWH_Whid_no_sql = True
        Catch ex As Exception
            errMessage = Err.Description
            Return False
        End Try
    End Function
    Public Function CheckCloseDate(ByVal sWH As String, ByVal sDate As String, ByRef errMessage As String, Optional ByVal errHandFlag As String = "") As Boolean
        Dim rVal As Boolean = False '傳回結果
        Try
            ' Delegates the check to EZTSlogic.Bfun with the shared connection, the trimmed
            ' warehouse and PuC153. A False result carries its errMessage out through Err.Raise,
            ' so rVal becomes True only when the check passes.
            If New EZTSlogic.Bfun().CheckCloseDate(AdoConn1, Trim(sWH & ""), sDate, PuC153, errMessage, errHandFlag) = False Then Err.Description = errMessage : Call Err.Raise(1)
            rVal = True
        Catch ex As Exception
            errMessage = Err.Description
            Return False
        End Try
        Return rVal
    End Function

    ''' <summary>
    ''' Always returns True. refhttp stays "" when the carrier code has no TBA103 row or a needed
    ''' tracking number is blank. Single quotes in the carrier code are doubled before being placed
    ''' in the SQL.
    ''' </summary>
    Public Function pub_open_Logistics_http(ByVal str物流商碼 As String, ByVal str物流單號 As String, ByVal leopen As Boolean, ByRef refhttp As String) As Boolean
        Dim httpx As String, dat101GP As New DataTable, strerr As String = "", sqlx As String
        refhttp = ""
        sqlx = "select rtrim(a.C04) as userhttp,b.C02 as syshttp from TBA103 a " _
                & " left join TBA103GP b on a.C07=b.A01 where a.A01='" & (str物流商碼 & "").Replace("'", "''") & "'"
        dat101GP = AdoConn1.GetDataTable(AdoConn1, sqlx, strerr)
        If dat101GP.Rows.Count > 0 Then
            ' An empty group URL (TBA103GP.C02) means the carrier's own URL C04 is used. A "{*}"
            ' token in that URL is replaced by the tracking number.
            If Trim(dat101GP.Rows(0).Item("syshttp")) = "" Then
                httpx = Trim(dat101GP.Rows(0).Item("userhttp"))
                If InStr_fw(httpx.Trim, "{*}") <> 0 Then
                    If str物流單號.Trim & "" = "" Then
                        If leopen Then
                            MsgBox_fw(fw("無物流單號，無法查詢"), MsgBoxStyle.OkOnly, "")
                        End If
                    Else
                        httpx = httpx.Replace("{*}", str物流單號 & "")
                        If leopen Then
                            GetWeb(httpx, False) '本系統把{*}替換成物流單號
                        End If
                        refhttp = httpx
                    End If
                Else                    '使用自己本身的物流查詢網頁

                    ' A URL without the token is opened as-is, and refhttp is filled only when
                    ' leopen is True.
                    If leopen Then
                        GetWeb(httpx, False)
                        refhttp = httpx
                    End If
                End If

            Else
                If str物流單號.Trim = "" Then
                    If leopen Then
                        MsgBox_fw(fw("無物流單號，無法查詢"), MsgBoxStyle.OkOnly, "")
                    End If
                Else
                    ' A group URL always gets the tracking number appended to its end.
                    httpx = Trim(dat101GP.Rows(0).Item("syshttp"))
                    httpx = httpx & str物流單號

                    If leopen Then
                        GetWeb(httpx, False)
                    End If
                    refhttp = httpx
                End If
            End If
        End If
        Return True
    End Function
    Public Function pub_查詢日期定義(ByVal str_TSQL欄位名稱 As String _
                            , ByVal int往前月份 As Int16 _
                            , ByVal int往後月份 As Int16 _
                                 , Optional ByRef opt_txt起始日期物件 As System.Windows.Forms.TextBox = Nothing _
                            , Optional ByRef opt_txt終止日期物件 As System.Windows.Forms.TextBox = Nothing _
                            ) As String
        Dim datex_Day1 As Date
        Dim str日期起始 As String
        Dim str日期截止 As String
        Dim str條件 As String
        datex_Day1 = Date.Now
        ' Both offsets are signed months added to today. Passing -3 and 0 gives a range from three
        ' months back to today. AddMonths moves to the last valid day when the target month is
        ' shorter.
        datex_Day1 = datex_Day1.AddMonths(int往前月份)
        ' InvariantCulture keeps the slash separators in yyyy/MM/dd regardless of the machine's
        ' regional settings.
        str日期起始 = datex_Day1.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)

        datex_Day1 = Date.Now
        datex_Day1 = datex_Day1.AddMonths(int往後月份)
        str日期截止 = datex_Day1.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
        Try
            ' The column name is inserted unquoted, so it must already be a valid SQL column
            ' expression. The result starts with " and " so it can be appended to an existing
            ' WHERE clause.
            str條件 = " and " & str_TSQL欄位名稱 & " between '" & str日期起始 & "' and '" & str日期截止 & "'"
            If Not opt_txt起始日期物件 Is Nothing Then opt_txt起始日期物件.Text = str日期起始
            If Not opt_txt終止日期物件 Is Nothing Then opt_txt終止日期物件.Text = str日期截止
        Catch ex As Exception
            Return " and " & str_TSQL欄位名稱 & " 1=0"
        End Try
        Return str條件
    End Function

End Module
