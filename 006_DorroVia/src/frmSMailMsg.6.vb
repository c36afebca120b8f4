' Builds HTML fragments for image blocks in outgoing email and saves the form's email-format
' settings. The two image routines append a table to the caller's StringBuilder with up to three
' rows, one per enabled slot, each optionally wrapped in a link. The PuC values act as cached
' copies of stored settings. Each save routine joins control values with "|", picks a settings key
' from strfrm, and writes through UpTBA001WH or UpTBA001WHM only when the text differs from the
' cache, then updates the cache. leave_x runs every saver in turn, then can show a message and
' close the form.
Imports DorroVia.Fun_Strings
Imports DorroVia.Fun_Days
Imports DorroVia.ModStudio
Imports DorroVia.Fun_Create
Imports DorroVia.Fun_App2
Imports DorroVia.ModApp

Partial Public Class frmSMailMsg
    Inherits System.Windows.Forms.Form

#Region " email內容模组 "
    ''' <summary>
    ''' Appends a table to strTemp with one image row for each slot whose flag (PuC256, PuC257,
    ''' PuC258) is "A". The slot's link comes from PuC301, PuC302 or PuC303. Always returns True, so
    ''' callers get no signal when no slot is enabled; they only get an empty table.
    ''' </summary>
    Private Function fun_Imagehttp_電子發票(ByRef strTemp As System.Text.StringBuilder) As Boolean
        Dim strhttp As String = ""
        Dim strPic As String = ""
        Dim sngT As Boolean = False
        ' The table is opened and closed even when no slot is enabled. Each row uses a 2.673%
        ' spacer cell plus a 96.454% content cell, which together take 99.127% of the width.
        strTemp.AppendLine("<table cellspacing=0 cellpadding=0 width=100% style=padding:0;margin:0>")
        ' Slots are independent: any mix of the three flags can be "A", and rows are emitted in
        ' slot order A, B, C.
        If PuC256 = "A" Then
            ' sngT is reset here so a plain-link row from an earlier slot can't carry over to this
            ' one.
            sngT = False
            If PuC301.Trim <> "" Then
                ' A value that CheckEmailTXT accepts becomes "mailto:" plus the value. Anything
                ' else non-blank is used as the href as it is, and sngT asks for an extra row
                ' showing that address as clickable text.
                If CheckEmailTXT(PuC301) Then
                    strhttp = "mailto:" + PuC301
                Else
                    strhttp = PuC301
                    sngT = True
                End If
            Else
                ' A blank link setting still shows the image, just without an anchor around it.
                strhttp = ""
            End If
            ' The image file is fixed per slot and located under Apppath\Image, so the path
            ' changes with the install folder.
            strPic = Apppath + "\Image\" + "SMailMsgPicBox_AD1.jpg"
            strTemp.AppendLine("<tr>")
            strTemp.AppendLine("<td width='2.673%'>&nbsp;</td>")
            strTemp.AppendLine("<td width='96.454%'>")
            If strhttp.Trim = "" Then
                ' The path is written between the literal marker strings rather than as an img
                ' tag, so whatever consumes this text has to recognise the markers. The letter
                ' suffix A/B/C identifies the slot position.
                strTemp.AppendLine("€inv-card-startA" + strPic + "€inv-card-endA")
            Else
                strTemp.AppendLine("<a rel='nofollow' href='" & strhttp & "' target='_blank'>" + "€inv-card-startA" + strPic + "€inv-card-endA</a>")
            End If
            strTemp.AppendLine("</td>")
            strTemp.AppendLine("</tr>")
            ' Only non-email links get this second row. For a mailto link the image anchor is the
            ' only link.
            If sngT Then
                strTemp.AppendLine("<tr>")
                strTemp.AppendLine("<td width='2.673%'>&nbsp;</td>")
                strTemp.AppendLine("<td width='96.454%'>")
                strTemp.AppendLine("<a rel='nofollow' href='" & strhttp & "' target='_blank'>" & strhttp & "</a>")
                strTemp.AppendLine("</td>")
                strTemp.AppendLine("</tr>")
            End If
        End If
        ' Second slot follows the same pattern using PuC257, PuC302, the AD2 image and the B
        ' markers.
        If PuC257 = "A" Then
            sngT = False
            If PuC302.Trim <> "" Then
                If CheckEmailTXT(PuC302) Then
                    strhttp = "mailto:" + PuC302
                Else
                    strhttp = PuC302
                    sngT = True
                End If
            Else
                strhttp = ""
            End If
            strPic = Apppath + "\Image\" + "SMailMsgPicBox_AD2.jpg"
            strTemp.AppendLine("<tr>")
            strTemp.AppendLine("<td width='2.673%'>&nbsp;</td>")
            strTemp.AppendLine("<td width='96.454%'>")
            If strhttp.Trim = "" Then
                strTemp.AppendLine("€inv-card-startB" + strPic + "€inv-card-endB")
            Else
                strTemp.AppendLine("<a rel='nofollow' href='" & strhttp & "' target='_blank'>" + "€inv-card-startB" + strPic + "€inv-card-endB</a>")
            End If
            strTemp.AppendLine("</td>")
            strTemp.AppendLine("</tr>")
            If sngT Then
                strTemp.AppendLine("<tr>")
                strTemp.AppendLine("<td width='2.673%'>&nbsp;</td>")
                strTemp.AppendLine("<td width='96.454%'>")
                strTemp.AppendLine("<a rel='nofollow' href='" & strhttp & "' target='_blank'>" & strhttp & "</a>")
                strTemp.AppendLine("</td>")
                strTemp.AppendLine("</tr>")
            End If
        End If
        ' Third slot follows the same pattern using PuC258, PuC303, the AD3 image and the C
        ' markers.
        If PuC258 = "A" Then
            sngT = False
            If PuC303.Trim <> "" Then
                If CheckEmailTXT(PuC303) Then
                    strhttp = "mailto:" + PuC303
                Else
                    strhttp = PuC303
                    sngT = True
                End If
            Else
                strhttp = ""
            End If
            strPic = Apppath + "\Image\" + "SMailMsgPicBox_AD3.jpg"
            strTemp.AppendLine("<tr>")
            strTemp.AppendLine("<td width='2.673%'>&nbsp;</td>")
            strTemp.AppendLine("<td width='96.454%'>")
            If strhttp.Trim = "" Then
                strTemp.AppendLine("€inv-card-startC" + strPic + "€inv-card-endC")
            Else
                strTemp.AppendLine("<a rel='nofollow' href='" & strhttp & "' target='_blank'>" + "€inv-card-startC" + strPic + "€inv-card-endC</a>")
            End If
            strTemp.AppendLine("</td>")
            strTemp.AppendLine("</tr>")
            If sngT Then
                strTemp.AppendLine("<tr>")
                strTemp.AppendLine("<td width='2.673%'>&nbsp;</td>")
                strTemp.AppendLine("<td width='96.454%'>")
                strTemp.AppendLine("<a rel='nofollow' href='" & strhttp & "' target='_blank'>" & strhttp & "</a>")
                strTemp.AppendLine("</td>")
                strTemp.AppendLine("</tr>")
            End If
        End If
        strTemp.AppendLine("</table>")
        Return True
    End Function

    ''' <summary>
    ''' Same table layout as the e-invoice version, driven by flags PuC403, PuC404 and PuC405 and
    ''' links PuC410, PuC411 and PuC412, using images AD4 to AD6. Always returns True.
    ''' </summary>
    Private Function fun_Imagehttp_追蹤(ByRef strTemp As System.Text.StringBuilder) As Boolean
        Dim strhttp As String = ""
        Dim strPic As String = ""
        Dim sngT As Boolean = False
        strTemp.AppendLine("<table cellspacing=0 cellpadding=0 width=100% style=padding:0;margin:0>")
        If PuC403 = "A" Then
            sngT = False
            If PuC410.Trim <> "" Then
                If CheckEmailTXT(PuC410) Then
                    strhttp = "mailto:" + PuC410
                Else
                    strhttp = PuC410
                    sngT = True
                End If
            Else
                strhttp = ""
            End If
            strPic = Apppath + "\Image\" + "SMailMsgPicBox_AD4.jpg"
            strTemp.AppendLine("<tr>")
            strTemp.AppendLine("<td width='2.673%'>&nbsp;</td>")
            strTemp.AppendLine("<td width='96.454%'>")
            If strhttp.Trim = "" Then
                ' The marker letters restart at A here, so the markers identify row position, not
                ' image number; AD4 is wrapped in the same A markers as AD1.
                strTemp.AppendLine("€inv-card-startA" + strPic + "€inv-card-endA")
            Else
                strTemp.AppendLine("<a rel='nofollow' href='" & strhttp & "' target='_blank'>" + "€inv-card-startA" + strPic + "€inv-card-endA</a>")
            End If
            strTemp.AppendLine("</td>")
            strTemp.AppendLine("</tr>")
            If sngT Then
                strTemp.AppendLine("<tr>")
                strTemp.AppendLine("<td width='2.673%'>&nbsp;</td>")
                strTemp.AppendLine("<td width='96.454%'>")
                strTemp.AppendLine("<a rel='nofollow' href='" & strhttp & "' target='_blank'>" & strhttp & "</a>")
                strTemp.AppendLine("</td>")
                strTemp.AppendLine("</tr>")
            End If
        End If
        If PuC404 = "A" Then
            sngT = False
            If PuC411.Trim <> "" Then
                If CheckEmailTXT(PuC411) Then
                    strhttp = "mailto:" + PuC411
                Else
                    strhttp = PuC411
                    sngT = True
                End If
            Else
                strhttp = ""
            End If
            strPic = Apppath + "\Image\" + "SMailMsgPicBox_AD5.jpg"
            strTemp.AppendLine("<tr>")
            strTemp.AppendLine("<td width='2.673%'>&nbsp;</td>")
            strTemp.AppendLine("<td width='96.454%'>")
            If strhttp.Trim = "" Then
                strTemp.AppendLine("€inv-card-startB" + strPic + "€inv-card-endB")
            Else
                strTemp.AppendLine("<a rel='nofollow' href='" & strhttp & "' target='_blank'>" + "€inv-card-startB" + strPic + "€inv-card-endB</a>")
            End If
            strTemp.AppendLine("</td>")
            strTemp.AppendLine("</tr>")
            If sngT Then
                strTemp.AppendLine("<tr>")
                strTemp.AppendLine("<td width='2.673%'>&nbsp;</td>")
                strTemp.AppendLine("<td width='96.454%'>")
                strTemp.AppendLine("<a rel='nofollow' href='" & strhttp & "' target='_blank'>" & strhttp & "</a>")
                strTemp.AppendLine("</td>")
                strTemp.AppendLine("</tr>")
            End If
        End If
        ' Third slot here uses PuC405 and PuC412 with the AD6 image inside the C markers.
        If PuC405 = "A" Then
            sngT = False
            If PuC412.Trim <> "" Then
                If CheckEmailTXT(PuC412) Then
                    strhttp = "mailto:" + PuC412
                Else
                    strhttp = PuC412
                    sngT = True
                End If
            Else
                strhttp = ""
            End If
            strPic = Apppath + "\Image\" + "SMailMsgPicBox_AD6.jpg"
            strTemp.AppendLine("<tr>")
            strTemp.AppendLine("<td width='2.673%'>&nbsp;</td>")
            strTemp.AppendLine("<td width='96.454%'>")
            If strhttp.Trim = "" Then
                strTemp.AppendLine("€inv-card-startC" + strPic + "€inv-card-endC")
            Else
                strTemp.AppendLine("<a rel='nofollow' href='" & strhttp & "' target='_blank'>" + "€inv-card-startC" + strPic + "€inv-card-endC</a>")
            End If
            strTemp.AppendLine("</td>")
            strTemp.AppendLine("</tr>")
            If sngT Then
                strTemp.AppendLine("<tr>")
                strTemp.AppendLine("<td width='2.673%'>&nbsp;</td>")
                strTemp.AppendLine("<td width='96.454%'>")
                strTemp.AppendLine("<a rel='nofollow' href='" & strhttp & "' target='_blank'>" & strhttp & "</a>")
                strTemp.AppendLine("</td>")
                strTemp.AppendLine("</tr>")
            End If
        End If
        strTemp.AppendLine("</table>")
        Return True
    End Function

#End Region

    ''' <summary>
    ''' Saves the sender account fields for the section chosen by strfrm. An strfrm value not listed
    ''' below saves nothing.
    ''' </summary>
    Private Sub subSaveSet()
        Dim strTemp As String = ""
        ' Stored field order is email|UID|UPW|USN. Anything reading the setting back must split it
        ' in this order.
        strTemp = txtEmail.Text + "|" + txtUID.Text + "|" + txtUPW.Text + "|" + txtUSN.Text
        If strfrm = "1" Or strfrm = "1.1" Then '第一段
            ' In a single-line If, every statement after Then is conditional. Both the write and
            ' the cache update happen only when the joined text changed, so an unchanged form
            ' causes no database call.
            If PuC181 <> strTemp Then Call UpTBA001WH("C181", strTemp, False, "", False) : PuC181 = strTemp
        ElseIf strfrm = "2" Or strfrm = "2.1" Then '第二段
            If PuC186 <> strTemp Then Call UpTBA001WH("C186", strTemp, False, "", False) : PuC186 = strTemp
        ElseIf strfrm = "3" Then '第三段
            If PuC191 <> strTemp Then Call UpTBA001WH("C191", strTemp, False, "", False) : PuC191 = strTemp
        ElseIf strfrm = "9" Then
            ' Section "9" and sections "10.1"/"10.2" save through UpTBA001WHM, while the numbered
            ' sections use UpTBA001WH.
            If PuC286 <> strTemp Then Call UpTBA001WHM("C286", strTemp, False, "", False) : PuC286 = strTemp '備註提醒
        ElseIf strfrm = "4" Then '第四段
            If PuC211 <> strTemp Then Call UpTBA001WH("C211", strTemp, False, "", False) : PuC211 = strTemp
        ElseIf strfrm = "10.1" Or strfrm = "10.2" Then '第十段
            If PuC406 <> strTemp Then Call UpTBA001WHM("C406", strTemp, False, "", False) : PuC406 = strTemp
        ElseIf strfrm = "5" Then '第五段 
            If PuC220 <> strTemp Then Call UpTBA001WH("C220", strTemp, False, "", False) : PuC220 = strTemp
        End If
    End Sub

    ''' <summary>
    ''' C215 is saved the same way for every strfrm value, because it has no section branch.
    ''' </summary>
    Private Sub subSaveC215()
        If PuC215 <> txtC215.Text Then Call UpTBA001WH("C215", txtC215.Text, False, "", False) : PuC215 = txtC215.Text
    End Sub

    ''' <summary>
    ''' Saves the subject settings for the section chosen by strfrm, using the same
    ''' compare-then-write rule as subSaveSet.
    ''' </summary>
    Private Sub subSaveTit()
        Dim strTemp As String = ""
        ' Layout is T1|combo value|T2. Concatenating with & turns a Nothing SelectedValue into an
        ' empty string, so an unselected combo still yields three fields, for example "abc||xyz".
        strTemp = txtT1.Text + "|" & ComboT1.SelectedValue & "|" & txtT2.Text
        If strfrm = "1" Or strfrm = "1.1" Then '第一段
            If PuC182 <> strTemp Then Call UpTBA001WH("C182", strTemp, False, "", False) : PuC182 = strTemp
        ElseIf strfrm = "2" Or strfrm = "2.1" Then '第二段
            If PuC187 <> strTemp Then Call UpTBA001WH("C187", strTemp, False, "", False) : PuC187 = strTemp
        ElseIf strfrm = "3" Then '第三段
            If PuC192 <> strTemp Then Call UpTBA001WH("C192", strTemp, False, "", False) : PuC192 = strTemp
        ElseIf strfrm = "9" Then
            If PuC287 <> strTemp Then Call UpTBA001WHM("C287", strTemp, False, "", False) : PuC287 = strTemp '備註提醒
        ElseIf strfrm = "4" Then '第四段
            If PuC212 <> strTemp Then Call UpTBA001WH("C212", strTemp, False, "", False) : PuC212 = strTemp
        ElseIf strfrm = "10.1" Or strfrm = "10.2" Then '第十段
            If PuC407 <> strTemp Then Call UpTBA001WHM("C407", strTemp, False, "", False) : PuC407 = strTemp
        ElseIf strfrm = "5" Then '第五段 
            If PuC217 <> strTemp Then Call UpTBA001WH("C217", strTemp, False, "", False) : PuC217 = strTemp
        End If
    End Sub

    ''' <summary>
    ''' Saves the mail body settings for the current section, with the same compare-then-write rule.
    ''' </summary>
    Private Sub subSaveMail()
        Dim strTemp As String = ""
        ' Base layout has five fields: M1|combo|M2|combo|M3.
        strTemp = txtM1.Text + "|" & ComboM1.SelectedValue & "|" & txtM2.Text + "|" & ComboM2.SelectedValue & "|" & txtM3.Text
        If strfrm = "1" Or strfrm = "1.1" Then '第一段
            If PuC183 <> strTemp Then Call UpTBA001WH("C183", strTemp, False, "", False) : PuC183 = strTemp
        ElseIf strfrm = "2" Or strfrm = "2.1" Then '第二段
            If PuC188 <> strTemp Then Call UpTBA001WH("C188", strTemp, False, "", False) : PuC188 = strTemp
        ElseIf strfrm = "3" Then '第三段
            ' Sections "3" and "9" append the ComboM5 and ComboM6 values, so their stored strings
            ' have seven fields. For example "a|x|b|y|c" becomes "a|x|b|y|c|m5|m6". Readers of
            ' C193 and C288 must expect the longer form.
            strTemp = strTemp + "|" & ComboM5.SelectedValue & "|" & ComboM6.SelectedValue
            If PuC193 <> strTemp Then Call UpTBA001WH("C193", strTemp, False, "", False) : PuC193 = strTemp
        ElseIf strfrm = "9" Then
            strTemp = strTemp + "|" & ComboM5.SelectedValue & "|" & ComboM6.SelectedValue
            If PuC288 <> strTemp Then Call UpTBA001WHM("C288", strTemp, False, "", False) : PuC288 = strTemp '備註提醒
        ElseIf strfrm = "4" Then '第四段
            If PuC213 <> strTemp Then Call UpTBA001WH("C213", strTemp, False, "", False) : PuC213 = strTemp
        ElseIf strfrm = "10.1" Or strfrm = "10.2" Then '第十段
            If PuC408 <> strTemp Then Call UpTBA001WHM("C408", strTemp, False, "", False) : PuC408 = strTemp
        ElseIf strfrm = "5" Then '第五段 
            If PuC218 <> strTemp Then Call UpTBA001WH("C218", strTemp, False, "", False) : PuC218 = strTemp
        End If
    End Sub

    ''' <summary>
    ''' Saves the closing settings for the current section, with the same compare-then-write rule.
    ''' </summary>
    Private Sub subSaveEnd()
        Dim strTemp As String = ""
        ' The third field is "A" when ckFDate is checked and "B" otherwise, giving for example
        ' "text|name|A".
        strTemp = txtE1.Text + "|" + txtFname.Text + "|" & IIf(ckFDate.Checked, "A", "B")
        If strfrm = "1" Or strfrm = "1.1" Then '第一段
            If PuC184 <> strTemp Then Call UpTBA001WH("C184", strTemp, False, "", False) : PuC184 = strTemp
        ElseIf strfrm = "2" Or strfrm = "2.1" Then '第二段
            If PuC189 <> strTemp Then Call UpTBA001WH("C189", strTemp, False, "", False) : PuC189 = strTemp
        ElseIf strfrm = "3" Then '第三段
            If PuC194 <> strTemp Then Call UpTBA001WH("C194", strTemp, False, "", False) : PuC194 = strTemp
        ElseIf strfrm = "9" Then
            If PuC289 <> strTemp Then Call UpTBA001WHM("C289", strTemp, False, "", False) : PuC289 = strTemp '備註提醒
        ElseIf strfrm = "4" Then '第四段
            If PuC214 <> strTemp Then Call UpTBA001WH("C214", strTemp, False, "", False) : PuC214 = strTemp
        ElseIf strfrm = "10.1" Or strfrm = "10.2" Then '第十段
            If PuC409 <> strTemp Then Call UpTBA001WHM("C409", strTemp, False, "", False) : PuC409 = strTemp
        ElseIf strfrm = "5" Then '第五段 
            If PuC219 <> strTemp Then Call UpTBA001WH("C219", strTemp, False, "", False) : PuC219 = strTemp
        End If
    End Sub

    ''' <summary>
    ''' Stores the C200 flag from ckRemail for every section. Then, only for sections "1"/"1.1" and
    ''' "2"/"2.1", it stores a checkbox flag and the message text. Other sections save only C200.
    ''' </summary>
    Private Sub subSaveMsg()
        If ckRemail.Checked Then
            ' With the box checked but both the email and password boxes empty, the flag is forced
            ' to "B" and the box is unchecked, so the form shows what was actually stored.
            If txtEmail.Text = "" And txtUPW.Text = "" Then
                Call UpTBA001WH("C200", "B", False, "", False) : PuC200 = "B" : ckRemail.Checked = False
            Else
                Call UpTBA001WH("C200", "A", False, "", False) : PuC200 = "A"
            End If
        Else
            ' The C200, C196 and C197 flag writes are unconditional and are not compared with the
            ' cache first, so each call issues a write.
            Call UpTBA001WH("C200", "B", False, "", False) : PuC200 = "B"
        End If
        Dim strTemp As String = ""
        ' Layout is Msg1|combo|Msg2|combo, with four fields.
        strTemp = txtMsg1.Text + "|" & ComboMsg.SelectedValue & "|" & txtMsg2.Text & "|" & ComboMsg1.SelectedValue
        If strfrm = "1" Or strfrm = "1.1" Then '第一段
            ' ckMsg maps to C196 in the first section and to C197 in the second, stored as "A" or
            ' "B".
            If ckMsg.Checked Then
                Call UpTBA001WH("C196", "A", False, "", False) : PuC196 = "A"
            Else
                Call UpTBA001WH("C196", "B", False, "", False) : PuC196 = "B"
            End If
            If PuC185 <> strTemp Then Call UpTBA001WH("C185", strTemp, False, "", False) : PuC185 = strTemp
        ElseIf strfrm = "2" Or strfrm = "2.1" Then '第二段
            If ckMsg.Checked Then
                Call UpTBA001WH("C197", "A", False, "", False) : PuC197 = "A"
            Else
                Call UpTBA001WH("C197", "B", False, "", False) : PuC197 = "B"
            End If
            If PuC190 <> strTemp Then Call UpTBA001WH("C190", strTemp, False, "", False) : PuC190 = strTemp
        End If
    End Sub

    ''' <summary>
    ''' Saves every settings group in a fixed order, then optionally shows the success message
    ''' (msg1) and closes the form (close1). Both default to True.
    ''' </summary>
    Private Sub leave_x(Optional ByVal msg1 As Boolean = True, Optional ByVal close1 As Boolean = True)
        ' An exception from any saver skips the remaining savers, the message and the close, and
        ' the exception is not reported. Savers that ran before it have already written their
        ' changes.
        Try
            Call subSaveSet()
            Call subSaveTit()
            Call subSaveMail()
            Call subSaveEnd()
            Call subSaveMsg()
            Call subSaveC215()
            Call subSaveLogo()
            If msg1 Then
                MsgBox_fw("Email格式設定成功", MsgBoxStyle.OkOnly, "")
            End If
            ' Closing comes last because every saver reads the form's controls.
            If close1 Then Me.Close()
        Catch ex As Exception
        End Try
    End Sub
End Class
