' Issues or voids the invoice for one sales order (str銷售單號) from a dialog. Load fills the tax-mode
' combo, the item name, the detail grid and the print and mail check boxes, then decides which
' buttons show. Clicking btn3IV reads C43 from TBB009 and passes it as Whid to one routine per
' invoice kind: open_h, open_3, open_2, open_電子發票 or open_電子發票_光貿. When myDataFlag is "1" the
' routines issue an invoice. Any other value makes them void it, and the kind then comes from
' column C16 of the stored invoice rather than from PuC111. Each routine sets GY and closes the
' form once it succeeds.
Imports System.Data.SqlClient

Partial Public Class frmDSInvoiceSaveM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here: the print and mail check boxes are set before the button setup at the
    ''' end, because the btnprn caption and the btn3IV_2/btn3IV_3 visibility read
    ''' CheckBoxMail.Checked.
    ''' </summary>
    Private Sub frmDSInvoice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        Call SetFontSize(Me)
        ' When titletype is True the form name is put in brackets before the caption, so the
        ' caption reads "[frmDSInvoiceSaveM]" followed by the existing text.
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text

        ComboC164.BackColor = UnLockColor
        txtC310.BackColor = UnLockColor

        ' Inside this method the local array GY hides the GY flag that the other routines set to
        ' True.
        Dim GY(1) As String, GN(1) As String, reVal, SqlStr As String
        ' The value array GY and the display array GN line up by index: "A" is shown as
        ' tax-included (含稅) and "B" as tax-excluded (未稅).
        GY(0) = "A" : GN(0) = "含稅"
        GY(1) = "B" : GN(1) = "未稅"
        Call ComboListsNotDB(ComboC164, GY, GN)
        ComboC164.SelectedValue = PuC164
        ' Setting SelectedValue in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly to apply PuC164.
        ComboC164_SelectionChangeCommitted(ComboC164, System.EventArgs.Empty)

        ' Reads item name C03 from the active invoice (C10='Y', C01='C') of this order. A blank
        ' result leaves txtC310 with its designer text.
        SqlStr = " select C03 as 項目名稱 from TBINVO where C10='Y' and C17={0} and C01='C'"
        SqlStr = String.Format(SqlStr, SqlInsert(str銷售單號))
        reVal = Fun_GetData(AdoConn1, SqlStr)
        If reVal.Trim <> "" Then
            txtC310.Text = reVal
        End If
        sub_發票明細()

        ' Text boxes default to half-width IME, and txtC03, txtC01 and txtC12 have the IME
        ' disabled.
        ImeSet(Me, "TextBox", System.Windows.Forms.ImeMode.OnHalf, "txtC03,txtC01,txtC12", System.Windows.Forms.ImeMode.Disable)

        If PuC279 = "A" Then
            CheckBoxprnList.Checked = True
        Else
            CheckBoxprnList.Checked = False
        End If
        ' The default mail setting comes from PuC277 when mygHelpForm names frmDailySalePOSEZ
        ' (compared case-insensitively), and from PuC278 otherwise.
        If mygHelpForm.ToLower = "frmDailySalePOSEZ".ToLower Then
            If PuC277 = "A" Then
                CheckBoxMail.Checked = True
            Else
                CheckBoxMail.Checked = False
            End If
        Else
            If PuC278 = "A" Then
                CheckBoxMail.Checked = True
            Else
                CheckBoxMail.Checked = False
            End If
        End If

        call sub2or3()

        ' Mail mode captions btnprn 補寄 and print mode 補印. When issuing in mail mode with kind
        ' F/E/H, both extra buttons are hidden; otherwise mail mode leaves them as they are. When
        ' issuing in print mode, btn3IV_2 always shows, and btn3IV_3 shows only for F/E/H with
        ' PuC928 "A". In void mode neither button is touched.
        If CheckBoxMail.Checked = True Then
            btnprn.Text = "補寄"
            If myDataFlag = "1" And (PuC111 = "F" Or PuC111 = "E" Or PuC111 = "H") Then
                btn3IV_2.Visible = False
                btn3IV_3.Visible = False
            End If
        Else
            btnprn.Text = "補印"
            If myDataFlag = "1" Then
                Select Case PuC111
                    Case "F", "E", "H"
                        btn3IV_2.Visible = True
                        If PuC928 = "A" Then
                            btn3IV_3.Visible = True
                        Else
                            btn3IV_3.Visible = False
                        End If
                    Case Else
                        btn3IV_2.Visible = True
                        btn3IV_3.Visible = False
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' The date picker opens only when the box is editable.
    ''' </summary>
    Private Sub txtC01_DoubleClick(sender As Object, e As EventArgs) Handles txtC01.DoubleClick
        If txtC01.ReadOnly = True Then Exit Sub
        txtC01.Text = ShowHelp.SelectDate(txtC01.Text, "", False, False, False)
    End Sub

    ''' <summary>
    ''' Only column 3 (unit price) is handled. Its colour is set per cell on entry: locked colour
    ''' and no edit while voiding, unlocked colour plus BeginEdit(True) (text selected) while
    ''' issuing.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        Dim columnIndex As Integer = e.ColumnIndex
        Select Case columnIndex
            Case 3 '單價
                If myDataFlag <> "1" Then
                    DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = LockColor
                    DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = LockColor
                    Exit Sub
                Else
                    DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                    DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = UnLockColor
                    DataGridView1.BeginEdit(True)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Passes type code 0 with iTrnSec left at 0 to funInvoice; open_3 gets iTrnSec from the
    ''' printer first. The total check compares label text to 0 through VB's implicit conversion.
    ''' </summary>
    Private Sub open_h(ByVal Whid As String)
        If str銷售單號.Trim = "" Then Exit Sub
        If lbltotal.Text.Trim = 0 Then MsgBox_fw("銷售總額為0，無法開立") : Exit Sub
        Dim iTrnSec As Integer = 0
        If myDataFlag = "1" Then
            Dim cc As String
            cc = ""
            cc = funCheckInfo(Whid)
            If cc <> "" Then MsgBox_fw(cc) : Exit Sub
            Dim reStr As String
            reStr = ""
            ' If funInvoice returns False, the form stays open and no message is shown here.
            If funInvoice(iTrnSec, 0, reStr, Whid) Then
                pub_tax_V(AdoConn1, reStr, str銷售單號, "(儲值存入發票)銷售單號")
                GY = True
                Me.Close()
                Exit Sub
            End If
        Else
            If funInvoiceX() = True Then
                Dim rs As String = ""
                ' After voiding, fun_DelTBB012 is called with "V", the order number and "A"; the
                ' string it writes to rs is not used.
                Call fun_DelTBB012(AdoConn1, "V", str銷售單號, "A", rs)
                GY = True : MsgBox_fw("發票已作廢")
                Me.Close()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns False only when the Catch handles an error. It returns True on a blank order, on
    ''' success, and when funInvoice_電子發票 or the void call returns False; in those last two cases
    ''' the form stays open.
    ''' </summary>
    Private Function open_電子發票(ByVal Whid As String) As Boolean
        Dim sMsg As String = ""
        Dim reStr As String = ""
        ' The True call is paired with the False call in Finally, so it is undone on every exit,
        ' the early Return included. DoEvents lets the status label paint before the blocking
        ' calls.
        sub_FormLoadMose(True)
        If myDataFlag = "1" Then
            lblmsg.Text = "電子發票開立中..."
        Else
            lblmsg.Text = "電子發票作廢中..."
        End If
        lblmsg.Visible = True
        Application.DoEvents()
        Try
            If str銷售單號.Trim = "" Then Return True
            If CDBL_X(lbltotal.Text.Trim) = 0 Then
                ' Each check sets Err().Description and then calls Err.Raise(1) with no text, so
                ' the preset description is kept and shown by MsgBox_fw in the Catch.
                Err().Description = fw("銷售總額為0，無法開立")
                Err.Raise(1)
            End If
            Dim iTrnSec As Integer = 0
            If myDataFlag = "1" Then
                If txtC03.Text.Trim <> "" Then
                    If fun_chack_isRocInvoice(txtC03.Text.Trim, sMsg) = False Then
                        Err().Description = fw(sMsg)
                        Err.Raise(1)
                    Else
                        ' A valid buyer ID forces detail printing on, overriding the default from
                        ' Load.
                        CheckBoxprnList.Checked = True
                    End If
                End If

                If CheckBoxMail.Checked Then
                    If fun_chack_SalesOrder_InvMail(str銷售單號, sMsg) = False Then
                        Err().Description = fw(sMsg)
                        Err.Raise(1)
                    End If
                End If

                Dim cc As String = ""
                Dim Whid1 As String = Whid
                ' Carrier class 6 or 3 is checked as if mailing (third argument True) whatever the
                ' mail box says.
                Select Case my載具分類
                    Case "6", "3"
                        If funCheckInfo_電子發票(Whid1, sMsg, True) = False Then cc = sMsg
                    Case Else
                        If funCheckInfo_電子發票(Whid1, sMsg, CheckBoxMail.Checked) = False Then cc = sMsg
                End Select
                If cc.Trim = "" Then
                    If txtC03.Text.Trim <> "" Then
                        ' Length is tested on the untrimmed text: "12345678" passes, while
                        ' "1234567" raises this message.
                        If txtC03.Text.Length <> 8 Then
                            cc = "買方【統一編號】請輸入8碼."
                        End If
                    End If
                End If
                If cc <> "" Then Err().Description = cc : Err.Raise(1)
                Dim PrintStr As String = ""
                ' Type code 5 is passed, and reStr and PrintStr come back filled. On failure, Exit
                ' Try runs Finally and then the final Return True.
                If funInvoice_電子發票(iTrnSec, Whid, 5, reStr, PrintStr) = False Then
                    Exit Try
                End If
                ' Only kind F posts pub_tax_V, and it passes PrintStr, whereas open_h and open_3
                ' pass reStr.
                If PuC111 = "F" Then
                    pub_tax_V(AdoConn1, PrintStr, str銷售單號, "(儲值存入發票)銷售單號")
                End If
                Dim printUser As Boolean = False
                If CheckBoxprnList.Checked = True Then printUser = True
                ' Mailing or printing happens only when my載具numeric is blank; with a carrier
                ' number the invoice is issued without output here.
                If my載具numeric.Trim = "" Then
                    If CheckBoxMail.Checked = True Then '寄送
                        Dim bb As Boolean = False
                        ' bb is True when there is no buyer ID.
                        If txtC03.Text.Trim = "" Then bb = True
                        Dim invType As Integer
                        invType = fun_電子發票mail格式()
                        If fun_create_電子發票Pdf(False, reStr, Whid, invType, printUser, bb, str銷售單號, sMsg) = False Then
                            ' Errors raised from here on occur after the invoice was already
                            ' issued. The method returns False and the form stays open, and the
                            ' text points the user to the resend or reprint button.
                            Err().Description = "發票已開立成功!!" & vbCrLf2 & "寄送發票異常,請補寄即可."
                            Err.Raise(1)
                        Else
                            If fun_SalesMail(str銷售單號, reStr, sMsg) = False Then
                                Err().Description = sMsg
                                Err.Raise(1)
                            End If
                        End If
                    Else
                        ' PuC276 "D" prints through the USB POS routine. "B", "C" and "Z" print
                        ' with a type from PuC324: "A" gives 2, "C" gives 3, and anything else
                        ' gives 4. Other PuC276 values print nothing.
                        Select Case PuC276
                            Case "D"
                                If fun_prn電子發票_USBPOS(reStr, Whid, 1, printUser, str銷售單號, sMsg) = False Then
                                    Err().Description = sMsg
                                    Err.Raise(1)
                                End If
                            Case "B", "C", "Z"

                                Dim intType As Integer = 4
                                Select Case Fun_Days.PuC324
                                    Case "A"
                                        intType = 2
                                    Case "C"
                                        intType = 3
                                    Case Else
                                        intType = 4
                                End Select

                                If fun_prn電子發票(False, reStr, Whid, intType, printUser, str銷售單號, sMsg) = False Then
                                    Err().Description = "發票已開立成功!!" & vbCrLf2 & "列印發票異常,請補印即可."
                                    Err.Raise(1)
                                End If

                        End Select
                    End If
                End If
                ' GY is set before Close, and Return True still runs after Close.
                GY = True
                Me.Close()
                Return True
            Else
                ' If fun電子發票_作廢 returns False, control falls through to the final Return True with
                ' the form open.
                If fun電子發票_作廢() = True Then
                    Dim rs As String = ""
                    Call fun_DelTBB012(AdoConn1, "V", str銷售單號, "A", rs)
                    GY = True : MsgBox_fw("發票已作廢")
                    Me.Close()
                    Return True
                End If
            End If
        Catch ex As Exception
            MsgBox_fw(Err().Description)
            Return False
        Finally
            sub_FormLoadMose(False)
            lblmsg.Visible = False
            Application.DoEvents()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Follows open_電子發票 step for step, with these differences: type code 6 is passed, kind H posts
    ''' pub_tax_V, the mail format depends on the buyer ID text, and the print route comes from
    ''' PuC417 (no buyer ID) or PuC418 (with a buyer ID) instead of PuC276/PuC324.
    ''' </summary>
    Private Function open_電子發票_光貿(ByVal Whid As String) As Boolean
        Dim sMsg As String = ""
        Dim reStr As String = ""
        sub_FormLoadMose(True)
        If myDataFlag = "1" Then
            lblmsg.Text = "光貿電子發票開立中..."
        Else
            lblmsg.Text = "光貿電子發票作廢中..."
        End If
        lblmsg.Visible = True
        Application.DoEvents()
        Try
            If str銷售單號.Trim = "" Then Return True
            If CDBL_X(lbltotal.Text.Trim) = 0 Then
                Err().Description = fw("銷售總額為0，無法開立")
                Err.Raise(1)
            End If
            Dim iTrnSec As Integer = 0
            If myDataFlag = "1" Then
                If txtC03.Text.Trim <> "" Then
                    If fun_chack_isRocInvoice(txtC03.Text.Trim, sMsg) = False Then
                        Err().Description = fw(sMsg)
                        Err.Raise(1)
                    Else
                        CheckBoxprnList.Checked = True
                    End If
                End If

                If CheckBoxMail.Checked Then
                    If fun_chack_SalesOrder_InvMail(str銷售單號, sMsg) = False Then
                        Err().Description = fw(sMsg)
                        Err.Raise(1)
                    End If
                End If

                Dim cc As String = ""
                Dim Whid1 As String = Whid

                Select Case my載具分類
                    Case "6", "3"
                        If funCheckInfo_電子發票_光貿(Whid1, sMsg, True) = False Then cc = sMsg
                    Case Else
                        If funCheckInfo_電子發票_光貿(Whid1, sMsg, CheckBoxMail.Checked) = False Then cc = sMsg
                End Select
                If cc.Trim = "" Then
                    If txtC03.Text.Trim <> "" Then
                        If txtC03.Text.Length <> 8 Then
                            cc = "買方【統一編號】請輸入8碼."
                        End If
                    End If
                End If
                If cc <> "" Then Err().Description = cc : Err.Raise(1)
                Dim PrintStr As String = ""
                If funInvoice_電子發票_光貿(iTrnSec, Whid, 6, reStr, PrintStr) = False Then
                    Exit Try
                End If
                If PuC111 = "H" Then
                    pub_tax_V(AdoConn1, PrintStr, str銷售單號, "(儲值存入發票)銷售單號")
                End If
                Dim printUser As Boolean = False
                If CheckBoxprnList.Checked = True Then printUser = True
                If my載具numeric.Trim = "" Then
                    If CheckBoxMail.Checked = True Then '寄送
                        ' This block is empty and has no effect.
                        If txtC03.Text.Trim = "" Then

                        End If
                        Dim invType As Integer = fun_電子發票mail格式_光貿(txtC03.Text)
                        If fun_create_電子發票Pdf_光貿(reStr, Whid, invType, str銷售單號, sMsg) = False Then
                            Err().Description = "發票已開立成功!!" & vbCrLf2 & "寄送發票異常,請補寄即可."
                            Err.Raise(1)
                        Else
                            If fun_SalesMail(str銷售單號, reStr, sMsg) = False Then
                                Err().Description = sMsg
                                Err.Raise(1)
                            End If
                        End If
                    ElseIf txtC03.Text.Trim = "" Then


                        ' PuC417 "B" selects the USB POS print. Any other value is converted by
                        ' CINT_X and used as the print type, so "2" gives 2.
                        If PuC417 = "B" Then
                            If fun_prn電子發票_USBPOS_光貿(reStr, Whid, 1, printUser, str銷售單號, sMsg) = False Then
                                Err().Description = "發票已開立成功!!" & vbCrLf2 & "列印發票異常,請補印即可."
                                Err.Raise(1)
                            End If
                        Else
                            If fun_prn電子發票_光貿(False, reStr, Whid, CINT_X(PuC417), str銷售單號, sMsg) = False Then
                                Err().Description = "發票已開立成功!!" & vbCrLf2 & "列印發票異常,請補印即可."
                                Err.Raise(1)
                            End If
                        End If

                    Else
                        ' With a buyer ID, the USB POS print gets printUser forced to True,
                        ' ignoring CheckBoxprnList.
                        If PuC418 = "B" Then
                            If fun_prn電子發票_USBPOS_光貿(reStr, Whid, 1, True, str銷售單號, sMsg) = False Then
                                Err().Description = "發票已開立成功!!" & vbCrLf2 & "列印發票異常,請補印即可."
                                Err.Raise(1)
                            End If
                        Else
                            If fun_prn電子發票_光貿(False, reStr, Whid, CINT_X(PuC418), str銷售單號, sMsg) = False Then
                                Err().Description = "發票已開立成功!!" & vbCrLf2 & "列印發票異常,請補印即可."
                                Err.Raise(1)
                            End If
                        End If

                    End If
                End If
                GY = True
                Me.Close()
                Return True
            Else
                If fun電子發票_作廢_光貿() = True Then
                    Dim rs As String = ""
                    Call fun_DelTBB012(AdoConn1, "V", str銷售單號, "A", rs)
                    GY = True : MsgBox_fw("發票已作廢")
                    Me.Close()
                    Return True
                End If
            End If
        Catch ex As Exception
            MsgBox_fw(Err().Description)
            Return False
        Finally
            sub_FormLoadMose(False)
            lblmsg.Visible = False
            Application.DoEvents()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Requires the three-part printer setting PuC73 before anything else. fun_PrnInvoice then
    ''' supplies iTrnSec; 0 stops without a message, and any other value goes to funInvoice with
    ''' type code 3.
    ''' </summary>
    Private Sub open_3(ByVal Whid As String)
        If PuC73.Trim = "" Then
            MsgBox_fw("未設立三聯發票機，無法開立" & strNewLine2 & "請至上方功能列【發票機設定】設定")
            Exit Sub
        End If

        If str銷售單號.Trim = "" Then Exit Sub
        If lbltotal.Text.Trim = 0 Then MsgBox_fw("銷售總額為0，無法開立") : Exit Sub

        Dim iTrnSec As Integer = 0
        If myDataFlag = "1" Then
            Dim cc As String
            cc = ""
            cc = funCheckInfo(Whid)
            If cc <> "" Then MsgBox_fw(cc) : Exit Sub
            iTrnSec = fun_PrnInvoice(str銷售單號.Trim, bPOS)
            If iTrnSec <> 0 Then
                Dim reStr As String
                reStr = ""
                If funInvoice(iTrnSec, 3, reStr, Whid) Then
                    pub_tax_V(AdoConn1, reStr, str銷售單號, "(儲值存入發票)銷售單號")
                    GY = True
                    Me.Close()
                    Exit Sub
                End If
            End If
        Else
            If funInvoiceX() = True Then
                Dim rs As String = ""
                Call fun_DelTBB012(AdoConn1, "V", str銷售單號, "A", rs)
                GY = True : MsgBox_fw("發票已作廢")
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles btn3IV.Click. A Nothing result from the C43 lookup becomes an empty Whid.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btn3IV.Click
        Dim SqlStr As String
        SqlStr = "" : SqlStr = String.Format(" select C43 from TBB009 where A01={0}", SqlInsert(str銷售單號))
        Dim VIP_ID As String
        VIP_ID = AdoConn1.GetData(AdoConn1, SqlStr)
        If VIP_ID Is Nothing Then VIP_ID = ""
        If myDataFlag = "1" Then
            ' A PuC111 value not listed here does nothing.
            Select Case PuC111
                Case "A"
                    open_2(VIP_ID)
                Case "B"
                    open_3(VIP_ID)
                Case "C"
                    open_h(VIP_ID)
                Case "F", "E"
                    open_電子發票(VIP_ID)
                Case "H"
                    open_電子發票_光貿(VIP_ID)
            End Select
        Else
            ' Voiding looks up the active invoice (C10='Y') joined to its detail rows with C01='C'
            ' for this order.
            Dim rsDt As New DataTable
            Dim errMsg As String = ""
            SqlStr = " select a.* from TBINVO a,TBINVOD b "
            SqlStr &= " where a.A01=b.A01 and a.C10='Y' "
            SqlStr &= " and b.C01='C'"
            SqlStr &= " and a.C17=" & SqlInsert(str銷售單號)
            rsDt = AdoConn1.GetDataTable(AdoConn1, SqlStr, errMsg)
            ' No matching row means the invoice is already void. Err.Raise throws out of this
            ' handler, since it has no Try.
            If rsDt.Rows.Count <= 0 Then
                Err().Description = "發票資料已作廢."
                Err.Raise(1)
                Exit Sub
            End If
            ' C16 of the first row picks the routine. The codes 0, 3, 5 and 6 match the type codes
            ' that open_h, open_3, open_電子發票 and open_電子發票_光貿 pass when issuing, and any other
            ' value falls back to open_h. For example, C16 = 5 calls open_電子発票, which voids
            ' through fun電子發票_作廢.
            Dim iC16 As Double = CDBL_X(rsDt.Rows(0)("C16"))
            If iC16 = 0 Then
                open_h(VIP_ID)
            ElseIf iC16 = 2 Then
                open_2(VIP_ID)
            ElseIf iC16 = 3 Then
                open_3(VIP_ID)
            ElseIf iC16 = 5 Then
                open_電子發票(VIP_ID)
            ElseIf iC16 = 6 Then
                open_電子發票_光貿(VIP_ID)
            Else
                open_h(VIP_ID)
            End If
        End If
    End Sub
End Class
