' Sends HTML email through an SSL SMTP client, turning placeholder markers in the body into inline
' images that the message references by content id, and records a sender account's error state in
' a database table. UserSendEMail and UserSendEMail_L build the message the same way, but the
' second adds subject-keyword rules and deletes attachment files on failure only once its attempt
' counter passes 5. UserSendEMail_Loop calls UserSendEMail_L up to seven times, each time using
' rnd_x to pick a random sender row from the shared TBmail table. Both builders read and write
' shared settings such as PuC174 and PuC175, so the logo size set by one call carries into later
' calls.
Imports System.Net
Imports System.Net.Mail
Imports System.IO
Imports System.Text

Partial Module Fun_Days

    ''' <summary>
    ''' Returns a random integer from begin_int to end_int inclusive by drawing from a range one
    ''' wider and drawing again until the value fits; for begin_int 0 and end_int 3, Next yields 0
    ''' to 4, and a 4 is drawn again.
    ''' </summary>
    Public Function rnd_x(ByVal begin_int As Integer, ByVal end_int As Integer) As Integer
        Dim rn, i As Integer
        Dim rd As New Random
        rn = 0
        rn = rd.Next(begin_int, end_int + 2)
        ' Only end_int + 1 can fail this test, since Next never returns less than begin_int or as
        ' much as end_int + 2.
        Do While Not (rn <= end_int)
            rn = rd.Next(begin_int, end_int + 2)
        Loop
        Return rn
    End Function

    ''' <summary>
    ''' Tries to send one message with rotating sender accounts, returning True on the first success
    ''' and False after seven failures; msgxx keeps the text from the last attempt, either "Send OK"
    ''' or the exception message.
    ''' </summary>
    Public Function UserSendEMail_Loop(ByVal Subject As String, ByVal Body As String, ByVal FromEMailAddress As String, ByVal FromEMailID As String, ByVal FromEMailPW As String, ByVal FromShowName As String, ByVal ToEMailAddress As String _
, ByVal attachments1 As String, ByRef msgxx As String, Optional ByVal attachments2 As String = "", Optional ByVal del_file As Boolean = False) As Boolean
        Dim j As Integer = 0, state_send As Boolean = False
        Dim Stxt As New DataTable
        Dim rd As New Random

        ' Sorting by C03 sets the view order on the shared table itself, and the copy Stxt is used
        ' here only for its row count.
        TBmail.DefaultView.Sort = "C03"
        Stxt = TBmail.DefaultView.ToTable

        ' x counts failed attempts and is passed ByRef as erri, so UserSendEMail_L sees 0 on the
        ' first try and 6 on the seventh and last.
        Dim x As Integer = 0
        Do While True
            ' The check runs before each attempt, so attempts run with x from 0 to 6; after the
            ' seventh failure x is 7 and the loop ends with False.
            If x > 6 Then
                state_send = False
                Exit Do
            End If
            ' j is a random row index from 0 to Count - 1; with 4 rows it is 0 to 3, and the same
            ' row may be picked again on a later attempt.
            j = rnd_x(0, Stxt.Rows.Count - 1)
            ' autosend is True, so row j of TBmail replaces the From address, login and password
            ' passed in; only an erri of 6 lets a failure delete the attachments when del_file is
            ' set, so the files survive the earlier retries.
            If UserSendEMail_L(x, Subject, Body, FromEMailAddress, FromEMailID, FromEMailPW, FromShowName, ToEMailAddress, attachments1, msgxx, True, j, attachments2, del_file) Then
                x = 0
                state_send = True
                Exit Do
            End If
            x += 1
        Loop
        If state_send Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds one HTML message and sends it through the fixed SMTP host over SSL with the given
    ''' credentials, returning True on success; msgxx receives "Send OK" or the exception message,
    ''' and with del_file the attachment files are deleted whether or not the send worked.
    ''' </summary>
    Public Function UserSendEMail(ByVal Subject As String, ByVal Body As String, ByVal FromEMailAddress As String, ByVal FromEMailID As String, ByVal FromEMailPW As String, ByVal FromShowName As String, ByVal ToEMailAddress As String _
, ByVal attachments1 As String, ByRef msgxx As String, Optional ByVal autosend As Boolean = False, Optional ByVal autosendacc As Integer = 0, Optional ByVal attachments2 As String = "", Optional ByVal del_file As Boolean = False) As Boolean
        Dim SMTPserver As New SmtpClient("smtp.gmail.com")
        Dim Subject_x As String
        Dim Msg As New MailMessage
        Dim imgx As String = ""
        Dim AtchCount As Integer = -1
        msgxx = ""

        ' An empty display name falls back to the shared store name.
        If FromShowName = "" Then FromShowName = PuStoreName

        ' With autosend, row autosendacc of TBmail supplies the address from A01, the login from
        ' C01 and the password from C02, overriding the arguments; this lookup sits outside the
        ' Try, so a bad row index raises to the caller instead of returning False.
        If autosend = True Then
            FromEMailAddress = TBmail.Rows(autosendacc).Item("A01").ToString.Trim
            FromEMailID = TBmail.Rows(autosendacc).Item("C01").ToString.Trim
            FromEMailPW = TBmail.Rows(autosendacc).Item("C02").ToString.Trim
        End If


        Try
            ' The same address and display name fill From, Sender and ReplyTo, so replies go back
            ' to the sending account.
            SMTPserver.Credentials = New NetworkCredential(FromEMailID, FromEMailPW)
            SMTPserver.EnableSsl = True
            Msg.IsBodyHtml = True

            Msg.SubjectEncoding = Encoding.UTF8
            Msg.BodyEncoding = Encoding.UTF8

            Msg.From = New MailAddress(FromEMailAddress, FromShowName, Encoding.UTF8)
            Msg.Sender = New MailAddress(FromEMailAddress, FromShowName, Encoding.UTF8)
            Msg.ReplyTo = New MailAddress(FromEMailAddress, FromShowName, Encoding.UTF8)
            ' A "|&|"-separated list sends every address as Bcc with no To recipient, so
            ' recipients do not see each other; a single address goes in To. An empty entry, as
            ' from a trailing separator, makes MailAddress throw, and the Catch then returns
            ' False.
            If InStr(ToEMailAddress, "|&|") <> 0 Then

                Dim ArrayAddress() As String = Split(ToEMailAddress, "|&|")
                For tt As Integer = 0 To UBound(ArrayAddress)
                    Msg.Bcc.Add(New MailAddress(ArrayAddress(tt), "", Encoding.UTF8))
                Next

            Else
                Msg.To.Add(New MailAddress(ToEMailAddress, "", Encoding.UTF8))
            End If
            Msg.Subject = Subject

            ' Template processing runs only when the subject lacks the backup-data marker
            ' (InStr_fw returns 0); a backup subject is sent with its body untouched apart from
            ' the file attachments added after this block.
            Select Case InStr_fw(Subject, "DorroVia BackUp Data")
                Case 0
                    ' The logo is looked up first under the fixed file name, then under the name
                    ' in PuIMGLOG_001; if neither file exists, the logo markers are removed from
                    ' the body.
                    If My.Computer.FileSystem.FileExists(Apppath & "\Image\EZ_IMG004") Then
                        imgx = Apppath & "\Image\EZ_IMG004"
                    ElseIf My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001) Then
                        imgx = Apppath & "\Image\" & PuIMGLOG_001
                    Else
                        imgx = ""
                    End If

                    ' AtchCount holds the index of the attachment just added, so that
                    ' Msg.Attachments(AtchCount) reaches it to set its content id; it starts at -1
                    ' because the message has no attachments yet, and each inline image increments
                    ' it right before the add.
                    AtchCount = -1

                    If imgx <> "" Then
                        AtchCount += 1
                        Msg.Attachments.Add(New Attachment(imgx))
                        ' A fresh GUID content id lets the body reference the image as "cid:" plus
                        ' that id, and Inline marks the image for display in the body rather than
                        ' as a download.
                        Msg.Attachments(AtchCount).ContentId = System.Guid.NewGuid().ToString()
                        Msg.Attachments(AtchCount).ContentDisposition.Inline = True
                        Msg.Attachments(AtchCount).NameEncoding = Encoding.UTF8
                        ' A width or height that CDBL_X reads as 0 is replaced by "60"; the change
                        ' is written to the shared values and stays for later calls.
                        If CDBL_X(PuC174) = 0 Then PuC174 = "60"
                        If CDBL_X(PuC175) = 0 Then PuC175 = "60"


                        ' Both "€2" and "€10" become the same logo image; with sizes 60 and 60 and
                        ' content id g, the tag is <img src="cid:g" width="60" height="60"/>.
                        Body = Body.Replace("€2", String.Format("<img src=""{0}"" width=""" & PuC174 & """ height=""" & PuC175 & """/>", "cid:" + Msg.Attachments(AtchCount).ContentId))
                        Body = Body.Replace("€10", String.Format("<img src=""{0}"" width=""" & PuC174 & """ height=""" & PuC175 & """/>", "cid:" + Msg.Attachments(AtchCount).ContentId))
                    Else
                        Body = Body.Replace("€2", "")
                        Body = Body.Replace("€10", "")
                    End If

                    ' The text that funGetMidStr returns between "€card-start" and "€card-end" is
                    ' treated as a full image path; when that file exists, the whole marked span
                    ' becomes an image, and when it is missing the markers stay in the body.
                    If InStr_fw(Body, "€card-start") <> 0 Then
                        Dim ckImg As String = ""

                        ckImg = funGetMidStr(Body, "€card-start", "€card-end")

                        If My.Computer.FileSystem.FileExists(ckImg) Then
                            AtchCount += 1
                            Msg.Attachments.Add(New Attachment(ckImg))
                            Msg.Attachments(AtchCount).ContentId = System.Guid.NewGuid().ToString()
                            Msg.Attachments(AtchCount).ContentDisposition.Inline = True
                            Msg.Attachments(AtchCount).NameEncoding = Encoding.UTF8

                            ' The text to replace is rebuilt as start marker, path and end marker,
                            ' so it matches only where the three stand directly together;
                            ' "€card-start" then path then "€card-end" becomes one img tag.
                            Body = Body.Replace("€card-start" & ckImg & "€card-end", String.Format("<img src=""{0}""/>", "cid:" + Msg.Attachments(AtchCount).ContentId))
                        End If

                    End If

                    ' The A, B and C invoice cards follow the card rule but stretch the image to
                    ' full width, and when the file is missing they remove the marked span so no
                    ' marker text is sent.
                    If InStr_fw(Body, "€inv-card-startA") <> 0 Then
                        Dim ckImg As String = ""

                        ckImg = funGetMidStr(Body, "€inv-card-startA", "€inv-card-endA")

                        If My.Computer.FileSystem.FileExists(ckImg) Then
                            AtchCount += 1
                            Msg.Attachments.Add(New Attachment(ckImg))
                            Msg.Attachments(AtchCount).ContentId = System.Guid.NewGuid().ToString()
                            Msg.Attachments(AtchCount).ContentDisposition.Inline = True
                            Msg.Attachments(AtchCount).NameEncoding = Encoding.UTF8

                            Body = Body.Replace("€inv-card-startA" & ckImg & "€inv-card-endA", String.Format("<img src=""{0}"" width=""100%"" />", "cid:" + Msg.Attachments(AtchCount).ContentId))
                        Else
                            Body = Body.Replace("€inv-card-startA" & ckImg & "€inv-card-endA", "")
                        End If

                    End If
                    If InStr_fw(Body, "€inv-card-startB") <> 0 Then
                        Dim ckImg As String = ""

                        ckImg = funGetMidStr(Body, "€inv-card-startB", "€inv-card-endB")

                        If My.Computer.FileSystem.FileExists(ckImg) Then
                            AtchCount += 1
                            Msg.Attachments.Add(New Attachment(ckImg))
                            Msg.Attachments(AtchCount).ContentId = System.Guid.NewGuid().ToString()
                            Msg.Attachments(AtchCount).ContentDisposition.Inline = True
                            Msg.Attachments(AtchCount).NameEncoding = Encoding.UTF8

                            Body = Body.Replace("€inv-card-startB" & ckImg & "€inv-card-endB", String.Format("<img src=""{0}"" width=""100%"" />", "cid:" + Msg.Attachments(AtchCount).ContentId))
                        Else
                            Body = Body.Replace("€inv-card-startB" & ckImg & "€inv-card-endB", "")
                        End If

                    End If
                    If InStr_fw(Body, "€inv-card-startC") <> 0 Then
                        Dim ckImg As String = ""

                        ckImg = funGetMidStr(Body, "€inv-card-startC", "€inv-card-endC")

                        If My.Computer.FileSystem.FileExists(ckImg) Then
                            AtchCount += 1
                            Msg.Attachments.Add(New Attachment(ckImg))
                            Msg.Attachments(AtchCount).ContentId = System.Guid.NewGuid().ToString()
                            Msg.Attachments(AtchCount).ContentDisposition.Inline = True
                            Msg.Attachments(AtchCount).NameEncoding = Encoding.UTF8

                            Body = Body.Replace("€inv-card-startC" & ckImg & "€inv-card-endC", String.Format("<img src=""{0}"" width=""100%"" />", "cid:" + Msg.Attachments(AtchCount).ContentId))
                        Else
                            Body = Body.Replace("€inv-card-startC" & ckImg & "€inv-card-endC", "")
                        End If

                    End If

                    ' Dtmp2 is handed to funGetMidStr_PIC with one string column, and after the
                    ' call each of its rows is read as an item id in column 0.
                    Dim Dtmp2 As New DataTable
                    Dtmp2.Columns.Add("itemid", GetType(String))
                    Call funGetMidStr_PIC(Body, "€itemS", "€itemE", Dtmp2)

                    If Dtmp2.Rows.Count > 0 Then
                        Dim IX As Integer = 0
                        For IX = 0 To Dtmp2.Rows.Count - 1
                            ' Item images are found by appending the id straight after "Item" with
                            ' no separator or extension, so id A12 means Apppath &
                            ' "\Image\ItemA12"; an id with no such file keeps its markers in the
                            ' body.
                            If My.Computer.FileSystem.FileExists(Apppath & "\Image\Item" & Dtmp2.Rows(IX).Item(0).ToString.Trim) Then
                                AtchCount += 1
                                Msg.Attachments.Add(New Attachment(Apppath & "\Image\Item" & Dtmp2.Rows(IX).Item(0).ToString.Trim))
                                Msg.Attachments(AtchCount).ContentId = System.Guid.NewGuid().ToString()
                                Msg.Attachments(AtchCount).ContentDisposition.Inline = True
                                Msg.Attachments(AtchCount).NameEncoding = Encoding.UTF8

                                ' Replace changes every occurrence, so an id marked twice in the
                                ' body is replaced on its first pass, and both places show one
                                ' image at a fixed 120 by 80.
                                Body = Body.Replace("€itemS" & Dtmp2.Rows(IX).Item(0).ToString.Trim & "€itemE", String.Format("<img src=""{0}"" width=""120"" height=""80""/>", "cid:" + Msg.Attachments(AtchCount).ContentId))
                            End If
                        Next
                    End If

                    ' When a link target in PuC215 and a store name both exist, every occurrence
                    ' of the store name in the body is wrapped in a link that opens in a new
                    ' window.
                    If PuC215 <> "" And PuStoreName <> "" Then
                        Body = Body.Replace(PuStoreName, "<a href=""" & PuC215 & """ target=""_blank"">" & PuStoreName & "</a>")
                    End If

            End Select

            Msg.Body = Body

            ' The caller's files are attached after the inline images, so they do not shift the
            ' AtchCount indexes used above, and they arrive as regular downloads rather than
            ' inline images.
            If attachments1 <> "" Then Msg.Attachments.Add(New Attachment(attachments1))
            If attachments2 <> "" Then Msg.Attachments.Add(New Attachment(attachments2))

            ' Send blocks until the SMTP exchange ends and throws on failure, which leads to the
            ' Catch and a False result.
            SMTPserver.Send(Msg)
            Subject_x = "Send OK"
            msgxx = Subject_x
            SMTPserver.Dispose()
            Msg.Dispose()

            ' With del_file, the caller's attachment files are deleted after a successful send;
            ' the message is disposed first, which releases the file streams its attachments hold
            ' open.
            If del_file = True Then
                If attachments1 <> "" Then
                    If My.Computer.FileSystem.FileExists(attachments1) Then
                        ' Setting the attributes to Archive alone replaces any others, clearing a
                        ' read-only flag before the delete.
                        File.SetAttributes(attachments1, FileAttributes.Archive)
                        My.Computer.FileSystem.DeleteFile(attachments1)
                    End If
                End If
                If attachments2 <> "" Then
                    If My.Computer.FileSystem.FileExists(attachments2) Then
                        File.SetAttributes(attachments2, FileAttributes.Archive)
                        My.Computer.FileSystem.DeleteFile(attachments2)
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            SMTPserver.Dispose()
            Msg.Dispose()
            Subject_x = ex.Message.ToString
            msgxx = Subject_x
            ' On failure the files are deleted too when del_file is set, so a caller that set it
            ' cannot retry with the same files.
            If del_file = True Then
                If attachments1 <> "" Then
                    If My.Computer.FileSystem.FileExists(attachments1) Then
                        File.SetAttributes(attachments1, FileAttributes.Archive)
                        My.Computer.FileSystem.DeleteFile(attachments1)
                    End If
                End If
                If attachments2 <> "" Then
                    If My.Computer.FileSystem.FileExists(attachments2) Then
                        File.SetAttributes(attachments2, FileAttributes.Archive)
                        My.Computer.FileSystem.DeleteFile(attachments2)
                    End If
                End If
            End If

            Return False
        End Try


    End Function

    ''' <summary>
    ''' Same as UserSendEMail, plus the DorroVia sender name and logo rules. erri decides whether a
    ''' failure deletes the attachments.
    ''' </summary>
    Public Function UserSendEMail_L(ByRef erri As Integer, ByVal Subject As String, ByVal Body As String, ByVal FromEMailAddress As String, ByVal FromEMailID As String, ByVal FromEMailPW As String, ByVal FromShowName As String, ByVal ToEMailAddress As String _
    , ByVal attachments1 As String, ByRef msgxx As String, Optional ByVal autosend As Boolean = False, Optional ByVal autosendacc As Integer = 0, Optional ByVal attachments2 As String = "", Optional ByVal del_file As Boolean = False) As Boolean
        Dim SMTPserver As New SmtpClient("smtp.gmail.com")
        Dim Subject_x As String
        Dim Msg As New MailMessage
        Dim imgx As String = ""
        Dim AtchCount As Integer = -1
        msgxx = ""

        If FromShowName = "" Then FromShowName = PuStoreName
        ' These subject words force the sender name to "DorroVia ERP", even over a name the caller
        ' passed.
        If InStr_fw(Subject, "DorroVia") <> 0 Or InStr_fw(Subject, "云市集") <> 0 Or InStr_fw(Subject, "雲市集") <> 0 Then
            FromShowName = "DorroVia ERP"
        End If

        If autosend = True Then
            FromEMailAddress = TBmail.Rows(autosendacc).Item("A01").ToString.Trim
            FromEMailID = TBmail.Rows(autosendacc).Item("C01").ToString.Trim
            FromEMailPW = TBmail.Rows(autosendacc).Item("C02").ToString.Trim
        End If

        Try
            SMTPserver.Credentials = New NetworkCredential(FromEMailID, FromEMailPW)
            SMTPserver.EnableSsl = True
            Msg.IsBodyHtml = True

            Msg.SubjectEncoding = Encoding.UTF8
            Msg.BodyEncoding = Encoding.UTF8

            Msg.From = New MailAddress(FromEMailAddress, FromShowName, Encoding.UTF8)
            Msg.Sender = New MailAddress(FromEMailAddress, FromShowName, Encoding.UTF8)
            Msg.ReplyTo = New MailAddress(FromEMailAddress, FromShowName, Encoding.UTF8)
            If InStr(ToEMailAddress, "|&|") <> 0 Then

                Dim ArrayAddress() As String = Split(ToEMailAddress, "|&|")
                For tt As Integer = 0 To UBound(ArrayAddress)
                    Msg.Bcc.Add(New MailAddress(ArrayAddress(tt), "", Encoding.UTF8))
                Next

            Else
                Msg.To.Add(New MailAddress(ToEMailAddress, "", Encoding.UTF8))
            End If
            Msg.Subject = Subject

            Select Case InStr_fw(Subject, "DorroVia BackUp Data")
                Case 0
                    If My.Computer.FileSystem.FileExists(Apppath & "\Image\EZ_IMG004") Then
                        imgx = Apppath & "\Image\EZ_IMG004"
                    ElseIf My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_001) Then
                        imgx = Apppath & "\Image\" & PuIMGLOG_001
                    Else
                        imgx = ""
                    End If
                    ' For the keyword subjects, the logo becomes ez_logo.jpg from the htm folder,
                    ' or is dropped when that file is missing, even if the normal logo exists.
                    If InStr_fw(Subject, "DorroVia") <> 0 Or InStr_fw(Subject, "云市集") <> 0 Or InStr_fw(Subject, "雲市集") <> 0 Then
                        If My.Computer.FileSystem.FileExists(Apppath & "\htm\ez_logo.jpg") Then
                            imgx = Apppath & "\htm\ez_logo.jpg"

                        Else
                            imgx = ""
                        End If
                    End If

                    AtchCount = -1

                    If imgx <> "" Then
                        AtchCount += 1
                        Msg.Attachments.Add(New Attachment(imgx))
                        Msg.Attachments(AtchCount).ContentId = System.Guid.NewGuid().ToString()
                        Msg.Attachments(AtchCount).ContentDisposition.Inline = True
                        Msg.Attachments(AtchCount).NameEncoding = Encoding.UTF8
                        If CDBL_X(PuC174) = 0 Then PuC174 = "60"
                        If CDBL_X(PuC175) = 0 Then PuC175 = "60"
                        ' Keyword subjects force the logo to 70 by 60 and write that into the
                        ' shared size values; since neither is 0 afterwards, later sends through
                        ' either function in this module keep 70 by 60 as well.
                        If InStr_fw(Subject, "DorroVia") <> 0 Or InStr_fw(Subject, "云市集") <> 0 Or InStr_fw(Subject, "雲市集") <> 0 Then
                            PuC174 = "70"
                            PuC175 = "60"
                        End If
                        Body = Body.Replace("€2", String.Format("<img src=""{0}"" width=""" & PuC174 & """ height=""" & PuC175 & """/>", "cid:" + Msg.Attachments(AtchCount).ContentId))
                        Body = Body.Replace("€10", String.Format("<img src=""{0}"" width=""" & PuC174 & """ height=""" & PuC175 & """/>", "cid:" + Msg.Attachments(AtchCount).ContentId))
                    Else
                        Body = Body.Replace("€2", "")
                        Body = Body.Replace("€10", "")
                    End If

                    If InStr_fw(Body, "€card-start") <> 0 Then
                        Dim ckImg As String = ""

                        ckImg = funGetMidStr(Body, "€card-start", "€card-end")

                        If My.Computer.FileSystem.FileExists(ckImg) Then
                            AtchCount += 1
                            Msg.Attachments.Add(New Attachment(ckImg))
                            Msg.Attachments(AtchCount).ContentId = System.Guid.NewGuid().ToString()
                            Msg.Attachments(AtchCount).ContentDisposition.Inline = True
                            Msg.Attachments(AtchCount).NameEncoding = Encoding.UTF8

                            Body = Body.Replace("€card-start" & ckImg & "€card-end", String.Format("<img src=""{0}""/>", "cid:" + Msg.Attachments(AtchCount).ContentId))
                        End If

                    End If

                    If InStr_fw(Body, "€inv-card-startA") <> 0 Then
                        Dim ckImg As String = ""

                        ckImg = funGetMidStr(Body, "€inv-card-startA", "€inv-card-endA")

                        If My.Computer.FileSystem.FileExists(ckImg) Then
                            AtchCount += 1
                            Msg.Attachments.Add(New Attachment(ckImg))
                            Msg.Attachments(AtchCount).ContentId = System.Guid.NewGuid().ToString()
                            Msg.Attachments(AtchCount).ContentDisposition.Inline = True
                            Msg.Attachments(AtchCount).NameEncoding = Encoding.UTF8

                            Body = Body.Replace("€inv-card-startA" & ckImg & "€inv-card-endA", String.Format("<img src=""{0}"" width=""100%""/>", "cid:" + Msg.Attachments(AtchCount).ContentId))
                        Else
                            Body = Body.Replace("€inv-card-startA" & ckImg & "€inv-card-endA", "")
                        End If

                    End If
                    If InStr_fw(Body, "€inv-card-startB") <> 0 Then
                        Dim ckImg As String = ""

                        ckImg = funGetMidStr(Body, "€inv-card-startB", "€inv-card-endB")

                        If My.Computer.FileSystem.FileExists(ckImg) Then
                            AtchCount += 1
                            Msg.Attachments.Add(New Attachment(ckImg))
                            Msg.Attachments(AtchCount).ContentId = System.Guid.NewGuid().ToString()
                            Msg.Attachments(AtchCount).ContentDisposition.Inline = True
                            Msg.Attachments(AtchCount).NameEncoding = Encoding.UTF8

                            Body = Body.Replace("€inv-card-startB" & ckImg & "€inv-card-endB", String.Format("<img src=""{0}"" width=""100%""/>", "cid:" + Msg.Attachments(AtchCount).ContentId))
                        Else
                            Body = Body.Replace("€inv-card-startB" & ckImg & "€inv-card-endB", "")
                        End If

                    End If
                    If InStr_fw(Body, "€inv-card-startC") <> 0 Then
                        Dim ckImg As String = ""

                        ckImg = funGetMidStr(Body, "€inv-card-startC", "€inv-card-endC")

                        If My.Computer.FileSystem.FileExists(ckImg) Then
                            AtchCount += 1
                            Msg.Attachments.Add(New Attachment(ckImg))
                            Msg.Attachments(AtchCount).ContentId = System.Guid.NewGuid().ToString()
                            Msg.Attachments(AtchCount).ContentDisposition.Inline = True
                            Msg.Attachments(AtchCount).NameEncoding = Encoding.UTF8

                            Body = Body.Replace("€inv-card-startC" & ckImg & "€inv-card-endC", String.Format("<img src=""{0}"" width=""100%""/>", "cid:" + Msg.Attachments(AtchCount).ContentId))
                        Else
                            Body = Body.Replace("€inv-card-startC" & ckImg & "€inv-card-endC", "")
                        End If

                    End If

                    Dim Dtmp2 As New DataTable
                    Dtmp2.Columns.Add("itemid", GetType(String))
                    Call funGetMidStr_PIC(Body, "€itemS", "€itemE", Dtmp2)

                    If Dtmp2.Rows.Count > 0 Then
                        Dim IX As Integer = 0
                        For IX = 0 To Dtmp2.Rows.Count - 1
                            If My.Computer.FileSystem.FileExists(Apppath & "\Image\Item" & Dtmp2.Rows(IX).Item(0).ToString.Trim) Then
                                AtchCount += 1
                                Msg.Attachments.Add(New Attachment(Apppath & "\Image\Item" & Dtmp2.Rows(IX).Item(0).ToString.Trim))
                                Msg.Attachments(AtchCount).ContentId = System.Guid.NewGuid().ToString()
                                Msg.Attachments(AtchCount).ContentDisposition.Inline = True
                                Msg.Attachments(AtchCount).NameEncoding = Encoding.UTF8

                                Body = Body.Replace("€itemS" & Dtmp2.Rows(IX).Item(0).ToString.Trim & "€itemE", String.Format("<img src=""{0}"" width=""120"" height=""80""/>", "cid:" + Msg.Attachments(AtchCount).ContentId))
                            End If
                        Next
                    End If

                    If PuC215 <> "" And PuStoreName <> "" Then
                        Body = Body.Replace(PuStoreName, "<a href=""" & PuC215 & """ target=""_blank"">" & PuStoreName & "</a>")
                    End If

            End Select

            Msg.Body = Body

            ' As in UserSendEMail, the caller's files come after every inline image and are not
            ' counted in AtchCount.
            If attachments1 <> "" Then Msg.Attachments.Add(New Attachment(attachments1))
            If attachments2 <> "" Then Msg.Attachments.Add(New Attachment(attachments2))

            SMTPserver.Send(Msg)
            Subject_x = "Send OK"
            msgxx = Subject_x
            SMTPserver.Dispose()
            Msg.Dispose()

            If del_file = True Then
                If attachments1 <> "" Then
                    If My.Computer.FileSystem.FileExists(attachments1) Then
                        File.SetAttributes(attachments1, FileAttributes.Archive)
                        My.Computer.FileSystem.DeleteFile(attachments1)
                    End If
                End If
                If attachments2 <> "" Then
                    If My.Computer.FileSystem.FileExists(attachments2) Then
                        File.SetAttributes(attachments2, FileAttributes.Archive)
                        My.Computer.FileSystem.DeleteFile(attachments2)
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            SMTPserver.Dispose()
            Msg.Dispose()
            Subject_x = ex.Message.ToString
            msgxx = Subject_x
            ' On failure, erri decides the deletion: UserSendEMail_Loop passes 6 only on its last
            ' attempt, so with del_file the files are removed only after the final failed retry,
            ' while a success deletes them on any attempt.
            If del_file And erri > 5 Then
                If attachments1 <> "" Then
                    If My.Computer.FileSystem.FileExists(attachments1) Then
                        File.SetAttributes(attachments1, FileAttributes.Archive)
                        My.Computer.FileSystem.DeleteFile(attachments1)
                    End If
                End If
                If attachments2 <> "" Then
                    If My.Computer.FileSystem.FileExists(attachments2) Then
                        File.SetAttributes(attachments2, FileAttributes.Archive)
                        My.Computer.FileSystem.DeleteFile(attachments2)
                    End If
                End If
            End If

            Return False
        End Try


    End Function
    ''' <summary>
    ''' Records a send result for the account whose A01 equals email_x: on failure C04 gets the
    ''' status text from fw and C05 the error message, and on success both are cleared; state is
    ''' only read, despite being ByRef.
    ''' </summary>
    Public Sub update_email_err(ByVal email_x As String, ByVal err_msg As String, ByRef state As Boolean)

        Dim strx As String = ""

        If state = False Then ''==錯誤
            ' Single quotes in the message and address are doubled so they stay inside the SQL
            ' string literals; for example, can't becomes can''t.
            strx = "update TBBEMAILSET set C04='" & fw("異常") & "',C05='" & Replace(err_msg, "'", "''") & "'  where A01='" & Replace(email_x, "'", "''") & "'"
        Else
            strx = "update TBBEMAILSET set C04='',C05=''  where A01='" & Replace(email_x, "'", "''") & "'"
        End If
        ' The statement runs on the shared AdoConn1 connection through Exec_Sql.
        Exec_Sql(AdoConn1, strx, 0, True, "")
    End Sub

End Module
