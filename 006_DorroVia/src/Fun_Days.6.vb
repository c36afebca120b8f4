' Formats numbers by the module-wide intRound setting, builds SQL text for employee lists from
' TBA007, generates the next sequence number for a day or month, toggles the wait cursor, and
' sends or checks email. The number generators run their query through the caller's DB object and
' read back the highest existing key in the period. The employee-list builders only return SQL
' text for the caller to run. Sendemail checks the address with CheckEmailTXT before SendEMailC
' sends it, and ck_gmail_err turns an SMTP error text into three display messages.
Imports System.Data
Imports System.Text

Partial Module Fun_Days


    '電腦四捨五入
    Public Function FormatRoundFlag(ByVal rData) As String
        ' Returns at most intRound decimal places (0 to 5; any other value falls back to 2). Each
        ' '#' place drops trailing zeros, so with intRound 2, 3.456 gives "3.46", 3.4 gives "3.4"
        ' and 3 gives "3".
        Dim rValue As String
        ' Appending "" turns Nothing into an empty string, which IsNumeric rejects, so such input
        ' is formatted as "0".
        rValue = CStr(rData & "")
        If Not IsNumeric(rValue) Then rValue = 0
        Select Case Fun_Days.intRound
            Case 0
                FormatRoundFlag = Format(CDbl(rValue), "#0")
            Case 1
                FormatRoundFlag = Format(CDbl(rValue), "#0.#")
            Case 2
                FormatRoundFlag = Format(CDbl(rValue), "#0.##")
            Case 3
                FormatRoundFlag = Format(CDbl(rValue), "#0.###")
            Case 4
                FormatRoundFlag = Format(CDbl(rValue), "#0.####")
            Case 5
                FormatRoundFlag = Format(CDbl(rValue), "#0.#####")
            Case Else
                FormatRoundFlag = Format(CDbl(rValue), "#0.##")
        End Select
    End Function


    Public Function EXCEL_FormatDATA(ByVal rData As Object, Optional ByVal str_format As String = "") As String
        ' Only emptiness of str_format matters: any non-empty value takes the FormatRound path,
        ' whatever its text.
        If str_format = "" Then
            EXCEL_FormatDATA = Fun_App10.Trim(rData & "")
        Else
            EXCEL_FormatDATA = FormatRound(rData, False, False)
        End If
    End Function


    ''' <summary>員工清單</summary>
    Public Function funEmpSql(ByVal bySalon As String,
       ByRef combohouse As ComboBox, Optional ByVal blLeavingJob As Boolean = True,
       Optional ByVal cRWhere As String = "", Optional ByVal b_houes As Integer = 0) As String
        Dim cSql As String = ""
        Dim cHouse As String = ""
        ' A combo box with nothing selected is treated as an empty selection, which forces the
        ' unfiltered query below.
        If combohouse.SelectedValue Is Nothing Then
            cHouse = ""
        Else
            cHouse = combohouse.SelectedValue.ToString.Trim
        End If
        Dim byok As Boolean = False
        byok = ck_tba007wh(cHouse)

        ' The join restricts the list only when there is a selection, b_houes is 0 and ck_tba007wh
        ' accepts the value; otherwise every TBA007 row is a candidate.
        If cHouse <> "" And b_houes = 0 And byok = True Then 'tba007wh
            ' cText chooses between rtrim(C02) and C27 plus a space plus rtrim(C02), depending on
            ' whether C27 compares equal to ''. The filter value has its single quotes doubled so
            ' it stays inside the string literal.
            cSql = "select a.A01 as cNo," & Ft_IIF(Ft_IIF_Isnull("a.C27", "''") & "=''", "rtrim(a.C02)", "a.C27+' '+rtrim(a.C02)") & " as cText" _
                & " from TBA007 a inner join TBA007WH b on a.A01=b.A02" _
                & " where b.A01 ='" & Replace(CStr(combohouse.SelectedValue), "'", "''") & "'"
        Else
            ' "where 1=1" lets the optional conditions below always be appended with a leading "
            ' and".
            cSql = "select a.A01 as cNo," & Ft_IIF(Ft_IIF_Isnull("a.C27", "''") & "=''", "rtrim(a.C02)", "a.C27+' '+rtrim(a.C02)") & " as cText" _
                & " from TBA007 a" _
                & " where 1=1 "
        End If

        If blLeavingJob Then
            ' With blLeavingJob True (the default), only rows whose C22 is an empty string are
            ' kept.
            cSql += " and a.C22=''"
        End If
        If Fun_App10.Trim(cRWhere) <> "" Then
            ' cRWhere is appended verbatim before the ORDER BY, so callers must begin it with "
            ' and" or similar.
            cSql += cRWhere
        End If
        cSql += " order by a.C01"
        funEmpSql = cSql
    End Function

    ''' <summary>員工清單</summary>
    Public Function funEmpSql_1(ByVal bySalon As String,
       ByRef combohouse As String, Optional ByVal blLeavingJob As Boolean = True,
       Optional ByVal cRWhere As String = "", Optional ByVal b_houes As Integer = 0) As String
        Dim cSql As String = ""

        Dim byok As Boolean = False
        ' Variant of funEmpSql that takes the selection as a plain string rather than a combo box.
        byok = ck_tba007wh(combohouse)
        ' Unlike funEmpSql, the join is chosen from Pu_main_acc rather than from whether the
        ' string is empty.
        If b_houes = 0 And Pu_main_acc = False And byok = True Then 'tba007wh
            cSql = "select a.A01 as cNo," & Ft_IIF(Ft_IIF_Isnull("a.C27", "''") & "=''", "rtrim(a.C02)", "a.C27+' '+rtrim(a.C02)") & " as cText" _
                & " from TBA007 a inner join TBA007WH b on a.A01=b.A02" _
                & " where b.A01 ='" & Replace(combohouse, "'", "''") & "'"
        Else
            cSql = "select a.A01 as cNo," & Ft_IIF(Ft_IIF_Isnull("a.C27", "''") & "=''", "rtrim(a.C02)", "a.C27+' '+rtrim(a.C02)") & " as cText" _
                & " from TBA007 a" _
                & " where 1=1 "
        End If

        If blLeavingJob Then
            cSql += " and a.C22=''"
        End If
        If Fun_App10.Trim(cRWhere) <> "" Then
            cSql += cRWhere
        End If
        cSql += " order by a.C01"
        funEmpSql_1 = cSql
    End Function


    ''' <summary>防止Form畫面Loading不良瑕疵-1</summary>
    Public Sub sub_FormLoadMose(ByVal leOpenClose As Boolean)
        ' Setting the cursor and then calling DoEvents lets the cursor change show before the
        ' caller starts blocking work. Any exception is swallowed so a cursor failure never stops
        ' the form.
        Try
            If leOpenClose = True Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Else
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            End If
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub

    Public Function NumberMY(ByRef DB As EZTSlogic.ClassDB, ByVal pTable As String, ByVal pField As String, Optional ByVal rDay As String = "", Optional ByVal code6 As Boolean = False) As String
        Dim cSql As String = ""
        Dim cStart As String = ""
        Dim cEnd As String = ""
        Dim dtNo As New DataTable
        Dim cNumber As String = ""
        ' rDay must parse as a date and be exactly 10 characters long; otherwise the value from
        ' Cdays() is used.
        If Not IsDate(rDay) Then
            rDay = Cdays()
        ElseIf rDay.Length <> 10 Then
            rDay = Cdays()
        End If
        ' PuC36 "A" numbers by month (yyyyMM plus six digits); anything else numbers by day
        ' (yyyyMMdd plus four digits). cStart and cEnd bound a string BETWEEN over that period.
        If PuC36 = "A" Then
            cStart = Format(CDate(rDay), "yyyyMM") & "000000"
            cEnd = Format(CDate(rDay), "yyyyMM") & "999999"
        Else
            cStart = Format(CDate(rDay), "yyyyMMdd") & "0000"
            cEnd = Format(CDate(rDay), "yyyyMMdd") & "9999"
        End If
        ' code6 forces the monthly six-digit range regardless of PuC36.
        If code6 Then
            cStart = Format(CDate(rDay), "yyyyMM") & "000000"
            cEnd = Format(CDate(rDay), "yyyyMM") & "999999"
        End If
        ' For TBB009 and TBB009L with PuC701 "A", both tables are searched together, so a number
        ' is not reused across them.
        If (pTable = "TBB009" Or pTable = "TBB009L") And PuC701 = "A" Then
            cSql = "select " & Ft_IIF_ISnull_MAX("x.A01", "'" & cStart & "'") & " as A01 FROM ("
            cSql = cSql & " select " & Ft_IIF_ISnull_MAX("a.A01", "'" & cStart & "'") & " as A01 from TBB009 a"
            cSql = cSql & " where a.A01 between '" & cStart & "' and '" & cEnd & "'"
            cSql += " union all"
            cSql = cSql & " select " & Ft_IIF_ISnull_MAX("a.A01", "'" & cStart & "'") & " as A01 from TBB009L a"
            cSql = cSql & " where a.A01 between '" & cStart & "' and '" & cEnd & "'"
            cSql += " ) as x"
        Else
            ' Otherwise the highest key in the range is taken by sorting descending and keeping
            ' the top row.
            cSql = "select Top 1 " & pField & " from " & pTable
            cSql = cSql & " where " & pField & " between "
            cSql = cSql & "'" & cStart & "' and '" & cEnd & "'"
            cSql = cSql & " order by " & pField & " desc "
        End If
        ' The query runs on the caller's shared command and adapter objects, replacing any
        ' CommandText they held.
        DB.objCmd.CommandText = cSql
        DB.objAdapt.SelectCommand = DB.objCmd
        DB.objAdapt.Fill(dtNo)
        If PuC36 = "A" Then
            If dtNo.Rows.Count > 0 Then
                ' Example: a latest key of 202403000041 gives Right(...,6) = "000041", which
                ' becomes 41 + 1 = 42. That 42 and 6 are passed to AddZero, and the result follows
                ' "202403".
                cNumber = Format(CDate(rDay), "yyyyMM") & AddZero(CStr(CDbl(Right(CStr(CDbl(dtNo.AsEnumerable.ElementAtOrDefault(0)(pField))), 6)) + 1), 6)
            Else
                ' An empty period starts at 000001 for the month.
                cNumber = Format(CDate(rDay), "yyyyMM") & "000001"
            End If
        ElseIf dtNo.Rows.Count > 0 Then
            cNumber = Format(CDate(rDay), "yyyyMMdd") & AddZero(CStr(CDbl(Right(CStr(CDbl(dtNo.AsEnumerable.ElementAtOrDefault(0)(pField))), 4)) + 1), 4)
        Else
            cNumber = Format(CDate(rDay), "yyyyMMdd") & "0001"
        End If
        ' Mirrors the range override above, so code6 also forces the six-digit monthly result.
        If code6 Then
            If dtNo.Rows.Count > 0 Then
                cNumber = Format(CDate(rDay), "yyyyMM") & AddZero(CStr(CDbl(Right(CStr(CDbl(dtNo.AsEnumerable.ElementAtOrDefault(0)(pField))), 6)) + 1), 6)
            Else
                cNumber = Format(CDate(rDay), "yyyyMM") & "000001"
            End If
        End If
        ' The table is reset and disposed before returning; only the built string leaves the
        ' function.
        dtNo.Reset()
        dtNo.Dispose()
        Return cNumber
    End Function

    Public Function NumberMYDSP(ByRef DB As EZTSlogic.ClassDB, ByVal pTable As String, ByVal pField As String, Optional ByVal rDay As String = "") As String
        Dim cSql As String = ""
        Dim cStart As String = ""
        Dim cEnd As String = ""
        Dim dtNo As New DataTable
        ' Only a blank rDay is replaced. Any other text goes straight to CDate, so a non-date
        ' string raises an exception rather than falling back.
        If rDay.Trim() = "" Then
            rDay = Cdays()
        End If
        cStart = Format(CDate(rDay), "yyyyMMdd") & "0000"
        cEnd = Format(CDate(rDay), "yyyyMMdd") & "9999"
        If (pTable = "TBB009" Or pTable = "TBB009L") And PuC701 = "A" Then
            cSql = "select " & Ft_IIF_ISnull_MAX("x.A01", "'" & cStart & "'") & " as A01 FROM ("
            cSql = cSql & " select " & Ft_IIF_ISnull_MAX("a.A01", "'" & cStart & "'") & " as A01 from TBB009 a"
            cSql = cSql & " where a.A01 between '" & cStart & "' and '" & cEnd & "'"
            cSql += " union all"
            cSql = cSql & " select " & Ft_IIF_ISnull_MAX("a.A01", "'" & cStart & "'") & " as A01 from TBB009L a"
            cSql = cSql & " where a.A01 between '" & cStart & "' and '" & cEnd & "'"
            cSql += " ) as x"
        Else
            cSql = "select TOP 1 " & pField & " from " & pTable
            cSql = cSql & " where " & pField & " between "
            cSql = cSql & "'" & cStart & "' and '" & cEnd & "'"
            cSql = cSql & " order by " & pField & " desc "
        End If
        DB.objCmd.CommandText = cSql
        DB.objAdapt.SelectCommand = DB.objCmd
        DB.objAdapt.Fill(dtNo)
        ' Daily four-digit suffix, e.g. a latest key of 202403150009 yields 9 + 1 = 10 passed to
        ' AddZero with 4 after "20240315"; with no rows the result is "202403150001".
        If dtNo.Rows.Count > 0 Then
            NumberMYDSP = Format(CDate(rDay), "yyyyMMdd") & AddZero(CStr(CDbl(Right(CStr(CDbl(dtNo.AsEnumerable.ElementAtOrDefault(0)(pField))), 4)) + 1), 4)
        Else
            NumberMYDSP = Format(CDate(rDay), "yyyyMMdd") & "0001"
        End If
        dtNo.Reset()
        dtNo.Dispose()
    End Function

    ''' <summary>
    ''' Same logic as the overload above, run through a ClassMSDB connection object.
    ''' </summary>
    Public Function NumberMYDSP(ByRef DB As ClassMSDB, ByVal pTable As String, ByVal pField As String, Optional ByVal rDay As String = "") As String
        Dim cSql As String = ""
        Dim cStart As String = ""
        Dim cEnd As String = ""
        Dim dtNo As New DataTable
        If rDay.Trim() = "" Then
            rDay = Cdays()
        End If
        cStart = Format(CDate(rDay), "yyyyMMdd") & "0000"
        cEnd = Format(CDate(rDay), "yyyyMMdd") & "9999"
        If (pTable = "TBB009" Or pTable = "TBB009L") And PuC701 = "A" Then
            cSql = "select " & Ft_IIF_ISnull_MAX("x.A01", "'" & cStart & "'") & " as A01 FROM ("
            cSql = cSql & " select " & Ft_IIF_ISnull_MAX("a.A01", "'" & cStart & "'") & " as A01 from TBB009 a"
            cSql = cSql & " where a.A01 between '" & cStart & "' and '" & cEnd & "'"
            cSql += " union all"
            cSql = cSql & " select " & Ft_IIF_ISnull_MAX("a.A01", "'" & cStart & "'") & " as A01 from TBB009L a"
            cSql = cSql & " where a.A01 between '" & cStart & "' and '" & cEnd & "'"
            cSql += " ) as x"
        Else
            cSql = "select Top 1 " & pField & " from " & pTable
            cSql = cSql & " where " & pField & " between "
            cSql = cSql & "'" & cStart & "' and '" & cEnd & "'"
            cSql = cSql & " order by " & pField & " desc "
        End If
        DB.objCmd.CommandText = cSql
        DB.objAdapt.SelectCommand = DB.objCmd
        DB.objAdapt.Fill(dtNo)
        If dtNo.Rows.Count > 0 Then
            NumberMYDSP = Format(CDate(rDay), "yyyyMMdd") & AddZero(CStr(CDbl(Right(CStr(CDbl(dtNo.AsEnumerable.ElementAtOrDefault(0)(pField))), 4)) + 1), 4)
        Else
            NumberMYDSP = Format(CDate(rDay), "yyyyMMdd") & "0001"
        End If
        dtNo.Reset()
        dtNo.Dispose()
    End Function

    ''' <summary>
    ''' This overload is chosen by passing the extra Boolean. It has no TBB009 union branch and uses
    ''' a seven-digit daily suffix.
    ''' </summary>
    Public Function NumberMYDSP(ByRef DB As EZTSlogic.ClassDB, ByVal pTable As String, ByVal pField As String, ByVal B15 As Boolean, Optional ByVal rDay As String = "") As String
        Dim cSql As String = ""
        Dim cStart As String = ""
        Dim cEnd As String = ""
        Dim dtNo As New DataTable
        If rDay.Trim() = "" Then
            rDay = Cdays()
        End If
        ' The seven-digit range means keys here are 15 characters, e.g. 20240315 followed by
        ' 0000000 to 9999999.
        cStart = Format(CDate(rDay), "yyyyMMdd") & "0000000"
        cEnd = Format(CDate(rDay), "yyyyMMdd") & "9999999"
        cSql = "select Top 1 " & pField & " from " & pTable
        cSql = cSql & " where " & pField & " between "
        cSql = cSql & "'" & cStart & "' and '" & cEnd & "'"
        cSql = cSql & " order by " & pField & " desc "
        DB.objCmd.CommandText = cSql
        DB.objAdapt.SelectCommand = DB.objCmd
        DB.objAdapt.Fill(dtNo)
        If dtNo.Rows.Count > 0 Then
            ' Example: a latest key ending 0000123 gives 124 passed to AddZero with 7; with no
            ' rows the result ends 0000001.
            NumberMYDSP = Format(CDate(rDay), "yyyyMMdd") & AddZero(CStr(CDbl(Right(CStr(CDbl(dtNo.AsEnumerable.ElementAtOrDefault(0)(pField))), 7)) + 1), 7)
        Else
            NumberMYDSP = Format(CDate(rDay), "yyyyMMdd") & "0000001"
        End If
        dtNo.Reset()
        dtNo.Dispose()
    End Function

    Public Function sendsm(ByVal url1 As String) As String
        ' A plain GET to the given URL; any response that does not raise counts as success,
        ' whatever its content.
        Dim objRequest As System.Net.WebRequest = System.Net.WebRequest.Create(New Uri(url1))
        ' The timeout is in milliseconds, so the call gives up after 10 seconds and reports it
        ' through the Catch.
        objRequest.Timeout = 10000
        Try
            objRequest.GetResponse()
            sendsm = "ok"
        Catch ex As Exception
            ' Failures are returned as text starting with "Error: " rather than thrown, so callers
            ' must compare against "ok".
            sendsm = "Error: " & ex.Message & " Line: " & ex.Source
        End Try
    End Function

    '檢查gmail
    Public Function ck_gmail_err(ByVal err_str As String, ByRef msg1 As String, ByRef msg2 As String, ByRef msg3 As String) As Boolean
        ' Returns True only when a known pattern is found, filling msg1 to msg3 with cause, detail
        ' and remedy text. On False the ByRef messages are left untouched.
        If err_str = "" Then
            ck_gmail_err = False : Exit Function
        ElseIf InStr_fw(err_str, "SMTP") <> 0 Then
            msg1 = "《錯誤原因》" & strNewLine2 & "設定錯誤" & strNewLine2
            msg2 = "《詳細原因》" & strNewLine2 & "密碼錯誤、" & strNewLine & "設定錯誤(Gmail會預設阻擋不是從GMAIL網頁的發信)" & strNewLine2
            msg3 = "《解決方式》" & strNewLine2 & "請照著接下來開啟的網頁步驟依序執行， 即可正常發送信件"
            ck_gmail_err = True : Exit Function
        ElseIf InStr_fw(err_str, "5.2.1") <> 0 Then
            msg1 = "《錯誤原因》" & strNewLine2 & "收件人信箱異常" & strNewLine2
            msg2 = "《詳細原因》" & strNewLine2 & "1.收件人信箱被凍結" & strNewLine2 & "2.收件人同一時間收到大多信件" & strNewLine2
            msg3 = "《解決方式》" & strNewLine2 & "無法寄送、或請稍後再試"
            ck_gmail_err = True : Exit Function
        ElseIf InStr_fw(err_str, "5.7.1") <> 0 Or InStr_fw(err_str, "4.7.0") Then
            msg1 = "《錯誤原因》" & strNewLine2 & "廣告郵件、內容敏感的文件" & strNewLine2
            msg2 = "《詳細原因》" & strNewLine2 & "不允許發送廣告郵件、大量群發郵件、內文敏感的文件" & strNewLine2
            msg3 = "《解決方式》" & strNewLine2 & "更改信件內容、或減少發信量"
            ck_gmail_err = True : Exit Function
        ElseIf InStr_fw(err_str, "5.1.1") <> 0 Then
            msg1 = "《錯誤原因》" & strNewLine2 & "收件人信箱不存在" & strNewLine2
            msg2 = "《詳細原因》" & strNewLine2 & "該信箱可能拼字錯誤、根本不存在、或已遭刪除、禁用" & strNewLine2
            msg3 = "《解決方式》" & strNewLine2 & "無法寄送"
            ck_gmail_err = True : Exit Function
        Else
            ck_gmail_err = False : Exit Function
        End If
    End Function


    ''' <summary>檢查Email文字型式是否正確</summary>
    ''' <param>Email字串</param>
    Public Function CheckEmailTXT(ByVal EmailAddress As String) As Boolean

        ' An empty address counts as valid, so callers that need an address must check for
        ' emptiness themselves.
        If EmailAddress = "" Then Return True

        ' The pattern allows dot-separated word or hyphen runs on each side of a single @ and
        ' needs at least one dot after the @.
        If Not System.Text.RegularExpressions.Regex.IsMatch(EmailAddress, "^([\w-]+\.)*?[\w-]+@[\w-]+\.([\w-]+\.)*?[\w]+$") Then
            CheckEmailTXT = False : Exit Function
        ElseIf Left(EmailAddress, EmailAddress.LastIndexOf("@")).Split(".").Length - 1 > 2 Then
            CheckEmailTXT = False : Exit Function
        ElseIf EmailAddress.Remove(0, EmailAddress.LastIndexOf("@") + 1).Split(".").Length - 1 > 5 Then
            CheckEmailTXT = False : Exit Function
        ElseIf InStr(EmailAddress, ".") = 0 Then
            CheckEmailTXT = False : Exit Function
        Else
            CheckEmailTXT = True : Exit Function
        End If

    End Function

    Public Function Sendemail(ByVal title1 As String, ByVal body1 As String, ByVal email1 As String, ByRef msg1 As String, Optional BCC1 As String = "", Optional BCC2 As String = "") As Boolean
        Dim b_ok As Boolean = False
        ' Because CheckEmailTXT accepts "", an empty address reaches SendEMailC. There, building
        ' the MailAddress throws inside its Try, so the generic failure message is returned.
        If CheckEmailTXT(email1) = False Then
            msg1 = "Email格式錯誤"
            Sendemail = False
            Exit Function
        End If
        b_ok = SendEMailC(email1, title1, body1, "DorroVia", BCC1, BCC2)
        If b_ok = True Then
            msg1 = ""
            Sendemail = True
        Else
            msg1 = "寄送失敗,請檢查您的網路或來信至EzTooL"
            Sendemail = False
        End If
    End Function

    Public Function SendEMailC(ByVal ToEMailAddressLists As String, ByVal Subject As String, ByVal Body As String, ByVal strSenderName As String, Optional ByVal BCC1 As String = "", Optional ByVal BCC2 As String = "") As Boolean
        ' Sends one HTML message over SSL through Gmail's SMTP host using fixed sender
        ' credentials. It returns only True or False and does not report the failure reason.
        Dim objEMailService As New System.Net.Mail.SmtpClient("smtp.gmail.com")
        Dim objEMailMessage As New System.Net.Mail.MailMessage

        Try
            objEMailService.Credentials = New System.Net.NetworkCredential("service@sender.example", "<SMTP_PASSWORD>")
            objEMailService.EnableSsl = True
            objEMailMessage.IsBodyHtml = True
            objEMailMessage.SubjectEncoding = System.Text.Encoding.UTF8
            objEMailMessage.BodyEncoding = System.Text.Encoding.UTF8
            objEMailMessage.From = New System.Net.Mail.MailAddress("service@sender.example", strSenderName, System.Text.Encoding.UTF8)
            objEMailMessage.Sender = New System.Net.Mail.MailAddress("service@sender.example", strSenderName, System.Text.Encoding.UTF8)
            ' The whole ToEMailAddressLists string is passed to a single MailAddress.
            objEMailMessage.To.Add(New System.Net.Mail.MailAddress(ToEMailAddressLists, "", System.Text.Encoding.UTF8))
            ' Each non-empty BCC argument is added as a separate blind copy.
            If BCC1 <> "" Then objEMailMessage.Bcc.Add(New System.Net.Mail.MailAddress(BCC1))
            If BCC2 <> "" Then objEMailMessage.Bcc.Add(New System.Net.Mail.MailAddress(BCC2))
            objEMailMessage.Subject = Subject
            objEMailMessage.Body = Body

            objEMailService.Send(objEMailMessage)
            objEMailService.Dispose()
            objEMailMessage.Dispose()
            SendEMailC = True
        Catch ex As Exception
            ' Both objects are disposed on the failure path too, so no SMTP connection or message
            ' resources outlive the call.
            objEMailService.Dispose()
            objEMailMessage.Dispose()
            Dim err_msg As String = ex.Message.ToString
            SendEMailC = False
        End Try
    End Function

    Public Function SendEMailX(ByVal Subject As String, ByVal Body As String, ByVal F1 As String, ByVal F2 As String, ByVal P1 As String, ByVal P2 As String, ByVal attachments1 As String, ByRef msgxx As String) As Boolean
        ' Sends to a fixed recipient with fixed blind copies at high priority. The result is
        ' reported through msgxx as "Send OK" or the exception text.
        Dim strSendFrom = "service@sender.example"
        Dim objEMailMessage As New System.Net.Mail.MailMessage
        objEMailMessage.From = New System.Net.Mail.MailAddress(strSendFrom, "DorroVia")
        objEMailMessage.To.Add(New System.Net.Mail.MailAddress("ec@office.example"))
        objEMailMessage.Bcc.Add(New System.Net.Mail.MailAddress("sales@office.example"))
        objEMailMessage.Bcc.Add(New System.Net.Mail.MailAddress("staff1@office.example"))
        objEMailMessage.Bcc.Add(New System.Net.Mail.MailAddress("staff2@office.example"))
        objEMailMessage.Bcc.Add(New System.Net.Mail.MailAddress("cs@office.example"))
        objEMailMessage.Bcc.Add(New System.Net.Mail.MailAddress("cs1@office.example"))
        objEMailMessage.Bcc.Add(New System.Net.Mail.MailAddress("cs2@office.example"))

        objEMailMessage.Subject = Subject 'e mail主旨
        objEMailMessage.SubjectEncoding = System.Text.Encoding.UTF8
        objEMailMessage.Body = Body
        objEMailMessage.BodyEncoding = System.Text.Encoding.UTF8
        objEMailMessage.IsBodyHtml = True
        objEMailMessage.Priority = System.Net.Mail.MailPriority.High
        objEMailMessage.ReplyTo = New System.Net.Mail.MailAddress(strSendFrom, "DorroVia")
        objEMailMessage.Sender = New System.Net.Mail.MailAddress(strSendFrom, "DorroVia")
        ' 增加附件
        If F1 <> "" Then objEMailMessage.Attachments.Add(New System.Net.Mail.Attachment(F1))
        If F2 <> "" Then objEMailMessage.Attachments.Add(New System.Net.Mail.Attachment(F2))

        ' Each non-empty path is opened as an attachment here, before the Try. A missing or
        ' unreadable file therefore raises to the caller instead of returning False.
        If P1 <> "" Then objEMailMessage.Attachments.Add(New System.Net.Mail.Attachment(P1))
        If P2 <> "" Then objEMailMessage.Attachments.Add(New System.Net.Mail.Attachment(P2))
        If Fun_App10.Trim(attachments1) <> "" Then
            objEMailMessage.Attachments.Add(New System.Net.Mail.Attachment(attachments1))
        End If
        ' No port or SSL option is set, so the client defaults apply to this host.
        Dim objEMailService As New System.Net.Mail.SmtpClient
        objEMailService.Host = "mail.office.example" 'EMail服務器
        objEMailService.Credentials = New System.Net.NetworkCredential("service@office.example", "<SMTP_PASSWORD>")
        objEMailService.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.Network
        Dim i As Integer = 0

        ' The first Send is attempted here; the objects are disposed only after a definitive
        ' success or failure, so a retry can reuse them.
        Try
            objEMailService.Send(objEMailMessage)
            msgxx = "Send OK"
            objEMailService.Dispose()
            objEMailMessage.Dispose()
            SendEMailX = True
        Catch ex As Exception
            msgxx = ex.Message.ToString
            If msgxx <> "Send OK" Then
                ' Both branches of the inner Try leave the loop, so this makes exactly one retry,
                ' not two.
                For i = 0 To 1
                    Try
                        objEMailService.Send(objEMailMessage)
                        objEMailService.Dispose()
                        objEMailMessage.Dispose()
                        msgxx = "Send OK" : SendEMailX = True : Exit For
                    Catch ex1 As Exception
                        objEMailService.Dispose()
                        objEMailMessage.Dispose()
                        msgxx = ex1.Message.ToString : SendEMailX = False : Exit For
                    End Try
                Next
            End If
        End Try

        ' The return value is derived from msgxx after the Try, so it matches whichever attempt
        ' ran last.
        If msgxx = "Send OK" Then
            SendEMailX = True
        Else
            SendEMailX = False
        End If
    End Function

End Module
