' Event handlers for a sales-invoice form that issue, reprint or re-mail electronic invoices for
' the sale in str銷售單號. The provider code in Fun_Days.PuC111 picks the route each time: reprint and
' re-mail go through one of two prn_ helpers, and carrier issuing goes through an open_ routine.
' The form fields my載具分類 and my載具numeric are set just before an issue call and cleared in a
' Finally. The detail table mydt1 can be folded into a single summary line, and mydt2 keeps the
' copy used to restore it. Errors are reported by setting Err.Description and then calling
' Err.Raise(1), so each Catch shows or returns that same text.
Imports System.Data.SqlClient
Imports MySharpZip.Zip
Imports System.Drawing.Printing
Partial Public Class frmDSInvoiceSaveM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles the invoice detail between the real item lines and one summary line, and only works
    ''' when myDataFlag is "1". With no summary name yet, it asks gHelp for one. With a name already
    ''' set, it clears the name, which brings the lines back.
    ''' </summary>
    Private Sub TxtC04L_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TxtC04L.LinkClicked

        If myDataFlag <> "1" Then Exit Sub

        Dim bolPK As Boolean
        Dim myRow As DataRow

        '非選 項目
        bolPK = False

        If InvoName = "" Then
            ' InvoName is read again after this call, so if no name comes back the label stays at
            ' 明細 and no summary is built.
            frmDSInvoiceInput.gHelp(InvoName, bolPK, "B")
            If InvoName = "" Then
                TxtC04L.Text = "明細"
            Else
                TxtC04L.Text = InvoName
            End If
        Else
            InvoName = ""
            TxtC04L.Text = "明細"
        End If

        If InvoName <> "" Then
            ' Keeps a full copy of the lines before clearing mydt1, because the restore branch
            ' below rebuilds the detail only from mydt2.
            mydt2 = mydt1.Copy
            mydt1.Clear()
            myRow = mydt1.NewRow
            myRow("銷售單號") = str銷售單號
            myRow("項目類別代碼") = "C"
            myRow("項目代碼") = ""
            myRow("項目名稱") = InvoName
            ' Each row is converted with CInt before it is added, so fractional values are rounded
            ' per row. Example: rows with 數量 2 and 3 and 金額 100 and 50 give one C-type row with 數量
            ' 5 and 金額 150.
            myRow("數量") = mydt2.AsEnumerable() _
            .Sum(Function(x) CInt(x("數量")))
            myRow("金額") = mydt2.AsEnumerable() _
            .Sum(Function(x) CInt(x("金額")))
            mydt1.Rows.Add(myRow)
        Else
            ' If no summary was ever built, mydt2 has no rows and mydt1 is left as it is.
            If mydt2.Rows.Count <> 0 Then
                mydt1.Clear()
                For Each dr1 As DataRow In mydt2.Rows
                    myRow = mydt1.NewRow
                    myRow("銷售單號") = dr1("銷售單號")
                    myRow("項目類別代碼") = dr1("項目類別代碼")
                    myRow("項目代碼") = dr1("項目代碼")
                    myRow("項目名稱") = dr1("項目名稱")
                    myRow("數量") = dr1("數量")
                    myRow("金額") = dr1("金額")
                    mydt1.Rows.Add(myRow)
                Next
            End If
        End If

        '資料 沒有異動 或 未選項目  都變色
        For i As Integer = 0 To DataGridView1.RowCount - 1
            DataGridView1.Item(3, i).Style.BackColor = Fun_Days.UnLockColor
            DataGridView1.Item(3, i).Style.SelectionBackColor = Fun_Days.UnLockColor
        Next
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Keeps txtC12 showing the current time while the timer runs. Clicking the box stops the
        ' timer and freezes the value.
        txtC12.Text = Fun_Days.Ctime
    End Sub

    Private Sub btn3IV_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3IV_3.Click
        '--會員載具開立 

        Dim str錯誤說明 As String = ""
        Dim str手機載具 As String = ""
        Dim str自然人憑證 As String = ""

        ' Fills str手機載具 and str自然人憑證 from the sale. The second check then tests the mobile carrier
        ' itself before any invoice is issued.
        If Fun_AppSale.pub_ck_銷售會員載具(Fun_Days.AdoConn1, str銷售單號, str手機載具, str自然人憑證, str錯誤說明) = False Then
            MsgBox(str錯誤說明)
            Exit Sub
        Else
            lblmsg.Visible = True
            lblmsg.Text = "會員載具開立,連線資料檢查中..."
            Application.DoEvents()

            If pub_ck_會員載具_Apply_boolean(Fun_Days.AdoConn1, str手機載具, str錯誤說明) = False Then
                lblmsg.Visible = False
                lblmsg.Text = "電子發票開立中..."
                Application.DoEvents()

                MsgBox(str錯誤說明)
                Exit Sub
            Else
                lblmsg.Visible = False
                lblmsg.Text = "電子發票開立中..."
                Application.DoEvents()

            End If
        End If

        Try
            ' Member-carrier issuing is allowed only for provider codes E and F. Codes A and B get
            ' a message, and any other code returns without one.
            Select Case Fun_Days.PuC111
                Case "A", "B" '--ezpos
                    MsgBox("不是電子發票，無法使用會員載具。")
                    Exit Sub
                Case "F", "E" '--easy tech 電子發票
                Case Else
                    Exit Sub
            End Select

            ' These form fields are read while the invoice is being issued. The Finally clears
            ' them, so a later issue does not pick up carrier type 6 or this certificate value.
            my載具分類 = "6"
            my載具numeric = Fun_App10.Trim(str自然人憑證)
            open_電子發票(str手機載具)
        Catch ex As Exception

        Finally
            my載具分類 = ""
            my載具numeric = ""
        End Try
    End Sub

    Private Sub txtC12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtC12.Click
        Timer1.Enabled = False
    End Sub

    '列印
    Private Sub btnprn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprn.Click

        Dim str錯誤說明 As String = ""
        Dim str開立WH As String = ""
        Dim str發票號碼 As String = ""
        Dim strSQL As String
        Dim dt As New DataTable
        Dim mC03 As String = ""

        '畫面鎖定
        Fun_Days.sub_FormLoadMose(True)
        Me.lblmsg.Text = "電子發票補印中..."
        Me.lblmsg.Visible = True
        Application.DoEvents()

        Try
            '---檢查使用者欄位---防止刪除權限
            If Me.CheckBoxMail.Checked Then
                If fun_chack_SalesOrder_InvMail(str銷售單號, str錯誤說明) = False Then
                    Err.Description = fw(str錯誤說明)
                    Err.Raise(1)
                End If
            End If

            ' Looks for an invoice header with C10 = 'Y' that has a detail row with C01 = 'C',
            ' tied to this sale through C17. If no row is found, the invoice is reported as
            ' voided.
            strSQL = " select a.* from TBINVO a,TBINVOD b "
            strSQL += " where a.A01=b.A01 and a.C10='Y' "
            strSQL += " and b.C01='C'"
            strSQL &= " and a.C17=" & Fun_Days.SqlInsert(str銷售單號, False)

            dt = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, strSQL, str錯誤說明)
            If dt.Rows.Count <= 0 Then
                Err.Description = "發票資料已作廢."
                Err.Raise(1)
            Else
                str開立WH = Fun_App10.Trim(dt.Rows(0)("C18"))
                str發票號碼 = Fun_App10.Trim(dt.Rows(0)("C19"))
                mC03 = dt.Rows(0)("C03") & ""
                ' When C11 is 3 to 6 the invoice was issued to a carrier, and it is refused for
                ' both reprint and re-mail.
                Select Case Fun_App10.Trim(dt.Rows(0)("C11"))
                    Case "3", "4", "5", "6" '-載具
                        Err.Description = "載具開立發票" & vbCrLf2 & "無法補印或補寄."
                        Err.Raise(1)
                End Select
            End If

            Select Case Fun_Days.PuC111
                Case "E", "F" '--easy tech 電子發票
                    ' sender.Tag of the clicked button is passed on. The 光貿 helper uses a Tag of
                    ' "A" to choose a different print mode.
                    If prn_EZ補寄_補印副本_紙本列印(str開立WH, str發票號碼, mC03, sender.Tag, str錯誤說明) = False Then
                        Err.Description = str錯誤說明
                        Err.Raise(1)
                    End If
                Case "H" '--光貿科技
                    If prn_光貿補寄_補印副本_紙本列印(str開立WH, str發票號碼, mC03, sender.Tag, str錯誤說明) = False Then
                        Err.Description = str錯誤說明
                        Err.Raise(1)
                    End If
                Case Else
                    Err.Description = "非設置電子發票" & vbCrLf2 & "無法使用此功能!!"
                    Err.Raise(1)
            End Select
            ' GY is set and the form closes only after the provider helper succeeds. Any error
            ' keeps the form open and shows the message.
            GY = True
            Me.Close()

        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            '畫面鎖定
            Fun_Days.sub_FormLoadMose(False)
            Me.lblmsg.Visible = False
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Reprints or re-mails an invoice through the E/F provider path. It returns False with
    ''' referrmsg filled on any error, so the caller can raise it again. It returns True otherwise,
    ''' even when the printer setting matches no print branch.
    ''' </summary>
    Private Function prn_EZ補寄_補印副本_紙本列印(ByVal str開立WH As String, ByVal str發票號碼 As String, _
                                ByVal str發票統編 As String, _
                                ByVal senderTag As String, _
                                ByRef referrmsg As String) As Boolean
        Dim str錯誤說明 As String = ""

        Try
            If Fun_Print.funCheckInfo_電子發票(str開立WH, str錯誤說明, False) = False Then
                Err.Description = str錯誤說明
                Err.Raise(1)
            End If

            ' A blank invoice number means the sale was not issued as an electronic invoice. The
            ' error text depends on whether mail was asked for.
            If str發票號碼.Trim <> "" Then

                '--補印
                Dim str紙本發票 As Boolean = False
                If CheckBoxprnList.Checked Then str紙本發票 = True

                If Me.CheckBoxMail.Checked Then
                    '--補寄
                    Dim mB2C統編 As Boolean = False

                    ' A blank tax ID (the C03 value passed in) marks the invoice as B2C when the
                    ' PDF is built.
                    If str發票統編.Trim = "" Then mB2C統編 = True

                    ' The PDF is made first and then mailed. If the PDF fails, the mail step is
                    ' never reached.
                    If Fun_PrintEInv.fun_create_電子發票Pdf(False, str發票號碼, str開立WH, EM_PRODUCE_CODE_TYPE.什麼都沒有, str紙本發票, mB2C統編, str銷售單號, str錯誤說明) = False Then
                        Err.Description = "列印發票異常,請在補寄一次."
                        Err.Raise(1)
                    End If

                    If fun_SalesMail(str銷售單號, str發票號碼, str錯誤說明) = False Then
                        Err.Description = str錯誤說明
                        Err.Raise(1)
                    End If
                Else
                    Dim str印表機 As String
                    Dim b As Boolean = False

                    '--打開選擇印表機視窗,抓印表機列表,選該台預設列印機
                    For Each str印表機 In PrinterSettings.InstalledPrinters
                        If Fun_App10.Trim(Fun_Days.PuC285).ToUpper = Fun_App10.Trim(str印表機).ToUpper Then b = True : Exit For
                    Next

                    If b = False Then
                        Err.Description = fw("資訊不全無法開立電子發票!!") & vbCrLf2 & fw("請先至【設定】【發票機設定】輸入《電子發票印表機》")
                        Err.Raise(1)
                    End If

                    ' PuC276 picks the print routine: B, C and Z use the standard printer call,
                    ' and D uses the USB POS call with mode 2. Any other value prints nothing and
                    ' still returns True.
                    Select Case Fun_Days.PuC276
                        Case "B", "C", "Z" '--B 電子發票+自動切刀
                            If Fun_PrintEInv.fun_prn電子發票(False, str發票號碼, str開立WH, EM_PRODUCE_CODE_TYPE.什麼都沒有, str紙本發票, str銷售單號, str錯誤說明) = False Then
                                Err.Description = "列印發票異常,請在補印一次."
                                Err.Raise(1)
                            End If
                        Case "D"
                            '增加Y0A5616Q 切合電子發票 20140331
                            If Fun_PrintEInv.fun_prn電子發票_USBPOS(str發票號碼, str開立WH, 2, str紙本發票, str銷售單號, str錯誤說明) = False Then
                                Err.Description = str錯誤說明
                                Err.Raise(1)
                            End If
                    End Select

                End If

            Else
                If Me.CheckBoxMail.Checked Then
                    Err.Description = "不是電子發票開立" & vbCrLf2 & "無法補寄"
                Else
                    Err.Description = "不是電子發票開立" & vbCrLf2 & "無法補印"
                End If
                Err.Raise(1)
            End If

        Catch ex As Exception
            referrmsg = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Reprints or re-mails through the 光貿 provider path. It has the same contract as the E/F
    ''' helper, but referrmsg is cleared first so it is empty on success.
    ''' </summary>
    Private Function prn_光貿補寄_補印副本_紙本列印(ByVal str開立WH As String, ByVal str發票號碼 As String, _
                                ByVal str發票統編 As String, _
                                ByVal senderTag As String, _
                                ByRef referrmsg As String) As Boolean
        Dim str錯誤說明 As String = ""
        referrmsg = ""

        Try
            ' The mail flag is passed to the info check, so the check can differ between re-mail
            ' and reprint.
            If Fun_Print.funCheckInfo_電子發票_光貿(str開立WH, str錯誤說明, Me.CheckBoxMail.Checked) = False Then
                Err.Description = str錯誤說明
                Err.Raise(1)
            End If

            If str發票號碼.Trim <> "" Then

                '--補印
                Dim str紙本發票 As Boolean = False
                If CheckBoxprnList.Checked Then str紙本發票 = True

                If Me.CheckBoxMail.Checked Then
                    '--補寄
                    Dim i光貿A05 As Integer = 0

                    ' The mail format number comes from the tax ID text in txtC03.
                    i光貿A05 = fun_電子發票mail格式_光貿(txtC03.Text)

                    If Fun_PrintEInv.fun_create_電子發票Pdf_光貿(str發票號碼, str開立WH, i光貿A05, str銷售單號, str錯誤說明) = False Then
                        Err.Description = "寄送發票異常" & vbCrLf2 & "請在執行補寄一次."
                        Err.Raise(1)
                    End If

                    If fun_SalesMail(str銷售單號, str發票號碼, str錯誤說明) = False Then
                        Err.Description = str錯誤說明
                        Err.Raise(1)
                    End If
                Else

                    ' Print mode 1 is the default, and mode 2 is used when the clicked button's
                    ' Tag is "A".
                    Dim i光貿A05 As Short = 1
                    If senderTag = "A" Then
                        i光貿A05 = 2
                    End If
                    ' A blank tax ID uses the PuC417 setting and a filled one uses PuC418. In
                    ' either, "B" sends the job to the USB POS routine, and any other value is
                    ' converted with CINT_X and passed to the standard routine.
                    If txtC03.Text.Trim = "" Then
                        If Fun_Days.PuC417 = "B" Then
                            '---post in
                            If Fun_PrintEInv.fun_prn電子發票_USBPOS_光貿(str發票號碼, str開立WH, i光貿A05, str紙本發票, str銷售單號, str錯誤說明) = False Then
                                Err.Description = str錯誤說明
                                Err.Raise(1)
                            End If
                        Else
                            If Fun_PrintEInv.fun_prn電子發票_光貿(False, str發票號碼, str開立WH, CINT_X(Fun_Days.PuC417), str銷售單號, str錯誤說明) = False Then
                                Err.Description = str錯誤說明
                                Err.Raise(1)
                            End If
                        End If
                    Else
                        If Fun_Days.PuC418 = "B" Then
                            '---post in
                            If Fun_PrintEInv.fun_prn電子發票_USBPOS_光貿(str發票號碼, str開立WH, i光貿A05, True, str銷售單號, str錯誤說明) = False Then
                                Err.Description = str錯誤說明
                                Err.Raise(1)
                            End If
                        Else
                            If Fun_PrintEInv.fun_prn電子發票_光貿(False, str發票號碼, str開立WH, CINT_X(Fun_Days.PuC418), str銷售單號, str錯誤說明) = False Then
                                Err.Description = str錯誤說明
                                Err.Raise(1)
                            End If
                        End If

                    End If

                End If

            Else
                If Me.CheckBoxMail.Checked Then
                    Err.Description = "不是電子發票開立" & vbCrLf2 & "無法補寄"
                Else
                    Err.Description = "不是電子發票開立" & vbCrLf2 & "無法補印"
                End If
                Err.Raise(1)
            End If

        Catch ex As Exception
            referrmsg = Err.Description
            Return False
        End Try
        Return True
    End Function

    Private Sub CheckBoxMail_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxMail.CheckedChanged
        ' Switches the main button between re-mail and reprint. Carrier buttons are hidden while
        ' mailing for codes E, F and H when myDataFlag is "1".
        If Me.CheckBoxMail.Checked Then
            btnprn.Text = "補寄"
            If myDataFlag = "1" And (Fun_Days.PuC111 = "F" Or Fun_Days.PuC111 = "E" Or Fun_Days.PuC111 = "H") Then
                Me.btn3IV_2.Visible = False
                Me.btn3IV_3.Visible = False
            End If
        Else
            btnprn.Text = "補印"
            If myDataFlag = "1" Then
                Me.btn3IV_2.Visible = True
                ' When not mailing, btn3IV_3 is shown only for E/F with PuC928 = "A". Code H keeps
                ' it hidden, and other codes leave it as it was.
                Select Case Fun_Days.PuC111
                    Case "E", "F"
                        If Fun_Days.PuC928 = "A" Then
                            Me.btn3IV_3.Visible = True
                        Else
                            Me.btn3IV_3.Visible = False
                        End If
                    Case "H"
                        Me.btn3IV_3.Visible = False
                    Case Else
                        Exit Sub
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mails a sample invoice PDF taken from prnTestInvoice.pdf in the application folder, and does
    ''' nothing if that file is missing. The file is copied to a fixed _Send.pdf name under Temp and
    ''' then passed to the mail form.
    ''' </summary>
    Private Sub LinkLabMail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabMail.LinkClicked
        Dim str檔案完整路徑 As String = ""

        Dim strDoc As String = "ZZ12345678"
        str檔案完整路徑 = Fun_Days.Apppath & "\prnTestInvoice.pdf" '--銷售
        If My.Computer.FileSystem.FileExists(str檔案完整路徑) = True Then
            '---刪除檔案
            If My.Computer.FileSystem.FileExists(Fun_Days.Apppath & "\Temp\" & strDoc & "_Send.pdf") = True Then
                ' SetAttributes replaces all attributes with Archive alone, which clears a
                ' read-only flag that would make the delete fail.
                System.IO.File.SetAttributes(Fun_Days.Apppath & "\Temp\" & strDoc & "_Send.pdf", IO.FileAttributes.Archive)
                My.Computer.FileSystem.DeleteFile(Fun_Days.Apppath & "\Temp\" & strDoc & "_Send.pdf")
            End If
            '增加副檔名格式.
            My.Computer.FileSystem.CopyFile(str檔案完整路徑, Fun_Days.Apppath & "\Temp\" & strDoc & "_Send.pdf", True)

            Dim strInvType As String = "pdf"
            Dim openMailfrm As New frmSMailMsg
            ' The sale number is passed in single quotes with a trailing comma, followed by mode
            ' "9", the caption and the pdf type.
            openMailfrm.gHelp("'" & str銷售單號 & "',", "9", fw("eMail交付客戶發票"), True, False, strInvType, strDoc, "")
            openMailfrm.Close()
            openMailfrm.Dispose()
        End If
    End Sub

    Private Sub btn3IV_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3IV_2.Click
        '--//載具開立  --
        Dim str手機載具 As String = ""
        Dim str手機載具2 As String = ""
        Dim str自然人憑證 As String = ""
        Dim str錯誤說明 As String = ""
        ' Loads the stored mobile carrier values for the sale. If they cannot be read, the dialog
        ' is not opened.
        If Fun_AppSale.pub_get_銷售手機載具號碼(Fun_Days.AdoConn1, str銷售單號, _
                                          str手機載具, _
                                          str自然人憑證, _
                                          str手機載具2, _
                                          str錯誤說明) = False Then
            MsgBox(str錯誤說明)
            Exit Sub
        End If

        Dim mfrm手機載具 As New frmDSInvBarCode2
        mfrm手機載具.Owner = Me
        Try
            ' The dialog gets the carrier values and the two form fields. An issue call follows
            ' only when it returns True, and the provider code then picks the open_ routine. An
            ' unlisted code does nothing.
            If mfrm手機載具.gHelp(str手機載具, str手機載具2, my載具分類, my載具numeric) Then
                Select Case Fun_Days.PuC111
                    Case "A" '--ez pos
                        open_2(str手機載具)
                    Case "B" '-- Post In
                        open_3(str手機載具)
                    Case "C" '--Shoppping
                        open_h(str手機載具)
                    Case "E", "F" '--easy tech 電子發票
                        open_電子發票(str手機載具)
                    Case "H" '--光貿科技
                        open_電子發票_光貿(str手機載具)
                End Select
            End If
        Catch ex As Exception
        Finally
            ' The carrier fields are cleared and the dialog is disposed whether the issue
            ' succeeded, failed or was cancelled.
            my載具分類 = ""
            my載具numeric = ""

            mfrm手機載具.Close()
            mfrm手機載具.Dispose()
        End Try
    End Sub

End Class
