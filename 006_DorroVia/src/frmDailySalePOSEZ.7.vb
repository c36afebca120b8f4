' Implements part of the daily-sale POS form: item count, payment-method selection, the customer
' displays, coupon and points discounts, and context help. LabelC46 and pay_text hold the chosen
' payment method. prisub_Multiplepayment copies the amount in TxtC37 onto the matching row of
' mydtAR before the payment-detail dialog opens. show_lcd fills the second-screen form and the
' pole display, then re-arms Timerlcd so show_lcd_first runs once after the delay. On success, the
' coupon and points handlers end with SamMoney(True, True, True, True) so that totals are
' recomputed from the changed fields.
Imports CPOSPrinterLib
Imports EZTDLL.clsIniTool

Imports System.Security.Cryptography

Imports ShopeeSDK.Model
Imports ShopeeSDK.Repository
Imports ShopeeSDK.Utils
Imports EZTSlogic.Fun_App7
Imports JalraVik.JsonObject
Partial Public Class frmDailySalePOSEZ
    Inherits Form

    ''' <summary>
    ''' Lowers the quantity in ButtonCOUNT by one but never below 1: "3" becomes 2, and "1" stays 1.
    ''' Afterwards the input box is cleared and refocused so the next scan goes to it.
    ''' </summary>
    Private Sub ButtonCUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCUT.Click
        If CDBL_X(ButtonCOUNT.Text) > 1 Then
            ButtonCOUNT.Text = CINT_X(CDBL_X(ButtonCOUNT.Text) - 1)
        End If
        TxtIn.Text = ""
        TxtIn.Focus()

    End Sub

    Private Sub ButtonCOUNT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCOUNT.Click

    End Sub

    Private Sub btnClosePan_Click(sender As Object, e As EventArgs) Handles btnClosePan.Click
        panKey.Visible = False
    End Sub

    Private Sub btnInput_Click(sender As Object, e As EventArgs) Handles btnInput.Click
        panKey.Visible = False
    End Sub

    Private Sub LinkLabC53_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabC53.LinkClicked

        ' Removes the coupon tag from the remark text, in either of its two prefix variants. The
        ' amount is rebuilt as it would appear in the tag, without thousands separators: a TxtC35
        ' of "1,000" matches the text "<prefix> 1000】".
        txtC03.Text = txtC03.Text.Replace(pub_折價券 + " " + TxtC35.Text.Trim().Replace(",", "") + "】", "")
        txtC03.Text = txtC03.Text.Replace(pub_折價券def + " " + TxtC35.Text.Trim().Replace(",", "") + "】", "")
        ' Clears the coupon fields before recalculating, so that SamMoney no longer sees a coupon
        ' discount.
        TxtC53.Text = ""
        TxtC35.Text = "0"
        SamMoney(True, True, True, True)

    End Sub
    ''' <summary>
    ''' Rebuilds the amount column of the payment table mydtAR for the single payment method in
    ''' LabelC46. The matching row gets the amount from TxtC37 in C01, and every other row gets "0".
    ''' C02 is forced to "Y" for 00001 and "N" for 00003. For other codes, C02 follows CheckBoxPAY1.
    ''' </summary>
    Private Sub prisub_Multiplepayment()

        ' An empty method code is treated as 00003, so a row is always selected. Note that this
        ' writes the default back into the label.
        If LabelC46.Text = "" Then
            LabelC46.Text = "00003"
        End If

        For lngx = 0 To mydtAR.Rows.Count - 1
            Select Case LabelC46.Text
                Case "00001"
                    ' For 00001 and 00003 the A03 value is compared untrimmed, while the Case Else
                    ' branch trims both sides before comparing.
                    If mydtAR.Rows(lngx).Item("A03") = "00001" Then
                        mydtAR.Rows(lngx).Item("C01") = TxtC37.Text
                        mydtAR.Rows(lngx).Item("C02") = "Y"
                    Else
                        mydtAR.Rows(lngx).Item("C01") = "0"
                    End If
                Case "00003"
                    If mydtAR.Rows(lngx).Item("A03") = "00003" Then
                        mydtAR.Rows(lngx).Item("C01") = TxtC37.Text
                        mydtAR.Rows(lngx).Item("C02") = "N"
                    Else
                        mydtAR.Rows(lngx).Item("C01") = "0"
                    End If

                ' VB does not fall through between cases, so 00000 leaves mydtAR untouched. Only
                ' 00004 zeros every row.
                Case "00000"
                Case "00004"
                    mydtAR.Rows(lngx).Item("C01") = "0"
                Case Else
                    If Trim(mydtAR.Rows(lngx).Item("A03")) = Trim(LabelC46.Text) Then
                        mydtAR.Rows(lngx).Item("C01") = TxtC37.Text
                        If CheckBoxPAY1.Checked = True Then
                            mydtAR.Rows(lngx).Item("C02") = "Y"
                        Else
                            mydtAR.Rows(lngx).Item("C02") = "N"
                        End If
                    Else
                        mydtAR.Rows(lngx).Item("C01") = "0"
                    End If
            End Select
        Next
    End Sub
    ''' <summary>
    ''' When myDataFlag is "0", the dialog receives mydtAR as it stands with True. Otherwise the
    ''' table is first rebuilt from the current single method and amount, and the dialog is passed
    ''' False.
    ''' </summary>
    Private Sub LabC13_00000_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LabC13_00000.LinkClicked

        If myDataFlag = "0" Then
            Dim dt1 As New frmDailySaleRec()
            dt1.Owner = Me
            dt1.gHelp(mydtAR, True, TxtC37.Text)
        Else

            prisub_Multiplepayment()

            Dim dt1 As New frmDailySaleRec()
            dt1.Owner = Me
            dt1.gHelp(mydtAR, False, TxtC37.Text)
        End If

    End Sub

    Private Sub LabelC46_TextChanged(sender As Object, e As EventArgs) Handles LabelC46.TextChanged
        ' LabelPAYU text is kept only while the method code is 00000. Any other code clears it.
        If LabelC46.Text <> "00000" Then
            LabelPAYU.Text = ""
        End If
    End Sub

    Private Sub Timerlcd_Tick(sender As Object, e As EventArgs) Handles Timerlcd.Tick
        ' Turning the timer off first makes the tick one-shot. The error text from show_lcd_first
        ' is discarded.
        Timerlcd.Enabled = False
        Dim err As String = ""
        show_lcd_first(err)
    End Sub
    ''' <summary>
    ''' Formats one "label: amount" line for the display and returns an empty string for a zero
    ''' amount, so that the line is dropped. With left1 the line is left as is, for example ("Cash",
    ''' "120") gives "Cash: 120". Otherwise the line is passed through Fun_Print.PrnStr with
    ''' ItemColPur.
    ''' </summary>
    Private Function lcd2_money(ByVal str1 As String, ByVal str2 As String, Optional ByVal left1 As Boolean = True) As String
        If CDBL_X(str2) = 0 Then Return ""
        If left1 Then
            Return str1 + ": " + str2
        Else
            Return Fun_Print.PrnStr(ItemColPur, str1 + ": " + str2, True)

        End If

    End Function

    ''' <summary>
    ''' Builds the total line from Txttax3 in the same way. It returns an empty string while the
    ''' total is zero.
    ''' </summary>
    Private Function lcd2_money() As String
        If CDBL_X(Txttax3.Text) = 0 Then Return ""
        Return Fun_Print.PrnStr(ItemColPur, fw("總計: ") + Txttax3.Text, True)

    End Function

    Private Function lcd1_money(ByVal str1 As String, ByVal str2 As String) As String
        If CDBL_X(str2) = 0 Then Return ""
        Return str1 + ": " + str2
    End Function
    ''' <summary>
    ''' When PuC316 is "A", builds three texts for the second-screen form: the lcd lines, a greeting
    ''' or customer block, and the item list. It then sends lcd1 and lcd2 to the pole display when
    ''' PuC231 is "A".
    ''' </summary>
    Private Sub show_lcd()
        If PuC316 = "A" Then
            Dim jServer1 As String = ""
            ' If lcd2 already carries the total label, only lcd1 is shown, because the total
            ' appears in the customer block below.
            If InStr(lcd2, fw("總計")) <> 0 Then
                jServer1 = lcd1
            Else
                jServer1 = lcd1 + strNewLine + lcd2
            End If

            Dim jServer2 As String = ""
            ' Without a customer name the greeting text is used. The tax ID and amount lines are
            ' added only when they have content.
            If TxtC04L.Text.Trim = "" Then
                jServer2 = fw("您好")
            Else
                jServer2 = TxtC04L.Text
            End If
            If TxtC45.Text.Trim <> "" Then
                jServer2 = jServer2 + strNewLine + fw("統一編號：") + TxtC45.Text
            End If
            If CDBL_X(Txttax3.Text) <> 0 Then
                jServer2 = jServer2 + strNewLine + fw("消費金額：") + Txttax3.Text
            End If
            Dim txtC03_str As String = ""

            Dim cnt As Integer = 0
            Dim cnt2 As Integer = 0
            Dim jServer44 As String = ""
            ' Item lines are built only when the first row of the table has a name, checked on
            ' column 3 of mydt3 and column 2 of mydt2. Each line is "name  ×qty  $amount", with
            ' columns 4 and 7 of mydt3, and columns 17 and 4 of mydt2.
            If mydt3.Rows.Count > 0 Then
                If Not mydt3.Rows(0).Item(3).ToString.Trim = "" Then
                    For ii As Integer = 0 To mydt3.Rows.Count - 1

                        jServer44 = mydt3.Rows(ii).Item(3).ToString.Trim & "  ×"
                        jServer44 = jServer44 + FormatRound(mydt3.Rows(ii).Item(4), False, False)
                        jServer44 = jServer44 + "  $" + FormatRound(mydt3.Rows(ii).Item(7), False, False)
                        txtC03_str = txtC03_str + jServer44
                        txtC03_str = txtC03_str + strNewLine
                        cnt = cnt + 1
                    Next
                End If
            End If

            If mydt2.Rows.Count > 0 Then
                If Not mydt2.Rows(0).Item(2).ToString.Trim = "" Then
                    For ii As Integer = 0 To mydt2.Rows.Count - 1
                        jServer44 = mydt2.Rows(ii).Item(2).ToString.Trim & "  ×"
                        jServer44 = jServer44 + FormatRound(mydt2.Rows(ii).Item(17), False, False)
                        jServer44 = jServer44 + "  $" + FormatRound(mydt2.Rows(ii).Item(4), False, False)
                        txtC03_str = txtC03_str + jServer44
                        txtC03_str = txtC03_str + strNewLine
                        cnt2 = cnt2 + 1


                    Next
                End If

            End If
            ' Appends a count footer when any line was written. For example, two mydt3 rows and
            ' one mydt2 row give " ----- 共 3 項".
            If txtC03_str.Length > 1 Then
                txtC03_str = txtC03_str + fw(" ----- 共 ") + (cnt2 + cnt).ToString + fw(" 項")
            End If

            ' Outside mode "A", the text goes to the second screen owned by the opening form. This
            ' happens only when that owner is frmDailySalePOSEZOpen, matched by its Name.
            ' Otherwise nothing is shown there.
            If Pos_mode <> "A" Then
                If Not Owner Is Nothing Then
                    If Owner.Name = "frmDailySalePOSEZOpen" Then
                        CType(Owner, frmDailySalePOSEZOpen).frmtwoscreen1.TextBoxcus.Text = jServer1
                        CType(Owner, frmDailySalePOSEZOpen).frmtwoscreen1.TextBoxall.Text = jServer2
                        CType(Owner, frmDailySalePOSEZOpen).frmtwoscreen1.txtC03.Text = txtC03_str
                        ' Focusing the box and putting the caret at the end makes ScrollToCaret
                        ' show the newest item line.
                        CType(Owner, frmDailySalePOSEZOpen).frmtwoscreen1.txtC03.Focus()
                        CType(Owner, frmDailySalePOSEZOpen).frmtwoscreen1.txtC03.SelectionStart = frmtwoscreen1.txtC03.Text.Trim().Length
                        CType(Owner, frmDailySalePOSEZOpen).frmtwoscreen1.txtC03.ScrollToCaret()

                    End If

                End If
            Else
                frmtwoscreen1.TextBoxcus.Text = jServer1
                frmtwoscreen1.TextBoxall.Text = jServer2
                frmtwoscreen1.txtC03.Text = txtC03_str
                frmtwoscreen1.txtC03.Focus()
                frmtwoscreen1.txtC03.SelectionStart = frmtwoscreen1.txtC03.Text.Trim().Length
                frmtwoscreen1.txtC03.ScrollToCaret()

            End If
        End If


        If PuC231 = "A" Then
            Dim er As String = ""
            POSLCD_PRINT(er, lcd1, lcd2)
            ' On a display error the message is shown and the sub exits before Timerlcd is
            ' re-armed, so show_lcd_first will not follow.
            If er <> "" Then
                MsgBox_fw("客戶顯示器錯誤" + vbCrLf2 + er + strNewLine2 + "如未使用客戶顯示器，" + strNewLine2 + "請至【主畫面】【設定】【列印、硬體設備】" + strNewLine2 + "顧客顯示器設定為【不使用】", , "")
                Exit Sub
            End If
            Timerlcd.Enabled = False
            ' The delay before Timerlcd_Tick comes from PuC176 in seconds, for example "10" gives
            ' 10000 ms. A zero value falls back to 30000 ms. Disabling the timer before setting
            ' the interval restarts the countdown.
            If CDBL_X(PuC176) = 0 Then
                Timerlcd.Interval = 30000
            Else
                Timerlcd.Interval = CInt(PuC176) * 1000

            End If
            Timerlcd.Enabled = True
        End If

    End Sub

    Private Sub TimerTICK_Tick(sender As Object, e As EventArgs) Handles TimerTICK.Tick
        ' One-shot: the tick hides LabelTICK and stops the timer.
        TimerTICK.Enabled = False
        LabelTICK.Visible = False
    End Sub

#Region "備註處理"


    Private Sub 備註ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 備註ToolStripMenuItem.Click
        ' Shows the remark keypad panel over the rbAR button and puts the cursor in the remark
        ' box.
        panKey.Visible = True
        panKey.Location = rbAR.Location
        txtC03.Focus()
    End Sub

#End Region

    Private Sub btnCloseLN_Click(sender As Object, e As EventArgs) Handles btnCloseLN.Click
        Paneldoor.Visible = False

    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs)
        rbCash_Click(rbCard, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Adds a balancing line for the given difference to the item table mydt2. The loop keeps the
    ''' last index whose item code (column 1) is blank, so at most one blank row, the last one, is
    ''' removed before the new row is appended.
    ''' </summary>
    Private Sub Sub_InsertG1(ByVal by差額 As Decimal)
        '將差額寫入
        Dim i1 As Int16 = -1
        Dim dr4 As DataRow
        For ix As Integer = 0 To mydt2.Rows.Count - 1
            If mydt2.Rows(ix).Item(1).ToString.Trim = "" Then
                i1 = ix
            End If
        Next
        If i1 >= 0 Then
            mydt2.Rows.RemoveAt(i1)
        End If
        dr4 = mydt2.NewRow
        dr4("G1D") = "DL"
        dr4("C01") = PuPOS差額項目
        dr4("C01Name") = PuPOS差額項目名稱
        ' The difference is stored as cost, price and DefAmt alike, with tax type taken from the
        ' current ComboC05 selection.
        dr4("C02") = by差額
        dr4("C03") = by差額   '售價
        dr4("C07") = 100      '數量
        dr4("C09") = ""      '貨號
        dr4("C10") = ""      '類別
        dr4("C15") = ""
        dr4("C17") = ""      '付款C.Flag
        dr4("C04") = ComboC05.SelectedValue      '稅別
        dr4("C04Name") = ComboC05.Text      '稅別
        dr4("C18") = ""
        dr4("C19") = ""      '保留
        dr4("C20") = ctime4(0, "")  '填單員
        dr4("C21") = 0         '預收留號
        dr4("C22") = 1         '筆數
        dr4("C23") = 0         '使用過
        dr4("A03") = 0         '付款方式
        dr4("G1Flag") = ""
        dr4("DefAmt") = by差額
        dr4("kindid") = "G"
        ' Inserting at Rows.Count places the row at the end.
        mydt2.Rows.InsertAt(dr4, mydt2.Rows.Count)
    End Sub

    Private Sub QRCODE_Click(sender As Object, e As EventArgs) Handles Button5.Click

        ' Each of the four payment buttons first requires items via ck_item. It then sets pay_text
        ' to the code that the checkout reads: Q, T1, T4 or T3. It also updates the prompt and
        ' closes the Paneldoor panel.
        If ck_item() = False Then
            funMsgbox("請先輸入購買項目")
            Exit Sub
        Else
            lblItem.Text = fw("使用【QRCODE】支付，請刷條碼")
            pay_text = "Q"
            Paneldoor.Visible = False
            ' Only the QR path refocuses TxtIn, because the code is scanned into that box.
            TxtIn.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub UPAY_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If ck_item() = False Then
            funMsgbox("請先輸入購買項目")
            Exit Sub
        Else
            lblItem.Text = fw("使用【悠遊卡】支付，請按右側按鈕結帳")
            pay_text = "T1"
            Paneldoor.Visible = False
            Exit Sub
        End If

    End Sub

    Private Sub iCash_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If ck_item() = False Then
            funMsgbox("請先輸入購買項目")
            Exit Sub
        Else
            lblItem.Text = fw("使用【iCash】支付，請按右側按鈕結帳")
            pay_text = "T4"
            Paneldoor.Visible = False
            Exit Sub
        End If

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        If ck_item() = False Then
            funMsgbox("請先輸入購買項目")
            Exit Sub
        Else
            lblItem.Text = fw("使用【iPASS】支付，請按右側按鈕結帳")
            pay_text = "T3"
            Paneldoor.Visible = False
            Exit Sub
        End If

    End Sub

    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        ' Hides the employee-card message. sub_EmpCard arms this timer for 1500 ms.
        Timer3.Enabled = False
        LabelEmpLoad.Visible = False
        LabelEmpLoad.Text = ""

    End Sub

    Private Sub rbPCode_MouseClick(sender As Object, e As MouseEventArgs) Handles rbPCode.MouseClick

        ' Clicking rbPCode cancels a pending QR-code payment choice.
        If pay_text = "Q" Then
            pay_text = ""
        End If

    End Sub


    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim frmx As New frmCCardSetD()
        frmx.Owner = Me
        frmx.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each help menu item opens frmHelp on its own topic key.
    ''' </summary>
    Private Sub 交接班ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 交接班ToolStripMenuItem1.Click
        frmHelp.gHelp("P-00")
    End Sub

    Private Sub 如何使用POSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 如何使用POSToolStripMenuItem.Click
        frmHelp.gHelp("P-01")
    End Sub

    Private Sub POS設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles POS設定ToolStripMenuItem.Click
        frmHelp.gHelp("P-03")
    End Sub

    Private Sub 常用備註ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 常用備註ToolStripMenuItem.Click
        frmHelp.gHelp("P-06")
    End Sub

    Private Sub 服務備註ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 服務備註ToolStripMenuItem.Click
        frmHelp.gHelp("P-05")
    End Sub

    Private Sub 錢箱ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 錢箱ToolStripMenuItem1.Click
        frmHelp.gHelp("P-07")
    End Sub

    Private Sub 顧客顯示器ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 顧客顯示器ToolStripMenuItem.Click
        frmHelp.gHelp("P-09")

    End Sub

    Private Sub 磅秤ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 磅秤ToolStripMenuItem.Click
        frmHelp.gHelp("N27")
    End Sub
    Private Sub 位置設定ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 位置設定ToolStripMenuItem1.Click
        frmHelp.gHelp("P-04")
    End Sub

    Private Sub 位置教學打單ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 位置教學打單ToolStripMenuItem.Click
        frmHelp.gHelp("P-02")
    End Sub

    Private Sub 位置教學換位ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 位置教學換位ToolStripMenuItem.Click
        frmHelp.gHelp("P-02-1")
    End Sub

    Private Sub 位置教學拆位ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 位置教學拆位ToolStripMenuItem.Click
        frmHelp.gHelp("P-02-2")
    End Sub

    Private Sub 位置教學併位ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 位置教學併位ToolStripMenuItem.Click
        frmHelp.gHelp("P-02-3")

    End Sub

    Private Sub 位置教學保留ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 位置教學保留ToolStripMenuItem.Click
        frmHelp.gHelp("P-02-4")

    End Sub

    Private Sub 消費時間限制ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 消費時間限制ToolStripMenuItem.Click
        frmHelp.gHelp("P-02-5")
    End Sub

    Private Sub 提醒ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 提醒ToolStripMenuItem1.Click
        frmHelp.gHelp("P-02-6")
    End Sub


    ''' <summary>
    ''' Right-clicking any listed control opens the prnPOSset1 panel with kind "C", the control's
    ''' caption with line breaks removed, and its Name. sender is used late-bound, so every listed
    ''' control must expose Text and Name.
    ''' </summary>
    Private Sub btnEmp_MouseDown(sender As Object, e As MouseEventArgs) Handles btnCust.MouseDown, rbOff.MouseDown, btnCancel.MouseDown, rbPID.MouseDown, btnPay.MouseDown, rbPCode.MouseDown, btnChange.MouseDown, btnEmp.MouseDown, rbSend.MouseDown, rbSID.MouseDown, btSN.MouseDown, rbStoreAdd.MouseDown, rbCash.MouseDown, rbTID.MouseDown, rbTpay.MouseDown, rbStore.MouseDown, rbCard.MouseDown, rbTax.MouseDown, rbAR.MouseDown, rbCid.MouseDown, ButtonCKPS.MouseDown, Button1.MouseDown, Btnpay2.MouseDown, 設定ToolStripMenuItem.MouseDown, 教學ToolStripMenuItem.MouseDown, 原始銷售單據ToolStripMenuItem.MouseDown, ButtonRT.MouseDown, ButtonRT2.MouseDown, rbTime.MouseDown, PictureBox1.MouseDown, 進出貨分析ToolStripMenuItem.MouseDown, ButtonMBOX.MouseDown, CheckBoxS2.MouseDown, btnC48.MouseDown, RBComp.MouseDown, rbPay.MouseDown, ButtonHW.MouseDown, rbPS1.MouseDown, LinkLabC53.MouseDown, LabC13_00000.MouseDown, 原始銷退單據ToolStripMenuItem1.MouseDown, Btnpay2_2.MouseDown, LinkTax3.MouseDown, 保留ToolStripMenuItem.MouseDown, ButtonADD.MouseDown, ButtonCUT.MouseDown, ButtonCOUNT.MouseDown, 櫃台支出ToolStripMenuItem.MouseDown, 交接班ToolStripMenuItem.MouseDown, 其他收入ToolStripMenuItem.MouseDown, Btnpay2_3.MouseDown, 備註ToolStripMenuItem.MouseDown, Button3.MouseDown, Button5.MouseDown, Button4.MouseDown, Button2.MouseDown


        If e.Button = Windows.Forms.MouseButtons.Right Then
            prnPOSset1.LabelKINDID.Text = "C"
            prnPOSset1.LabelCtrName.Text = Replace(sender.Text, vbCrLf, "")
            prnPOSset1.LabelCrlID.Text = sender.Name
            prnPOSset1.Visible = True
            ' The handler is called directly because setting Visible to True raises no
            ' VisibleChanged when the panel is already shown. The labels would then not be
            ' reloaded.
            prnPOSset1.prnPOSset_VisibleChanged(prnPOSset1, EventArgs.Empty)
        End If

    End Sub
    ''' <summary>
    ''' Runs only when PuC764 is "A" and TxtIn has content. It posts the card reading through
    ''' fun_EmpCardin and shows the outcome in LabelEmpLoad for 1.5 s.
    ''' </summary>
    Private Sub sub_EmpCard()
        If PuC764 = "A" And TxtIn.Text.Trim.Length > 0 Then
            Dim er As String = ""
            Dim xa As String = ""
            xa = fun_EmpCardin(AdoConn1, TxtIn.Text.Trim, er)
            If er <> "" Then
                LabelEmpLoad.Text = fw("刷卡失敗 原因:" + er)

            Else
                LabelEmpLoad.Text = PuWarehouse_Name.Trim + vbCrLf
                ' The result is split on "|" and needs at least four fields. Fields 2 and 3 form
                ' the second line and fields 0 and 1 the last line. Fewer fields throw
                ' IndexOutOfRangeException here.
                LabelEmpLoad.Text += xa.Split("|")(2).Trim + " " + xa.Split("|")(3).Trim + vbCrLf + vbCrLf
                LabelEmpLoad.Text += xa.Split("|")(0).Trim + " " + xa.Split("|")(1).Trim + vbCrLf
                LabelEmpLoad.BackColor = UnLockColor
                ' A sound failure is ignored, so a missing card1.wav does not stop the punch-in.
                Try
                    My.Computer.Audio.Play("card1.wav", AudioPlayMode.Background)
                Catch ex As Exception

                End Try
            End If
            LabelEmpLoad.Width = 250
            LabelEmpLoad.Height = 120
            LabelEmpLoad.Location = LabelCOK.Location
            LabelEmpLoad.Visible = True
            Timer3.Enabled = True
            Timer3.Interval = 1500
            Timer3.Start()
        Else
            Exit Sub
        End If

    End Sub
    Private Sub frmDailySalePOSEZ_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Each time the form becomes visible, invoice and UI state are refreshed.
        If Me.Visible = True Then
            invoioce_vis()
            last_ui_ch()
        End If

    End Sub
    ''' <summary>
    ''' When PuC246 names a fixed payment method, the form is locked to it. LabelC46 and LabelC37
    ''' get its code and name, CheckBoxPAY1 gets its default, and the other payment buttons are
    ''' disabled and blanked. An empty PuC246 leaves the form unchanged.
    ''' </summary>
    Private Sub only_payone()

        If PuC246 <> "" Then
            If PuC246 <> "00001" And PuC246 <> "00002" And PuC246 <> "00003" Then
                LabelC46.Text = PuC246
                LabelC37.Text = get_payname(AdoConn1, PuC246)
                rbCard.Text = LabelC37.Text
                rbCard.Tag = PuC246
                ' For a custom method, CheckBoxPAY1 follows column C02 of its TBB009AC row. Single
                ' quotes in the code are doubled before being put into the SQL text.
                If Fun_Days.Fun_GetData(AdoConn1, "select C02 from TBB009AC where A01='" + PuC246.Trim.Replace("'", "''") + "'") = "Y" Then
                    CheckBoxPAY1.Checked = True
                Else
                    CheckBoxPAY1.Checked = False
                End If
                rbCash.Enabled = False
                rbCash.Text = ""

            ElseIf PuC246 = "00001" Then
                LabelC46.Text = "00001"
                LabelC37.Text = fw("現金付清")
                CheckBoxPAY1.Checked = True
                rbCash.Enabled = True
                rbCash.Text = "現金付款"
            ElseIf PuC246 = "00002" Then
                LabelC46.Text = "00002"
                LabelC37.Text = fw("信用卡")
                CheckBoxPAY1.Checked = Pub_PAY00002
                rbCash.Enabled = False
                rbCash.Text = ""
            ElseIf PuC246 = "00003" Then
                LabelC46.Text = "00003"
                LabelC37.Text = fw("應收帳款")
                CheckBoxPAY1.Checked = False
                rbCash.Enabled = False
                rbCash.Text = ""
            End If

            ' rbCard.Text is cleared here even after being set above. Its Tag keeps the method
            ' code.
            rbAR.Enabled = False
            rbCard.Enabled = False
            rbPay.Enabled = False
            rbAR.Text = ""
            rbCard.Text = ""
            rbPay.Text = ""


        End If
    End Sub


    ''' <summary>
    ''' Converts bonus points into a discount. PuC909 is the number of points per unit of money. The
    ''' customer in TxtC04 must be chosen first.
    ''' </summary>
    Private Sub LinkLabC63_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabC70.LinkClicked
        Dim er As String = ""
        Dim chk As String = ""
        If Trim(TxtC04.Text) = "" Then
            er = "抵扣積點，請先選擇顧客，才可抵扣積點"
            funMsgbox(er)
            Exit Sub
        End If

        fun_get紅利積點(TxtC04.Text, TxtC01.Text, False, chk)
        If CDBL_X(chk) = 0 Then
            chk = ""
        End If
        Dim dt2 As New frmNumeric
        Dim reset As String = ""
        Dim kk As String = ""
        If Trim(chk) = "" Then
            er = "(抵扣積點)折抵金額"
        Else
            ' For example, 250 available points with PuC909 = 100 give at most kk = 2, and chk is
            ' lowered to 200, the points that can really be spent.
            kk = Math.Floor((Math.Abs(CINT_X(chk)) / (CINT_X(Fun_Days.PuC909)))).ToString()
            er = "(抵扣積點)可用積點:" + chk + " 可折抵金額:" + kk
            chk = (CINT_X(kk) * CINT_X(Fun_Days.PuC909)) '點數(明細傳入實際扣除點數)
        End If

        dt2.gHelp(reset, True, er, , , , , kk)
        ' The amount typed in frmNumeric is turned back into points, so entering 2 gives 200.
        reset = "" & (Math.Abs(CINT_X(reset)) * CINT_X(Fun_Days.PuC909))
        If CDBL_X(reset) <> 0 Then
            If CDBL_X(reset) < CDBL_X(PuC909) Then
                er = "抵扣積點，不足折抵1元金額。" + vbCrLf2 + "折抵1元所需點數 " + "" & CINT_X(PuC909)
                funMsgbox(er)
                Exit Sub
            End If

            ' Asking for more points than the rounded balance is refused, for example 300 points
            ' when chk is 200.
            If CDBL_X(reset) > CDBL_X(chk) Then
                er = "抵扣積點，積點餘額不足折抵。" + vbCrLf2 + "最大可折抵金額:" + kk
                funMsgbox(er)
                Exit Sub
            End If

        End If
        ' The discount amount in money may not exceed the sale total in Txttax3.
        If ((Math.Abs(CINT_X(Math.Floor(Math.Abs(CINT_X(reset)) / CINT_X(Fun_Days.PuC909)).ToString))) > Convert.ToDouble(Txttax3.Text)) Then
            reset = "0"
            er = "抵扣積點，可折抵金額，不可超過該筆銷售金額!!"
            funMsgbox(er)
            Exit Sub
        End If
        ' txtC70 receives the points consumed, for example 200, and txtC63 the discount amount,
        ' for example 2.
        txtC70.Text = (Math.Floor((Math.Abs(CINT_X(reset)) / CINT_X(Fun_Days.PuC909))) * CINT_X(Fun_Days.PuC909))
        txtC63.Text = Math.Floor((Math.Abs(CINT_X(reset)) / CINT_X(Fun_Days.PuC909))).ToString() ' 點數
        Dim chk9499 As Boolean = False
        ' Every points-discount row (SC09 = 'A') is zeroed, and only the first one then gets the
        ' amount. If no such row exists, a new one is added with the points-discount account.
        For i As Integer = 0 To mydt_折扣費用.Select("SC09='A'").Length - 1
            mydt_折扣費用.Select("SC09='A'")(i)("SC02") = "0" '先重新設定為0
        Next
        For Each rx In mydt_折扣費用.Select("SC09='A'")
            rx("SC02") = CINT_X(txtC63.Text)
            rx("SC08") = "抵扣積點折扣"
            chk9499 = True
            Exit For
        Next
        If chk9499 = False Then
            Dim rx3 As DataRow = mydt_折扣費用.NewRow
            rx3("G2D") = "DL"
            rx3("SC01") = AdoConn1.puAC_Ce_銷貨折扣_抵扣積點
            rx3("C01") = get_會計科目名稱(AdoConn1, AdoConn1.puAC_Ce_銷貨折扣_抵扣積點)
            rx3("SC02") = CINT_X(txtC63.Text)
            rx3("SC08") = "抵扣積點折扣"
            rx3("SC09") = "A"
            mydt_折扣費用.Rows.Add(rx3)

        End If

        Try
            Dim jj As Double = 0
            ' TxtC35 becomes the negated sum of all discount rows, for example rows of 2 and 5
            ' give "-7". On any error, the discount table is cleared and TxtC35 is reset to "0".
            For i As Integer = 0 To mydt_折扣費用.Rows.Count - 1
                jj = jj + CDBL_X(mydt_折扣費用.Rows(i)("SC02"))
            Next
            jj = jj * -1

            TxtC35.Text = jj.ToString
        Catch ex As Exception
            mydt_折扣費用.Clear()
            TxtC35.Text = "0"
        End Try
        SamMoney(True, True, True, True)
    End Sub

End Class
