' Helpers for sales and order screens and printouts. fun_平台費用 computes a platform fee for each
' sale line, writes it back, and spreads the total over the sale's receipt rows.
' fun_prnDefDayOutofSotck gives each order line stock from its shipping point and item, in date
' order, and reports the quantity allocated and the shortfall. The fun_FlagNewline_* functions
' wrap text by display width, where a character for which CLEN reports more than 1 counts as two
' columns. The rest stamp an order with time and user, sync a field on an order, check for an item
' image file and purge temp files older than 30 days.
Imports System.Text
Imports System.Globalization
Imports System.IO
Partial Module Fun_App10

    ''' <summary>
    ''' Empties and hides the companion text box, clearing Tag as well as Text so no stale value
    ''' stays attached to it; the combo box is left as it is.
    ''' </summary>
    Public Sub gItemTypeAll_PrnfromClear(ByRef ComboType As ComboBox, ByRef TxtType As TextBox)
        TxtType.Text = ""
        TxtType.Tag = ""
        TxtType.Visible = False
    End Sub

    ''' <summary>
    ''' Writes the ctime5 value to C82 and PubLoginID to C84 on every TBB009L row matched by
    ''' strUpKeyWhere, which is appended verbatim after " where " and must be a complete condition.
    ''' It runs on the caller's DB command, so it joins whatever transaction that command carries.
    ''' </summary>
    Sub fun_訂單異動(ByVal DB As EZTSlogic.ClassDB, ByVal strUpKeyWhere As String)
        Dim strupdate As String
        Dim strTime As String
        strTime = ctime5()
        strupdate = String.Format(" Update TBB009L set C82={0},", SqlInsert(strTime, False))
        strupdate = strupdate & String.Format("C84={0}", SqlInsert(PubLoginID, False))
        strupdate = strupdate & " where " & strUpKeyWhere
        DB.objCmd.CommandText = strupdate
        DB.objCmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Declared without a return type, so the formatted timestamp string comes back as Object.
    ''' </summary>
    Function get_dayHms()
        get_dayHms = FormatDay(Now, "yyyy/MM/dd HH:mm:ss")
    End Function

    ''' <summary>
    ''' Returns True with nothing written when the sale number is blank or the sale's TBA106 row has
    ''' both C14 and C15 at zero. It returns False with ErrMessage set when any step throws. Earlier
    ''' batches stay written if a later one fails.
    ''' </summary>
    Function fun_平台費用(ByRef DB As EZTSlogic.ClassDB, ByRef ErrMessage As String, ByVal by銷售單號 As String) As Boolean
        Dim sdtRs As New DataTable
        Dim strSql As String
        Dim ArySql As New StringBuilder
        Dim sum = 0D, sum1 = 0D, Sum銷售金額, totalC10, monMZ金額 As Decimal
        Dim sum2 As Decimal = 0D
        Dim num As Integer
        Dim bytransOne As String = ""
        Dim byTransHead As String = ""
        Dim dif_1 As Decimal

        If by銷售單號.Trim = "" Then Return True
        Try
            strSql = " select a.A01 from TBB009 a inner join TBA106 b on a.C43=b.A01"
            strSql = strSql & " where a.A01='" & by銷售單號.Replace("'", "''") & "'"
            strSql = strSql & " and (b.C14 <> 0 Or b.C15 <> 0)"
            If DB.GetData(DB, strSql, False).Trim = "" Then Return True
            ' The fee for each line with C04 > 0 is C04 * C14 / 100 + C15, rounded to intRound
            ' places. For example, C04 = 1000, C14 = 5 and C15 = 10 give 60.
            strSql = " Select round(((b.C04) * (c.C14/100))+c.C15," & intRound & ") as C10,c.C16,c.C14,c.C15,"
            strSql = strSql & "c.C01 as C43Name,b.C04,a.A01,b.A03"
            strSql = strSql & " from ((TBB009 a inner join TBB011 b on a.A01=b.A01)"
            strSql = strSql & " inner join TBA106 c on a.C43=c.A01) "
            strSql = strSql & " where a.A01='" & by銷售單號.Replace("'", "''") & "'"
            strSql = strSql & " and b.C04>0"
            strSql = strSql & " and a.C37>0"
            sdtRs = AdoConn1.GetDataTable(DB, strSql, ErrMessage)
            For num = 0 To sdtRs.Rows.Count - 1
                sum1 = DEC_X(sdtRs.Rows(num).Item("C16"))
                totalC10 = DEC_X(sdtRs.Rows(num).Item("C10"))
                ' C16 caps each line only when it is positive. With the 60 above and C16 = 50, the
                ' line keeps 50, and 50 is added to the running total. With C16 = 0 the full 60
                ' counts.
                If totalC10 > sum1 And sum1 > 0 Then
                    sum = sum + sum1
                    totalC10 = sum1
                Else
                    sum = sum + totalC10
                End If
                ''---說明---
                bytransOne = "售出金額:" & FormatRoundFlag(sdtRs.Rows(num).Item("C04")) & " * "
                bytransOne = bytransOne & FormatRoundFlag(sdtRs.Rows(num).Item("C14")) & " % "
                If DEC_X(sdtRs.Rows(num).Item("C15")) <> 0 Then
                    bytransOne = bytransOne & fw("加 ") & FormatRoundFlag(sdtRs.Rows(num).Item("C15")) & fw(" 元")
                End If
                If DEC_X(sdtRs.Rows(num).Item("C16")) <> 0 Then
                    bytransOne = bytransOne & fw("，每件商品最高費用 ") & FormatRoundFlag(sdtRs.Rows(num).Item("C16")) & fw(" 元")
                End If
                ' The header text is built once, from the first row, because every row carries the
                ' same TBA106 terms for the sale.
                If num = 0 Then ''計算C43說明
                    byTransHead = "【" & Trim(sdtRs.Rows(0).Item("C43Name") & "") & "】"
                    byTransHead = byTransHead & fw("每件商品售出被抽售價 * ") & FormatRoundFlag(sdtRs.Rows(0).Item("C14")) & " %"
                    If DEC_X(sdtRs.Rows(num).Item("C15")) <> 0 Then
                        byTransHead = byTransHead & fw("加 ") & FormatRoundFlag(sdtRs.Rows(0).Item("C15")) & fw(" 元")
                    End If
                    If DEC_X(sdtRs.Rows(0).Item("C16")) <> 0 Then
                        byTransHead = byTransHead & fw("，每件商品最高費用 ") & FormatRoundFlag(sdtRs.Rows(0).Item("C16")) & fw(" 元")
                    End If
                End If
                ' The capped fee goes to the line's C24. The description is cut to its first 100
                ' characters to fit C23.
                strSql = String.Format(" Update TBB011 set C24={0},C23={1} where A01={2} and A03={3}", _
                                       SqlInsert(totalC10, True), SqlInsert(Left(bytransOne, 100), False), SqlInsert(by銷售單號, False), SqlInsert(sdtRs.Rows(num).Item("A03"), True))
                ArySql.AppendLine(strSql)
            Next
            Exec_SqlMSAC(DB, ArySql, False)
            sdtRs.Clear()
            sdtRs.Reset()
            Sum銷售金額 = sum
            If sum > 0 Then
                strSql = "select A01,A03,C01,C06,C07 from TBB009AR "
                strSql = strSql & " where A01='" & by銷售單號.Replace("'", "''") & "' and C01>0"
                sdtRs = AdoConn1.GetDataTable(DB, strSql, ErrMessage)
                For num = 0 To sdtRs.Rows.Count - 1
                    sum2 = sum2 + DEC_X(sdtRs.Rows(num).Item("C01") & "")
                Next
                ' The TBB011 batch has already run, so it is cleared first; otherwise those
                ' updates would run again with the receipt updates.
                ArySql.Clear()
                ' Splits the fee total across receipt rows in proportion to C01, and the last row
                ' takes whatever is left so the parts add up to the total. For example, a total of
                ' 100 with C01 values of 30, 30 and 40 gives 30 (70 left), then 30 (40 left), then
                ' 40 to the last row.
                For num = 0 To sdtRs.Rows.Count - 1
                    If num = sdtRs.Rows.Count - 1 Then
                        dif_1 = Sum銷售金額
                    Else
                        monMZ金額 = CDec(RoundS(DEC_X(sdtRs.Rows(num).Item("C01") / sum2) * sum, intRound))
                        ' Once a share would bring the remainder to zero or below, the remainder
                        ' is set to 0. That row is written as 0, and so is each later row, the
                        ' last included.
                        If Sum銷售金額 - monMZ金額 <= 0 Then
                            Sum銷售金額 = 0
                            dif_1 = Sum銷售金額
                        Else
                            Sum銷售金額 = Sum銷售金額 - monMZ金額
                            dif_1 = monMZ金額
                        End If

                    End If
                    strSql = String.Format(" Update TBB009AR set C06={0},C07={0} where A01={1} and A03={2}", _
                                           SqlInsert(dif_1, True), SqlInsert(by銷售單號, False), SqlInsert(sdtRs.Rows(num).Item("A03"), False))

                    ArySql.AppendLine(strSql)
                Next
                ' The sale header gets the undistributed total in C60 and the first 100 characters
                ' of the header description in C65.
                strSql = String.Format(" Update TBB009 set C60={0},C65={1} where A01={2}", SqlInsert(sum, True), SqlInsert(Left(byTransHead, 100), False), SqlInsert(by銷售單號, False))
                ArySql.AppendLine(strSql)
                Exec_SqlMSAC(DB, ArySql, False)
                ArySql.Clear()
            End If
            sdtRs.Clear()
            sdtRs.Reset()
        Catch ex As Exception
            ErrMessage = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns False only when listing the TEMP or prnTemp folder throws, for example when a folder
    ''' is missing. A failure on a single entry is swallowed so the remaining entries are still
    ''' processed.
    ''' </summary>
    Function fun_Delxls()
        Try
            Dim Fileentries As String()
            Fileentries = Directory.GetFileSystemEntries(Apppath & "\TEMP\", "*.*")
            For Each fileName As String In Fileentries
                If My.Computer.FileSystem.FileExists(fileName) Then
                    Try
                        Dim byFilepath As String
                        ' The cutoff is Cdays minus 30 days, as yyyy/MM/dd text. The creation date
                        ' is formatted the same way, and zero-padded year/month/day strings sort
                        ' in date order, so the <= string comparison works as a date comparison.
                        Dim bydate30 = DateAdd(DateInterval.Day, -30, CDate(Cdays)).ToString("yyyy/MM/dd", CultureInfo.InvariantCulture)
                        byFilepath = FormatDay(File.GetCreationTime(fileName), "yyyy/MM/dd")
                        If IsDate(byFilepath) = True Then
                            If byFilepath <= bydate30 Then
                                ' The read-only flag is cleared first so the delete does not fail
                                ' on protected files.
                                My.Computer.FileSystem.GetFileInfo(fileName).IsReadOnly = False
                                My.Computer.FileSystem.DeleteFile(fileName)
                            End If
                        Else
                            ' An entry whose creation time does not format to a date is deleted at
                            ' once, without checking its age.
                            My.Computer.FileSystem.DeleteFile(fileName)
                        End If
                    Catch ex As Exception
                    End Try
                End If
            Next
            Fileentries = Directory.GetFileSystemEntries(Apppath & "\prnTemp\", "*.*")
            For Each fileName As String In Fileentries
                ' In prnTemp only subfolders pass this check. Each one old enough is removed with
                ' everything inside it, and loose files there are left alone.
                If My.Computer.FileSystem.DirectoryExists(fileName) Then
                    Try
                        Dim byFilepath As String
                        Dim bydate30 = DateAdd(DateInterval.Day, -30, CDate(Cdays)).ToString("yyyy/MM/dd", CultureInfo.InvariantCulture)
                        byFilepath = FormatDay(File.GetCreationTime(fileName), "yyyy/MM/dd")
                        If IsDate(byFilepath) = True Then
                            If byFilepath <= bydate30 Then
                                My.Computer.FileSystem.DeleteDirectory(fileName, FileIO.DeleteDirectoryOption.DeleteAllContents)
                            End If
                        Else
                            My.Computer.FileSystem.DeleteDirectory(fileName, FileIO.DeleteDirectoryOption.DeleteAllContents)
                        End If
                    Catch ex As Exception
                    End Try
                End If
            Next
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Uses the shared AdoConn1 connection. It reads the order's C04 and C24, looks up TBA037.C01
    ''' for that C04, and writes the value to C24 only when the trimmed values differ. It returns
    ''' True in every case that does not throw; a failed read or a missing order just skips the
    ''' update.
    ''' </summary>
    Function fun_Po_Up_CardID(ByVal P訂單單號 As String) As Boolean
        Dim sdt As New DataTable
        Dim strSql As String
        Dim strErr As String = ""
        strSql = " select C04,C24 from TBB009L where A01='" & Replace(P訂單單號, "'", "''") & "'"
        sdt = AdoConn1.GetDataTable(AdoConn1, strSql, strErr)
        If strErr.Trim = "" And sdt.Rows.Count > 0 Then
            strSql = " select C01 from TBA037 "
            strSql = strSql & String.Format(" where A01={0}", SqlInsert(sdt.Rows(0).Item("C04") & "", False))
            Dim stridcard As String = Trim(Fun_GetData(AdoConn1, strSql, False) & "")
            If stridcard.Trim <> Trim(sdt.Rows(0).Item("C24") & "") Then
                strSql = String.Format("Update TBB009L set C24={0}", SqlInsert(stridcard, False))
                strSql = strSql & " where A01='" & Replace(P訂單單號, "'", "''") & "'"
                AdoConn1.objCmd.CommandText = strSql
                AdoConn1.objCmd.ExecuteNonQuery()
            End If
        End If
        Return True
    End Function
    '20160706-----判斷是否有貨號的圖片-----
    Function fun_ItemImage(ByVal byItemCode As String) As Boolean
        Try
            If byItemCode.Trim <> "" Then
                ' The trimmed code is joined straight onto "Item" with no separator or extension.
                ' For example, code A100 checks Apppath\Image\ItemA100.
                If My.Computer.FileSystem.FileExists(Apppath & "\Image\Item" & byItemCode.Trim) = True Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    'prnFlag 換行長度
    Function fun_FlagNewline_Prn(ByVal strFlag As String, ByRef intLine As Integer, ByVal intMaxLint As Int16) As String
        Dim i As Integer
        Dim strRtn As String
        Dim strChar As String
        Dim intCount As Integer = 0
        ' A width of zero or less returns an empty string before intLine is reset, so the caller's
        ' intLine keeps its old value.
        If intMaxLint <= 0 Then Return ""
        Dim intLinewidth As Integer
        intLinewidth = intMaxLint
        intLine = 1
        strFlag = strFlag.ToString.Replace(vbNewLine, " ")
        strRtn = ""
        Try
            For i = 0 To strFlag.Length - 1
                strChar = strFlag.Substring(i, 1)
                If CLEN(strChar) > 1 Then
                    intCount = intCount + 2
                Else
                    intCount = intCount + 1
                End If

                ' The break comes after the character that reaches the width. A two-column
                ' character that arrives at width − 1 makes that line one column wider. Text that
                ' fills its last line exactly ends with a line break and counts one extra line.
                If intCount >= intLinewidth Then
                    intCount = 0
                    strRtn = strRtn & strChar & vbNewLine
                    intLine = intLine + 1
                Else
                    strRtn = strRtn & strChar
                End If
            Next
        Catch ex As Exception

        End Try
        Return strRtn
    End Function

    ''' <summary>
    ''' With step1 = "B" (the default) no wrapping is done. The trimmed text is returned, and
    ''' intLine is the number of segments between the existing line breaks in the untrimmed text.
    ''' Any other step1 wraps at a fixed width of 100, using the same counting as
    ''' fun_FlagNewline_Prn.
    ''' </summary>
    Function fun_FlagNewline_PrnXA4ALL(ByVal strFlag As String, ByRef intLine As Integer, Optional ByVal step1 As String = "B") As String
        Dim i As Integer
        Dim strRtn As String
        Dim strChar As String
        Dim intCount As Integer = 0

        If step1 = "B" Then
            Dim by_Return As String = Trim(strFlag)
            Dim strAry As String() = Split(strFlag, vbNewLine)
            Try
                intLine = strAry.Length
            Catch ex As Exception

            End Try
            Return by_Return
        End If

        Dim intLinewidth As Integer
        intLinewidth = 100
        intLine = 1
        strFlag = strFlag.ToString.Replace(vbNewLine, " ")
        strRtn = ""
        Try
            For i = 0 To strFlag.Length - 1
                strChar = strFlag.Substring(i, 1)
                If CLEN(strChar) > 1 Then
                    intCount = intCount + 2
                Else
                    intCount = intCount + 1
                End If

                If intCount >= intLinewidth Then
                    intCount = 0
                    strRtn = strRtn & strChar & vbNewLine
                    intLine = intLine + 1
                Else
                    strRtn = strRtn & strChar
                End If
            Next
        Catch ex As Exception

        End Try
        Return strRtn
    End Function


    ''' <summary>
    ''' A failure inside the Try, such as a Nothing strFlag, returns whatever was built so far, with
    ''' intLine as counted up to then.
    ''' </summary>
    Function fun_FlagNewline_byWORD(ByVal strFlag As String, ByRef intLine As Integer, ByVal word_count As Integer) As String
        Dim i As Integer
        Dim strRtn As String
        Dim strChar As String
        Dim intCount As Integer = 0

        Dim numFlag1 As Boolean = False
        Dim numFlag2 As Boolean = False
        intLine = 1
        strRtn = ""
        Try
            strFlag = strFlag.Replace(vbNewLine, " ")
            ' The first pass only checks whether the text mixes two-column and one-column
            ' characters, and it stops as soon as both kinds are found.
            For i = 0 To strFlag.Length - 1
                If CLEN(strFlag.Substring(i, 1)) > 1 Then
                    numFlag1 = True
                Else
                    numFlag2 = True
                End If
                If numFlag1 = True And numFlag2 = True Then
                    Exit For
                End If
            Next
            ' For mixed text the limit is lowered by one. A two-column character can overshoot the
            ' limit by one column, so this keeps each line within word_count columns. For example,
            ' word_count = 10 wraps mixed text at 9.
            If numFlag1 = True And numFlag2 = True Then
                word_count = word_count - 1
            End If
            For i = 0 To strFlag.Length - 1
                strChar = strFlag.Substring(i, 1)
                If CLEN(strChar) > 1 Then
                    intCount = intCount + 2
                Else
                    intCount = intCount + 1
                End If
                If intCount >= word_count Then
                    intCount = 0
                    strRtn = strRtn & strChar & vbNewLine
                    intLine = intLine + 1
                Else
                    strRtn = strRtn & strChar
                End If
            Next
        Catch ex As Exception

        End Try
        Return strRtn
    End Function
    '*缺貨日期印表機--(by商品 by署單 by出貨據點)
    Function fun_prnDefDayOutofSotck(ByRef DB As EZTSlogic.ClassDB, ByVal str訂單據點 As String, ByVal str日期起 As String, _
                                    ByVal str日期訖 As String, ByVal str印單 As String, ByVal str服務員 As String, _
                                    ByVal str顧客代號 As String, ByVal str商品代號 As String, ByRef sdtRS As DataTable, ByRef errMesage As String) As Boolean
        ' Fills sdtRS with order lines and returns True, or returns False with errMesage holding
        ' the query error. Any existing temp table is dropped first so the SELECT INTO below can
        ' create it again.
        Dim strSql As String = ""
        Dim sdtTemp As New DataTable
        Dim strWhere As String = ""
        Try
            Exec_Sql(DB, "Drop table " & Ft_TableTemp("Item_0180326") & "")
            strWhere = " and a.C70<>'' and a.C70 between '" & Replace(str日期起, "'", "''") & "' and '" & Replace(str日期訖, "'", "''") & "'"
            ' A "0" keeps only rows with C44 = 0, and a "1" keeps only rows with C44 > 0. Any
            ' other value adds no C44 condition.
            If str印單.Trim = "0" Then
                strWhere = strWhere & " and a.C44 = 0"
            ElseIf str印單.Trim = "1" Then
                strWhere = strWhere & " and a.C44 > 0"
            End If
            If str服務員.Trim <> "" Then
                strWhere = strWhere & " and b.C05 ='" & Replace(str服務員, "'", "''") & "'"
            End If
            If str顧客代號.Trim <> "" Then
                strWhere = strWhere & " and a.C04 ='" & Replace(str顧客代號, "'", "''") & "'"
            End If
            If str商品代號.Trim <> "" Then
                strWhere = strWhere & " and b.C01 ='" & Replace(str商品代號, "'", "''") & "'"
            End If
            If str訂單據點.Trim <> "" Then
                strWhere = strWhere & " and a.C63 ='" & Replace(str訂單據點, "'", "''") & "'"
            End If
            strSql = " select a.A01,"
            strSql = strSql & " a.C01, "
            strSql = strSql & " a.C70, "
            strSql = strSql & " a.C63 as 訂單點,"
            strSql = strSql & Ft_IIF_Isnull("f.A01", "a.C63") & " as 出貨點,"
            strSql = strSql & " e.C01 as 訂單點名稱,"
            strSql = strSql & Ft_IIF_Isnull("f.C01", "e.C01") & " as 出貨點名稱,"
            strSql = strSql & " b.C01 as ItemCode,"
            strSql = strSql & " c.C01 as ItemName,"
            strSql = strSql & " b.C02 as odQty,"
            ' These zero columns reserve space in the result for the stock figures filled in row
            ' by row below.
            strSql = strSql & Ft_Cdbl("0") & " as defQty,"
            strSql = strSql & Ft_Cdbl("0") & " as purQty,"
            strSql = strSql & Ft_Cdbl("0") & " as mgQty,"
            strSql = strSql & Ft_Cdbl("0") & " as outofQty,"
            strSql = strSql & Ft_Cdbl("0") & " as mgdefQty "
            strSql = strSql & " from ((((TBB009L a "
            strSql = strSql & " inner join TBB011L b on a.A01=b.A01 and a.A02=b.A02)"
            strSql = strSql & " left join TBA011 c on b.C01=c.A01)"
            strSql = strSql & " left join TBA106 e on a.C63=e.A01)"
            strSql = strSql & " left join TBA106 f on e.C10=f.A01)"
            strSql = strSql & " where a.C45='1' "
            strSql = strSql & strWhere
            ' The sort order, C70 then C52 descending, decides which lines receive stock first
            ' when a shipping point has too little for all of them.
            strSql = strSql & " order by a.C70,a.C52 desc"
            sdtRS = AdoConn1.GetDataTable(AdoConn1, strSql, errMesage)
            If errMesage.Trim <> "" Then
                Err.Description = errMesage
                Err.Raise(1)
            End If

            ''--取出貨點與品號 
            strSql = " select "
            strSql = strSql & Ft_IIF_Isnull("f.A01", "a.C63") & " as 出貨點,"
            strSql = strSql & " b.C01 as ItemCode "
            ' Collects the shipping point and item pairs using the same joins and filter as the
            ' main query, so each line in sdtRS has its pair here.
            strSql = strSql & " into " & Ft_Tb("Item_0180326") & " from (((TBB009L a "
            strSql = strSql & " inner join TBB011L b on a.A01=b.A01 and a.A02=b.A02)"
            strSql = strSql & " left join TBA106 e on a.C63=e.A01)"
            strSql = strSql & " left join TBA106 f on e.C10=f.A01)"
            strSql = strSql & " where a.C45='1'"
            strSql = strSql & strWhere
            AdoConn1.objCmd.CommandText = strSql
            AdoConn1.objCmd.ExecuteNonQuery()
            '-- group by去重複
            strSql = " select a.出貨點,a.ItemCode,"
            strSql = strSql & Ft_IIF_Isnull("b.C01", "0") & " as defQty,"
            strSql = strSql & Ft_IIF_Isnull("b.C01", "0") & " as Qty,"
            strSql = strSql & Ft_IIF_Isnull("b.C04", "0") & " as purQty"
            strSql = strSql & " from "
            ' Grouping makes each pair appear once. Qty starts equal to defQty and is used below
            ' as the stock still free to allocate, while defQty keeps the starting figure.
            strSql = strSql & " (select 出貨點,ItemCode from " & Ft_Tb("Item_0180326") & " group by 出貨點,ItemCode) a "
            strSql = strSql & " left join TBB005 b on a.出貨點=b.A03 and a.ItemCode=b.A01"
            sdtTemp = AdoConn1.GetDataTable(AdoConn1, strSql, errMesage)
            If errMesage.Trim <> "" Then
                Err.Description = errMesage
                Err.Raise(1)
            End If

            ' The key on the pair lets Rows.Find locate a pair's running stock. If TBB005 gives a
            ' pair more than one row, setting the key throws and the function returns False.
            sdtTemp.PrimaryKey = New DataColumn() {sdtTemp.Columns("出貨點"), sdtTemp.Columns("ItemCode")}
            For i As Integer = 0 To sdtRS.Rows.Count - 1
                Dim outOfstock_Sql_1, outOfstock_Sql_2 As String
                outOfstock_Sql_1 = sdtRS.Rows(i).Item("出貨點") & ""
                outOfstock_Sql_2 = sdtRS.Rows(i).Item("ItemCode") & ""
                ''庫存量
                strWhere = "出貨點='" & sdtRS.Rows(i).Item("出貨點") & "' AND ItemCode='" & sdtRS.Rows(i).Item("ItemCode") & "'"
                sdtTemp.DefaultView.RowFilter = strWhere
                sdtRS.Rows(i).Item("defQty") = DEC_X(sdtTemp.DefaultView.ToTable.Rows(0).Item("defQty"))
                sdtRS.Rows(i).Item("purQty") = DEC_X(sdtTemp.DefaultView.ToTable.Rows(0).Item("purQty"))
                sdtTemp.DefaultView.RowFilter = ""
                ''缺貨。。。。。
                Dim idx旗號 As Integer
                Dim num_119作廢學生Flag As Decimal
                ' Qty is written back after each line, so later lines for the same pair see only
                ' the stock that is left. For example, with stock 10 and two lines of 6: the first
                ' gets mgQty 6, outofQty 0 and 4 left; the second gets mgQty 4, outofQty 2 and 0
                ' left.
                idx旗號 = sdtTemp.Rows.IndexOf(sdtTemp.Rows.Find(New Object() {outOfstock_Sql_1, outOfstock_Sql_2}))
                num_119作廢學生Flag = DEC_X(sdtTemp.Rows(idx旗號).Item("Qty") & "")
                If num_119作廢學生Flag >= DEC_X(sdtRS.Rows(i).Item("OdQty")) Then
                    num_119作廢學生Flag = num_119作廢學生Flag - DEC_X(sdtRS.Rows(i).Item("OdQty"))
                    sdtRS.Rows(i).Item("mgQty") = sdtRS.Rows(i).Item("OdQty")
                    sdtRS.Rows(i).Item("outofQty") = 0
                Else
                    sdtRS.Rows(i).Item("mgQty") = num_119作廢學生Flag
                    sdtRS.Rows(i).Item("outofQty") = DEC_X(sdtRS.Rows(i).Item("OdQty")) - num_119作廢學生Flag
                    num_119作廢學生Flag = 0
                End If
                sdtTemp.Rows(idx旗號).Item("Qty") = num_119作廢學生Flag
                ' mgdefQty records the stock left for this pair after this line has been
                ' allocated.
                sdtRS.Rows(i).Item("mgdefQty") = num_119作廢學生Flag
            Next

            ''--清除Temp_Table--
            Exec_Sql(DB, "Drop table " & Ft_TableTemp("Item_0180326") & "")
        Catch ex As Exception
            Err.Description = Err.Description
            Return False
        End Try

        Return True
    End Function
End Module
