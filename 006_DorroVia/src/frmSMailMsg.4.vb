' Builds and sends or queues e-mails for one record or a list of records, with the kind of record
' picked by strfrm, and can follow each with an SMS. funSendEmail gets the attachment from
' funGetFilePath and the HTML template path from funGetPath, then queries the recipient rows. For
' each row with a usable address it fills the subject with subSetTit and the body from funGetBody
' plus subSetBody. Test mode sends directly to the test address and stops after the first row;
' otherwise each message is queued through sub_mail_tb_Rows_Add. Problems on individual rows are
' collected and raised together at the end, so the caller sees one failure.
Partial Public Class frmSMailMsg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when no row added an error and the query succeeded. bolTest sends the mail
    ''' to txtTestMail and the SMS to TextBoxCELL instead of the stored contact details.
    ''' </summary>
    Public Function funSendEmail(Optional ByVal bolTest As Boolean = False) As Boolean
        ' This runs before the Try, so an exception while locating or copying the attachment
        ' reaches the caller rather than the message box in the Catch.
        Dim strPath As String = funGetFilePath() '取得檔案路徑,附件
        Dim strsql As String = ""
        Dim ErrMsg As String = ""
        Dim dtmp As New DataTable
        Dim filename As String = funGetPath()
        Dim strOK As String = ""
        Dim strErr As String = ""
        Dim bolMsg As Boolean = False
        Dim bolLong As Boolean = False
        Try
            ' An SMS is offered only in the single-record modes, only when ckMsg is ticked and
            ' only when the lkbuy balance is above zero. Test mode accepts it without asking.
            If strfrm <> "3" And strfrm <> "4" And strfrm <> "9" And strfrm <> "10.1" And strfrm <> "10.2" Then
                If ckMsg.Checked = True And CDBL_X(lkbuy.Text) > 0.0 Then
                    If bolTest = True Then
                        bolMsg = True
                    Else
                        Select Case MsgBox_fw("請問是否同時發送簡訊?", MsgBoxStyle.YesNo, "")
                            Case MsgBoxResult.Yes
                                bolMsg = True
                            Case Else
                                bolMsg = False

                        End Select
                    End If
                End If
            End If

            ' Every branch aliases its columns to the same six names (Uname, UMail, UTel, NOs,
            ' date1, allpay), so the loop below reads all modes the same way. bolLong is passed on
            ' as the "Y"/"N" queue flag and to the send routines.
            Select Case strfrm
                Case "1"
                    bolLong = True
                    strsql = " select top 1 C37 as Uname,C42 as UMail,C40 as UTel,A01 as NOs,'' as date1,"
                    strsql = strsql & "C31+C32 as allpay from TBB009L where A01='" & Replace(strA01, "'", "''") & "'"

                Case "1.1"
                    bolLong = True
                    strsql = " select top 1 C37 as Uname,C42 as UMail,C40 as UTel,A01 as NOs,'' as date1,"
                    strsql = strsql & "C31+C32 as allpay from TBB009Q where A01='" & Replace(strA01, "'", "''") & "'"

                Case "2"
                    bolLong = True
                    strsql = " select top 1 b.C01 as Uname,b.C20 as UMail,b.C06 as UTel,a.A01 as NOs,'' as date1,"
                    strsql = strsql & "0 as allpay from (TBB022 a left join TBA006 b on a.C02=b.A01) where a.A01='" & Replace(strA01, "'", "''") & "'"
                Case "2.1"
                    bolLong = True
                    strsql = " select top 1 b.C01 as Uname,b.C20 as UMail,b.C06 as UTel,a.A01 as NOs,'' as date1,"
                    strsql = strsql & "0 as allpay from (TBB022Q a left join TBA006 b on a.C02=b.A01) where a.A01='" & Replace(strA01, "'", "''") & "'"
                Case "3"
                    bolLong = False
                    strsql = " select C37 as Uname,C42 as UMail,C40 as UTel,A01 as NOs,C68 as date1,"
                    strsql = strsql & "C31+C32 as allpay from TBB009L "
                    ' In the list modes strA01 ends with a separator, which Left(..., Len - 1)
                    ' drops; for example "'A','B'," becomes "'A','B'". An empty strA01 gives a
                    ' length of -1, and Left then throws into the Catch.
                    strsql = strsql & " where A01 in (" & Strings.Left(strA01, Len(strA01) - 1) & ") "
                    ' Leaves out recipients whose address equals the store's own mail address.
                    strsql = strsql & String.Format(" and C42 <>{0}", SqlInsert(PuStoreMail.Trim, False))

                Case "4"
                    bolLong = False
                    strsql = " select top 1 C02 as Uname,C14 as UMail,C08 as UTel,A01 as NOs,'' as date1,"
                    strsql = strsql & "0 as allpay from TBA037 where A01='" & Replace(strA01, "'", "''") & "'"
                    ' In modes 4, 5 and 10.x funGetFilePath returns "", so the attachment path
                    ' comes from txtFile1 instead. txtFile2 goes into strOK, which is handed
                    ' unchanged to the queue and send routines.
                    strPath = txtFile1.Text.Trim
                    strOK = txtFile2.Text.Trim

                Case "5"
                    bolLong = False
                    strsql = " select top 1 C01 as Uname,C20 as UMail,C06 as UTel,A01 as NOs,'' as date1,"
                    strsql = strsql & "0 as allpay from TBA006 where A01='" & Replace(strA01, "'", "''") & "'"
                    strPath = txtFile1.Text.Trim
                    strOK = txtFile2.Text.Trim

                Case "9"
                    bolLong = False
                    strsql = " select b.C02 as Uname,b.C14 as UMail,b.C08 as UTel,a.A01 as NOs,a.C01 as date1,"
                    strsql = strsql & "a.C31+a.C32 as allpay from (TBB009 as a left join TBA037 as b"
                    strsql = strsql & " on a.C04=b.A01) "
                    strsql = strsql & " where a.A01 in (" & Strings.Left(strA01, Len(strA01) - 1) & ") "
                    ' Test mode leaves out the store-address filter.
                    If bolTest = True Then Exit Select
                    strsql = strsql & String.Format(" and b.C14 <>{0}", SqlInsert(PuStoreMail.Trim, False))
                Case "10.1", "10.2"
                    strsql = " select b.C02 as Uname,b.C14 as UMail,b.C08 as UTel,a.A01 as NOs,a.C01 as date1,"
                    strsql = strsql & "a.C31+a.C32 as allpay from (TBB009 as a left join TBA037 as b"
                    strsql = strsql & " on a.C04=b.A01) "
                    strsql = strsql & " where a.A01 ='" & Replace(strA01, "'", "''") & "'"
                    If bolTest = False Then
                        strsql = strsql & String.Format(" and b.C14 <>{0}", SqlInsert(PuStoreMail.Trim, False))
                    End If

                    strPath = txtFile1.Text.Trim
                    strOK = txtFile2.Text.Trim

            End Select
            ' When strfrm matches no case, strsql stays empty, Fill fails and control goes to the
            ' Catch.
            AdoConn1.objCmd.CommandText = strsql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dtmp)
            For i As Integer = 0 To dtmp.Rows.Count - 1
                Dim t1 As String = ""
                Dim t2 As String = ""
                Dim t3 As String = ""
                Dim t4 As String = ""
                Dim t5 As String = ""

                ' Appending "" turns a DBNull column into an empty string before CStr.
                t1 = CStr(dtmp.Rows(i)("Uname") & "")

                If bolTest = True Then
                    t2 = txtTestMail.Text.Trim & ""
                    t3 = TextBoxCELL.Text
                Else
                    t2 = CStr(dtmp.Rows(i)("UMail") & "")
                    t3 = CStr(dtmp.Rows(i)("UTel") & "")
                End If

                ' A row with an empty or malformed address is skipped and a note naming it as
                ' customer or supplier is added. In mode 3 the blank-address note is left out when
                ' the owner form is frmCustOrder.
                If t2 = "" Then
                    Select Case strfrm
                        Case "1", "1.1", "4", "9", "10.1", "10.2"
                            strErr = strErr & "請設定顧客: " & t1 & "的 E-Mail" & strNewLine
                        Case "2", "2.1", "5"
                            strErr = strErr & "請設定廠商: " & t1 & "的 E-Mail" & strNewLine
                        Case "3"
                            If Me.Owner Is Nothing Then
                                strErr = strErr & "顧客: " & t1 & "的訂單中，E-Mail欄位空白，不會發送；其餘照常發送。" & strNewLine
                            ElseIf Me.Owner.Name <> "frmCustOrder" Then
                                strErr = strErr & "顧客: " & t1 & "的訂單中，E-Mail欄位空白，不會發送；其餘照常發送。" & strNewLine
                            End If

                    End Select
                ElseIf CheckEmailTXT(t2) = False Then
                    ' Modes 2.1 and 5 have no case here, so a malformed address in those modes
                    ' skips the row with no message.
                    Select Case strfrm
                        Case "1", "1.1", "4", "9", "10.1", "10.2"
                            strErr = strErr & "顧客: " & t1 & "的 E-Mail格式錯誤" & strNewLine
                        Case "2"
                            strErr = strErr & "廠商: " & t1 & "的 E-Mail格式錯誤" & strNewLine
                        Case "3"
                            If Me.Owner Is Nothing Then
                                strErr = strErr & "顧客: " & t1 & "的訂單中，E-Mail格式錯誤，不會發送；其餘照常發送。" & strNewLine
                            ElseIf Me.Owner.Name = "frmCustOrder" Then
                                strErr = strErr & "顧客: " & t1 & "的訂單中，E-Mail格式錯誤，不會發送。" & strNewLine
                            Else
                                strErr = strErr & "顧客: " & t1 & "的訂單中，E-Mail格式錯誤，不會發送；其餘照常發送。" & strNewLine
                            End If

                    End Select

                Else
                    t4 = CStr(dtmp.Rows(i)("date1") & "")
                    ' allpay is rounded for display by FormatRound. date1 is non-empty only in
                    ' modes 3, 9 and 10.x; the other queries return ''.
                    t5 = FormatRound(dtmp.Rows(i)("allpay") & "", False, False)
                    Dim strTit As String = ""
                    subSetTit(strTit, t1) '設定主旨
                    ' The template is reread for each row because subSetBody fills strBody in
                    ' place with that recipient's values.
                    Dim strBody As String = funGetBody(filename)  '取得檔案內容
                    ' With no sender account entered, ckRemail is cleared before the body is
                    ' built.
                    If txtEmail.Text = "" And txtUPW.Text = "" Then ckRemail.Checked = False
                    subSetBody(strBody, t1, dtmp.Rows(i)("Nos"), ckRemail.Checked, t4, t5, strA03) '設定信件內容
                    ' Outside test mode the message is only queued, and GoTo xNext skips direct
                    ' sending and goes to the SMS step.
                    If bolTest = False Then
                        Dim sFROM As String = If(txtUSN.Text.Trim <> "", txtUSN.Text.Trim, PubMSCompName)
                        Dim xOK As String = If(bolLong, "Y", "N")
                        sub_mail_tb_Rows_Add(strTit, strBody, txtEmail.Text.Trim, txtUPW.Text.Trim, _
                        sFROM, t2, strPath, strOK, xOK, False)
                        GoTo xNext
                    End If

                    '## send mail
                    If txtEmail.Text <> "" And txtUPW.Text <> "" Then  '寄件者,密碼
                        ' When a sender account and password are entered, mail goes through them;
                        ' otherwise the built-in service account below is used. A failed send adds
                        ' ErrMsg and moves on to the next row, so that row gets no SMS.
                        If UserSendEMail(strTit, strBody, txtEmail.Text.Trim, txtEmail.Text.Trim, _
                         txtUPW.Text.Trim, txtUSN.Text.Trim, t2, strPath, ErrMsg, False, 0, strOK, bolLong) = False Then
                            strErr = strErr & ErrMsg
                            Continue For
                        End If
                    Else
                        If UserSendEMail_Loop(strTit, strBody, "service@mailer.example", "service@mailer.example", _
                               "YOUR_MAIL_PASSWORD", txtUSN.Text.Trim, t2, strPath, ErrMsg, strOK, bolLong) = False Then
                            strErr = strErr & ErrMsg
                            Continue For
                        End If
                    End If
xNext:
                    ' An SMS is sent only when it was approved and at least one text part is
                    ' filled.
                    If bolMsg = False OrElse (txtMsg1.Text.Trim = "" And txtMsg2.Text = "") Then GoTo Num_New
                    Dim s_tMSG As String = ""
                    ' The message is txtMsg1, then the name when ComboMsg is "A", then txtMsg2,
                    ' then the address when ComboMsg1 is "A". For example "Dear " + "Client A" +
                    ' ", see mail" gives "Dear Client A, see mail".
                    s_tMSG = txtMsg1.Text.Trim & IIf(ComboMsg.SelectedValue = "A", t1, "") & txtMsg2.Text.Trim & IIf(ComboMsg1.SelectedValue = "A", t2, "")
                    subSend(t3, s_tMSG)
                    ' The balance is refreshed after each SMS, so later rows see the current
                    ' count.
                    lkbuy.Text = get_sm_count.ToString
Num_New:
                    ' Test mode handles only the first valid row.
                    If bolTest = True Then Exit For

                End If

            Next
            ' The collected notes are raised as one error so the Catch shows them together and
            ' returns False. Rows that were already sent or queued stay that way.
            If strErr <> "" Then
                Err.Description = strErr
                Err.Raise(1)
            End If
            ' The usage counter is updated only after a successful run and only for users who are
            ' not paying users.
            If Not Pub_PayUser Then Call ini_inout("22", 0) '每使用一次輸出1張

            funSendEmail = True
        Catch ex As Exception
            Dim ck21 As String = ""
            Dim ck22 As String = ""
            Dim ck23 As String = ""
            ' And binds tighter than Or here. In modes 3 and 9 with PuC202 = "A", any error
            ' returns False without a message.
            If strfrm = "3" And PuC202 = "A" Or strfrm = "9" And PuC202 = "A" Then GoTo Exit_errt
            ' ck_gmail_err fills three message parts for recognised mail-server errors. An error
            ' containing "5.5.1" also opens the mail help page.
            If ck_gmail_err(Err.Description, ck21, ck22, ck23) = True Then
                MsgBox_fw(ck21 & ck22 & ck23, MsgBoxStyle.OkOnly, "")
                If InStr_fw(Err.Description, "5.5.1") <> 0 Then
                    GetWeb(pubhttpMain & "teach/mailteach.htm", False)
                End If
                GoTo Exit_errt
            End If
            MsgBox_fw("無法傳送Email" & strNewLine2 & Err.Description, MsgBoxStyle.OkOnly, "")
Exit_errt:

            funSendEmail = False
        End Try
    End Function
    ''' <summary>
    ''' Picks the HTML template for the mode. Modes with no case here return "", and funGetBody then
    ''' reports that it cannot open the file.
    ''' </summary>
    Private Function funGetPath() As String
        '取得信件內容的Html路徑
        funGetPath = ""
        Select Case strfrm
            Case "1", "1.1", "4", "5"
                funGetPath = Apppath & "\htm\style1"
            Case "2", "2.1"
                funGetPath = Apppath & "\htm\style2"
            Case "3"
                funGetPath = Apppath & "\htm\style3"
            Case "9"
                funGetPath = Apppath & "\htm\style5_ad"
            Case "10.1", "10.2"
                funGetPath = Apppath & "\htm\style10_ad1"
        End Select
    End Function
    ''' <summary>
    ''' Copies the generated export file to the name chosen for the attachment and returns the path
    ''' of the copy. Modes other than 1, 1.1, 2, 2.1 and 9 get "".
    ''' </summary>
    Private Function funGetFilePath() As String
        Dim strPath As String = ""
        Dim strPath1 As String = ""
        Dim strName As String = ""
        strName = ""
        Select Case strfrm
            Case "1", "1.1"
                strName = "Quote_Send"
            Case "2", "2.1"
                strName = "Purchase_Send"

            Case "9"
                strName = myOtDNO & "_Send"
            Case Else
                Return ""
        End Select
        Dim strFR As String = ""
        ' With txtFname empty the name is the base plus "_X", for example "Quote_Send_X". ckFDate
        ' appends the Cdays2 text.
        If txtFname.Text = "" Then
            strFR = strName & "_X"
        Else
            strFR = txtFname.Text.Trim
        End If
        If ckFDate.Checked = True Then strFR = strFR & Cdays2()
        strPath1 = ""

        If strfrm <> "9" Then
            ' A source file over 2,800,000 bytes is zipped first. For example, a 3,000,000-byte
            ' Quote_Send file becomes Quote_Send.zip and is copied as Quote_Send_X.zip. If zipping
            ' fails, the unzipped file is attached instead.
            Dim fileSize As Long = My.Computer.FileSystem.GetFileInfo(Apppath & "\excel\" & strName & "." & myOtName).Length
            If fileSize > 2800000 Then
                Dim strErr1 As String = ""
                Dim FN1 As String = Apppath & "\excel\" & strName & "." & myOtName
                Dim FN2 As String = Apppath & "\BackUp\" & strName & "." & myOtName
                Dim FN3 As String = Apppath & "\BackUp\" & strName & "_final." & myOtName
                Dim FN4 As String = Apppath & "\excel\" & strName & ".zip"

                If ZipFile(FN1, FN2, FN3, FN4, strErr1, False, False) = True Then
                    strPath1 = Apppath & "\excel\" & strName & ".zip"
                    strPath = Apppath & "\excel\" & strFR & ".zip"
                Else
                    strPath1 = Apppath & "\excel\" & strName & "." & myOtName
                    strPath = Apppath & "\excel\" & strFR & "." & myOtName
                End If
            Else
                strPath1 = Apppath & "\excel\" & strName & "." & myOtName
                strPath = Apppath & "\excel\" & strFR & "." & myOtName
            End If
            ' Setting only the Archive attribute clears any read-only flag, so deleting the
            ' earlier copy does not fail.
            If My.Computer.FileSystem.FileExists(strPath) Then
                System.IO.File.SetAttributes(strPath, IO.FileAttributes.Archive)
                My.Computer.FileSystem.DeleteFile(strPath)
            End If

            My.Computer.FileSystem.CopyFile(strPath1, strPath, True)
        Else
            ' Mode 9 reads its export from the Temp folder and never zips it.
            strPath1 = Apppath & "\Temp\" & strName & "." & myOtName
            strPath = Apppath & "\Temp\" & strFR & "." & myOtName
            If My.Computer.FileSystem.FileExists(strPath) Then
                System.IO.File.SetAttributes(strPath, IO.FileAttributes.Archive)
                My.Computer.FileSystem.DeleteFile(strPath)
            End If

            My.Computer.FileSystem.CopyFile(strPath1, strPath, True)
        End If


        ' Lets the form process pending messages after the file copy.
        Application.DoEvents()

        funGetFilePath = strPath

    End Function
    ''' <summary>
    ''' Joins the lines without line breaks and reads them in the system default encoding. If
    ''' reading fails, it shows the error and returns whatever had been read, which may be empty.
    ''' </summary>
    Private Function funGetBody(ByVal filename As String) As String
        '取得信件內容
        funGetBody = ""
        Try
            Dim tmpstr As String = ""
            Dim objReader As New IO.StreamReader(filename, System.Text.Encoding.Default)

            Do While Not objReader.EndOfStream
                tmpstr = objReader.ReadLine()
                funGetBody = funGetBody & tmpstr
            Loop
            objReader.Close() : objReader.Dispose()
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End Try

    End Function
    ''' <summary>
    ''' The subject is txtT1, then the recipient name when ComboT1 is "A", then txtT2. For example
    ''' "Quote for " + "Client A" gives "Quote for Client A". Modes 1, 1.1, 2 and 2.1 add " 單號:" and
    ''' strA01.
    ''' </summary>
    Private Sub subSetTit(ByRef strTit As String, ByVal strName As String)
        '設定主旨
        strTit = txtT1.Text.Trim & IIf(ComboT1.SelectedValue = "A", strName, "") & txtT2.Text
        Select Case strfrm
            Case "1", "1.1", "2", "2.1"
                strTit = strTit & " 單號:" & strA01
            Case Else
                Exit Sub
        End Select
    End Sub

End Class
