' Handles the invoice form's secondary actions for the current sales number in str銷售單號: re-mailing
' or reprinting an electronic invoice, issuing or voiding an invoice without a sale, issuing with
' a member or phone carrier, and issuing or cancelling an allowance. Several handlers pick their
' route from PuC111, with "A", "B", "C" refused by the electronic paths and "E", "F", "H" sent to
' the electronic-invoice helpers. Errors are reported by setting Err.Description and calling
' Err.Raise, so the surrounding Catch can show or return that text. Long actions disable the form
' and call Application.DoEvents so the screen repaints, then re-enable it in Finally. The carrier
' fields my載具分類 and my載具numeric pass values from the carrier dialogs to the issuing calls and are
' reset after each attempt.
Partial Public Class frmDSInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the invoice was re-sent by mail or reprinted, otherwise False with the
    ''' reason in referrmsg. CheckBoxMail chooses mail or print; for printing, the device setting
    ''' comes from PuC417 or PuC418 depending on whether txtC03 is blank, and senderTag "A" changes
    ''' the USB printer argument from 1 to 2.
    ''' </summary>
    Private Function prn_光貿補寄_補印副本_紙本列印(ByVal str開立WH As String,
                                            ByVal str發票號碼 As String,
                                            ByVal str發票統編 As String,
                                            ByVal senderTag As String,
                                            ByRef referrmsg As String) As Boolean
        ' Cleared first so a caller never sees a stale reason after a True result.
        referrmsg = ""
        Dim msg As String = ""
        Try
            ' Validation runs before the invoice number is checked; its message goes into
            ' Err.Description so Err.Raise carries it, because Raise keeps an already set
            ' description when none is passed.
            If funCheckInfo_電子發票_光貿(str開立WH, msg, CheckBoxMail.Checked) = False Then
                Err.Description = msg
                Err.raise(1)
            End If
            ' A blank invoice number sends control to the Else branch, which refuses and words the
            ' message for resend or reprint according to CheckBoxMail.
            If str發票號碼.Trim <> "" Then
                Dim blnprinter As Boolean = False
                ' blnprinter is used only by the USB print call made when txtC03 is blank; the
                ' other USB call passes True directly.
                If CheckBoxprnList.Checked = True Then
                    blnprinter = True
                End If
                If CheckBoxMail.Checked = True Then
                    If str發票統編.Trim = "" Then

                    End If
                    Dim int電子發票格式 As Integer = 0
                    ' The mail layout number from txtC03 goes to the PDF builder, and the PDF must
                    ' be built before fun_SalesMail sends the mail.
                    int電子發票格式 = fun_電子發票mail格式_光貿(txtC03.Text)
                    If fun_create_電子發票Pdf_光貿(str發票號碼, str開立WH, int電子發票格式, str銷售單號, msg) = False Then
                        ' Here the helper's msg is replaced with a fixed retry prompt, unlike the
                        ' other failures, which pass msg through.
                        Err.Description = "寄送發票異常" & vbCrLf2 & "請在執行補寄一次."
                        Err.raise(1)
                    End If
                    If fun_SalesMail(str銷售單號, str發票號碼, msg) = False Then
                        Err.Description = msg
                        Err.raise(1)
                    End If
                Else
                    ' Example: senderTag "A" gives shpPrinter 2, any other tag keeps 1; only the
                    ' USB helper receives this value.
                    Dim shpPrinter As Short = 1
                    If senderTag = "A" Then
                        shpPrinter = 2
                    End If
                    ' txtC03 blank selects the PuC417 setting, non-blank selects PuC418; in both
                    ' cases "B" takes the USB helper and any other value is converted with CINT_X
                    ' and passed to the other printer helper.
                    If txtC03.Text.Trim = "" Then
                        If PuC417 = "B" Then       '>>>USB
                            If fun_prn電子發票_USBPOS_光貿(str發票號碼, str開立WH, shpPrinter, blnprinter, str銷售單號, msg) = False Then
                                Err.Description = msg
                                Err.raise(1)
                            End If
                        Else
                            If fun_prn電子發票_光貿(False, str發票號碼, str開立WH, CINT_X(PuC417), str銷售單號, msg) = False Then
                                Err.Description = msg
                                Err.raise(1)
                            End If
                        End If
                    Else
                        If PuC418 = "B" Then       '>>>USB
                            If fun_prn電子發票_USBPOS_光貿(str發票號碼, str開立WH, shpPrinter, True, str銷售單號, msg) = False Then
                                Err.Description = msg
                                Err.raise(1)
                            End If
                        Else
                            If fun_prn電子發票_光貿(False, str發票號碼, str開立WH, CINT_X(PuC418), str銷售單號, msg) = False Then
                                Err.Description = msg
                                Err.raise(1)
                            End If
                        End If
                    End If
                End If
            Else
                If CheckBoxMail.Checked = True Then
                    Err.Description = "不是電子發票開立" & vbCrLf2 & "無法補寄"
                Else
                    Err.Description = "不是電子發票開立" & vbCrLf2 & "無法補印"
                End If
                Err.raise(1)
            End If
        Catch ex As Exception
            ' Err.Description still holds the text set before Err.Raise, so the caller gets the
            ' specific reason.
            referrmsg = Err.Description
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Opens frmInvoceData modally with this form as owner; any error is shown in a message box
    ''' instead of propagating.
    ''' </summary>
    Private Sub 電子發票取號ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 電子發票取號ToolStripMenuItem.Click
        Try
            Dim f As New frmInvoceData
            f.Owner = Me
            f.ShowDialog()
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Issues an invoice for a sale only when myDataFlag is "1"; otherwise it raises the
    ''' already-issued error. PuC111 picks open_2, open_3, open_h or, for "E" and "F", open_電子發票
    ''' after an OK/Cancel confirmation.
    ''' </summary>
    Private Sub 開立發票ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 開立發票ToolStripMenuItem.Click
        ' The form stays disabled for the whole action and is re-enabled in Finally, so a failed
        ' issue never leaves it locked.
        Me.Enabled = False
        Application.DoEvents()
        Try
            Dim str扣庫 As String = ""
            ' C43 of TBB009 for this sales number is read once and passed to whichever issuing
            ' routine runs; appending "" turns a Nothing result into an empty string.
            str扣庫 = String.Format(" select C43 from TBB009 where A01={0}", SqlInsert(str銷售單號, False))
            Dim str扣庫類別 As String = AdoConn1.GetData(AdoConn1, str扣庫, False) & ""
            If myDataFlag = "1" Then
                Select Case PuC111
                    Case "A"     '>>>標準店格式
                        open_2(str扣庫類別)
                    Case "B"     '格式3
                        open_3(str扣庫類別)
                    Case "C"     '格式h
                        open_h(str扣庫類別)
                    Case "F", "E" '>>>光貿
                        ' Only the OK button continues; Cancel leaves the sale untouched, and
                        ' Finally still re-enables the form.
                        If CDbl(CStr(MsgBox_fw("無銷售開立發票" & vbCrLf2 & _
                                          "開立成功後,該銷售資料會刪除" & vbCrLf2 & _
                                          "確定要開立?", MsgBoxStyle.OkCancel, PuMsgHand))) = vbOK Then
                            open_電子發票(str扣庫類別, True)
                        End If
                End Select
            Else
                Err.Description = "此張銷售單已開立過發票。" & vbCrLf2 & _
                    "無法執行，【無銷售開立發票】"
                Err.raise(1)
            End If
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        Finally
            Application.DoEvents()
            Me.Enabled = True
        End Try


    End Sub

    ''' <summary>
    ''' Voids an invoice issued without a sale: the typed number is looked up, and the void runs
    ''' only if a matching row exists and its C17 is blank.
    ''' </summary>
    Private Sub 作廢發票ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 作廢發票ToolStripMenuItem.Click
        '無銷售開立的發票。
        Dim str發票號碼 As String = ""
        Dim sql9 As String = ""
        Dim dt9 As New DataTable
        Dim msg As String = ""
        Try
            str發票號碼 = InputBox(fw("請輸入發票號碼") & vbCrLf2 & fw("Ex:DZ99534525"), fw("發票號碼"))
            If str發票號碼.Trim = "" Then
                Err.Description = "必須輸入，發票號碼!!"
                Err.raise(1)
            End If
            ' The join keeps invoice headers with C10='Y' whose detail rows are not C01='C',
            ' matched on C19 to the entered number.
            sql9 = " select a.* from TBINVO a,TBINVOD b "
            sql9 = sql9 & " where a.A01=b.A01 and a.C10='Y' "
            sql9 = sql9 & " and b.C01<>'C'"
            sql9 = sql9 & (" and a.C19=" & SqlInsert(str發票號碼, False))
            ' A non-empty msg from GetDataTable counts as a query failure and is raised before the
            ' row count is checked.
            dt9 = AdoConn1.GetDataTable(AdoConn1, sql9, msg)
            If msg.Trim <> "" Then
                Err.Description = msg
                Err.raise(1)
            End If
            If dt9.Rows.Count <= 0 Then
                Err.Description = "系統並無開立過此張發票" & vbCrLf2 & _
                    "發票號碼:" & str發票號碼
                Err.raise(1)
            Else
                If Trim(dt9.Rows(0).Item("C17")) <> "" Then
                    '不是""的話。就不是無銷售發票了。
                    Err.Description = "此張發票不是,無銷售發票" & vbCrLf2 & _
                        "請使用正常發票作廢功能。"
                    Err.raise(1)
                End If
            End If
            ' When fun電子發票_作廢 returns False, nothing is shown here and the form stays open.
            If fun電子發票_作廢(str發票號碼) = True Then
                GY = True
                MsgBox_fw("無銷售發票已作廢,發票號碼:" & str發票號碼, MsgBoxStyle.OkOnly, "")
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Issues with the member carrier: the sale's member carrier is read first, then checked by
    ''' pub_ck_會員載具_Apply_boolean, and only after both pass is the invoice opened according to
    ''' PuC111.
    ''' </summary>
    Private Sub btn3IV_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3IV_3.Click
        '會員條碼開立。
        Dim msg As String = ""
        Dim strA37 As String = ""
        Dim strA37_C59 As String = ""
        If pub_ck_銷售會員載具(AdoConn1, str銷售單號, strA37, strA37_C59, msg) = False Then
            MsgBox(msg)
            Exit Sub
        End If

        ' The status label is shown and DoEvents lets it paint before the possibly slow check
        ' runs.
        lblmsg.Visible = True
        lblmsg.Text = "會員載具開立,連線資料檢查中..."
        Application.DoEvents()
        If pub_ck_會員載具_Apply_boolean(AdoConn1, strA37, msg) = False Then
            lblmsg.Visible = False
            lblmsg.Text = "電子發票開立中..."
            Application.DoEvents()
            MsgBox(msg)
            Exit Sub
        End If
        lblmsg.Visible = False
        lblmsg.Text = "電子發票開立中..."
        Application.DoEvents()

        Try
            Select Case PuC111
                Case "A", "B"    '>>>標準店,格式3
                    MsgBox("不是電子發票，無法使用會員載具。")
                    Exit Try
                Case "F", "E"     '>>>光貿
                    ' For "E" and "F", carrier class "6" and the member's C59 value go into the
                    ' shared carrier fields before open_電子發票; "H" clears them instead.
                    my載具分類 = "6"
                    my載具numeric = Trim(strA37_C59)
                    open_電子發票(strA37, False)
                Case "H"     '>>>光貿
                    my載具分類 = ""
                    my載具numeric = ""
                    open_電子發票(strA37, False)
            End Select
        Catch ex As Exception
        Finally
            ' Cleared in Finally so a later issue started from another button does not inherit
            ' this carrier.
            my載具分類 = ""
            my載具numeric = ""
        End Try
    End Sub

    ''' <summary>
    ''' Switches the issue buttons between mail and print mode. Checking changes something only when
    ''' myDataFlag is "1" and PuC111 is "E", "F" or "H"; unchecking with myDataFlag "1" shows
    ''' btn3IV_2 again, and shows btn3IV_3 only for "E" or "F" with PuC928 "A".
    ''' </summary>
    Private Sub CheckBoxMail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMail.CheckedChanged
        Dim PuC111mod As String
        If CheckBoxMail.Checked = True Then
            If myDataFlag = "1" And (PuC111 = "F" Or PuC111 = "E" Or PuC111 = "H") Then
                btn3IV_2.Visible = False
                btn3IV_3.Visible = False
                btn3IV.Text = "確認開立" & strNewLine & "(Email)"
                Exit Sub
            End If
        Else
            If myDataFlag = "1" Then
                btn3IV_2.Visible = True
                PuC111mod = PuC111

                Select Case PuC111mod
                    Case "F", "E"     '>>>光貿
                        If PuC928 = "A" Then
                            btn3IV_3.Visible = True
                        Else
                            btn3IV_3.Visible = False
                        End If

                    Case "H"     '>>>Q0光貿
                        btn3IV_3.Visible = False

                End Select
                ' Restores the plain caption that the checked branch replaced with the Email
                ' variant.
                btn3IV.Text = "確認開立"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mails the sample prnTestInvoice.pdf from the application folder: it is copied into Temp
    ''' under a fixed name with a _Send suffix, and frmSMailMsg.gHelp is called with that name.
    ''' Nothing happens when the sample file is missing.
    ''' </summary>
    Private Sub LinkLabMail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabMail.LinkClicked
        Dim spath As String = ""
        Dim str檔名 As String = "ZZ12345678"

        spath = Apppath & "\prnTestInvoice.pdf"
        If My.Computer.FileSystem.FileExists(spath) = True Then
            If My.Computer.FileSystem.FileExists(Apppath & "\Temp\" & str檔名 & "_Send.pdf") Then
                IO.File.SetAttributes(Apppath & "\Temp\" & str檔名 & "_Send.pdf", IO.FileAttributes.Archive) '先把檔案屬性修改成一般檔案
                My.Computer.FileSystem.DeleteFile(Apppath & "\Temp\" & str檔名 & "_Send.pdf")
            End If
            ' CopyFile is called with overwrite True, so the copy also succeeds when the delete
            ' above was skipped.
            My.Computer.FileSystem.CopyFile(spath, Apppath & "\Temp\" & str檔名 & "_Send.pdf", True)
            Dim str備註欄說明 As String = "pdf"
            Dim f As New frmSMailMsg
            ' The sales number is passed quoted and followed by a comma; the mail form is closed
            ' and disposed as soon as gHelp returns.
            f.gHelp("'" & str銷售單號 & "',", "9", fw("eMail交付客戶發票"), True, False, str備註欄說明, str檔名, "")
            f.Close()
            f.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Issues with a phone carrier: pub_get_銷售手機載具號碼 supplies strA37, strA17 and strA01,
    ''' frmDSInvBarCode2.gHelp collects the carrier, and on True the invoice is opened according to
    ''' PuC111.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3IV_2.Click
        Dim msg As String = ""
        Dim strA01 As String = ""
        Dim strA17 As String = ""
        Dim strA37 As String = ""
        If pub_get_銷售手機載具號碼(AdoConn1, str銷售單號, strA37, strA17, strA01, msg) = False Then
            MsgBox(msg)
            Exit Sub
        End If

        Dim FF As New frmDSInvBarCode2
        FF.Owner = Me
        Try
            If FF.gHelp(strA37, strA01, my載具分類, my載具numeric) = True Then
                Select Case PuC111
                    Case "A"     '>>>標準店格式
                        open_2(strA37)
                    Case "B"     '格式3
                        open_3(strA37)
                    Case "C"     '格式h
                        open_h(strA37)
                    Case "F", "E"     '>>>光貿 老外銷
                        ' With carrier class "3" and both the carrier value and strA17 non-blank,
                        ' TBA037.C59 is updated for row A01=strA17; the C59<> condition means an
                        ' unchanged value matches no rows.
                        If my載具分類 = "3" And my載具numeric.Trim <> "" And strA17.Trim <> "" Then
                            Dim UpSql123 As String = ""
                            UpSql123 = String.Format(" update TBA037 set C59={0} where C59<>{0}", SqlInsert(my載具numeric, False))
                            UpSql123 = UpSql123 & String.Format(" and A01={0}", SqlInsert(strA17, False))
                            AdoConn1.objCmd.CommandText = UpSql123
                            AdoConn1.objCmd.ExecuteNonQuery()
                        End If
                        open_電子發票(strA37, False)
                    Case "H"     '>>>光貿 Q0
                        If my載具分類 = "3" And my載具numeric.Trim <> "" And strA17.Trim <> "" Then
                            Dim UpSql123 As String = ""
                            UpSql123 = String.Format(" update TBA037 set C59={0} where C59<>{0}", SqlInsert(my載具numeric, False))
                            UpSql123 = UpSql123 & String.Format(" and A01={0}", SqlInsert(strA17, False))
                            AdoConn1.objCmd.CommandText = UpSql123
                            AdoConn1.objCmd.ExecuteNonQuery()
                        End If
                        ' Unlike "E" and "F", the "H" route calls open_電子發票_光貿.
                        open_電子發票_光貿(strA37, False)
                End Select
            End If
        Catch ex As Exception
        Finally
            ' The carrier fields and the dialog are released here whether or not gHelp returned
            ' True.
            my載具分類 = ""
            my載具numeric = ""
            FF.Close()
            FF.Dispose()
        End Try
    End Sub

    Private Sub frmDSInvoice_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Try
            ' F8 calls Power_show for this form; failures go to ShowMsg instead of escaping the
            ' key handler.
            If e.KeyCode = Keys.F8 Then
                Call Power_show(Me, False, "")
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Handles allowances for the current sale. A non-blank TBB173.C21 for this sales number takes
    ''' the cancel path; otherwise a new allowance is issued after checks that the invoice was not
    ''' issued as a combined invoice and that the amount is valid.
    ''' </summary>
    Private Sub btn3IVRet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3IVRet.Click
        Dim strC24 As String     '折讓金額
        Dim sql輸入的單號銷售資料是A或C As String = ""

        Dim dt9 As New DataTable
        Dim msg As String = ""
        Me.Enabled = False
        Application.DoEvents()
        ' sub_FormLoadMose(True) here pairs with sub_FormLoadMose(False) in the outer Finally,
        ' which also re-enables the form.
        sub_FormLoadMose(True)
        lblmsg.Text = "......."
        lblmsg.Visible = True
        Application.DoEvents()
        Try
            sql輸入的單號銷售資料是A或C = String.Format("Select C21 from TBB173 where C17={0}", SqlInsert(str銷售單號, False))
            If AdoConn1.GetData(AdoConn1, sql輸入的單號銷售資料是A或C, False).Trim <> "" Then
                '>>>有開立電子發票，所以進行「取消管理」
                lblmsg.Text = "電子發票取消折讓中..."
                Application.DoEvents()
                Try
                    Select Case PuC111
                        ' Formats "A", "B" and "C" are refused; "E"/"F" and "H" call different
                        ' cancel helpers, and each failure message is raised unchanged.
                        Case "A", "B", "C"
                            Err.Description = "非電子發票，無法執行電子發票取消折讓!!"
                            Err.raise(1)
                        Case "F", "E"     '>>>光貿
                            If fun電子發票_取消折讓(str銷售單號, msg) = False Then
                                Err.Description = msg
                                Err.raise(1)
                            End If
                        Case "H"     '>>>光貿
                            If fun電子發票_取消折讓_光貿(str銷售單號, msg) = False Then
                                Err.Description = msg
                                Err.raise(1)
                            End If

                    End Select
                    GY = True
                    Call MsgBox_fw("折讓取消成功！", MsgBoxStyle.OkOnly, "")
                    ' After a successful cancel the form closes; the outer Finally still runs
                    ' afterwards.
                    Me.Close()
                Catch ex As Exception
                    MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
                End Try
            Else
                '沒開立
                lblmsg.Text = "電子發票開立折讓中..."
                Application.DoEvents()
                Try
                    Dim dt = New DataTable
                    Dim str查詢訊息 As String = ""
                    sql輸入的單號銷售資料是A或C = " select a.* from TBINVO a,TBINVOD b "
                    sql輸入的單號銷售資料是A或C = sql輸入的單號銷售資料是A或C & " where a.A01=b.A01 and a.C10='Y' "
                    sql輸入的單號銷售資料是A或C = sql輸入的單號銷售資料是A或C & " and b.C01<>'C'"
                    sql輸入的單號銷售資料是A或C = sql輸入的單號銷售資料是A或C & (" and a.C17=" & SqlInsert(str銷售單號, False))
                    dt = AdoConn1.GetDataTable(AdoConn1, sql輸入的單號銷售資料是A或C, str查詢訊息)
                    ' A non-blank C30 on the matching invoice causes a refusal, and the message
                    ' points the user to that first sales number.
                    If dt.Rows.Count >= 1 Then
                        Dim str彙總單號 As String = Fun_App10.Trim(dt.Rows(0).Item("C30"))
                        ' 彙總開立的時候 C30=彙總的銷售單號
                        If str彙總單號.Trim <> "" Then
                            Dim str錯誤資料 As String = ""
                            str錯誤資料 = "錯誤!!此為彙開發票。" & vbCrLf2 & "無法使用折讓功能。" & vbCrLf2 & "請於彙開首張銷單:" & str彙總單號 & " 進行作廢。"
                            Err.Description = str錯誤資料
                            Err.raise(1)
                        End If
                    End If
                    dt.Clear()

                    strC24 = InputBox(fw("請輸入折讓金額"), fw("折讓"))
                    ' The amount must be above zero. Example: entering 150 while lbltotal shows
                    ' 100 passes this check but fails the next one.
                    If CDbl_X(strC24) <= 0 Then
                        Err.Description = "請輸入折讓金額。"
                        Err.raise(1)
                    Else
                        ' The amount is normalised with CINT_X before the comparison, and that
                        ' normalised text is what the allowance helpers receive.
                        strC24 = CStr(CINT_X(strC24))
                        If CDbl_X(strC24) > CDbl_X(lbltotal.Text) Then
                            Err.Description = "折讓金額,不可超過發票金額。" & vbCrLf2 & "折讓金額:" & CStr(CDbl_X(strC24)) & vbCrLf2 & " 發票金額:" & CStr(CDbl_X(lbltotal.Text))
                            Err.raise(1)
                        End If
                        ' Uses the same format split as the cancel path: "E" and "F" use
                        ' fun電子發票_折讓, and "H" uses fun電子發票_折讓_光貿.
                        Select Case PuC111
                            Case "A", "B", "C"
                                Err.Description = "非電子發票，無法執行電子發票折讓!!"
                                Err.raise(1)
                            Case "F", "E"     '>>>光貿
                                If fun電子發票_折讓(strC24, msg) = False Then
                                    Err.Description = msg
                                    Err.raise(1)
                                End If
                            Case "H"     '>>>光貿_Q0
                                If fun電子發票_折讓_光貿(strC24, msg) = False Then
                                    Err.Description = msg
                                    Err.raise(1)
                                End If
                        End Select
                    End If
                    GY = True
                    Call MsgBox_fw("電子發票折讓成功!", MsgBoxStyle.OkOnly, "")
                    Me.Close()
                Catch ex As Exception
                    MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
                End Try
            End If
        Catch ex As Exception
        Finally
            Me.Enabled = True
            sub_FormLoadMose(False)
            lblmsg.Visible = False
            Application.DoEvents()
        End Try
    End Sub
End Class
