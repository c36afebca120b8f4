' Maps a programmable key number to a point-of-sale action by looking up its row in the shared key
' table Fun_App.key_tb and acting on that row's type column C02. Type A puts the row's C03 text
' into TxtIn, runs the item-entry routine, refreshes lcd2 and may prompt for weighing. Type B
' passes the C04 text as a single-element command to add_new_2. Type C treats C05 as a control
' name and either invokes that control's handler, checks a radio button, or opens a report or
' maintenance form modally. The outcome goes back through the ByRef msgx, and the shared view's
' RowFilter is narrowed for the lookup and cleared again at the end.
Partial Public Class frmDailySalePOSEZ
    Inherits Form

    ''' <summary>
    ''' msgx is a ByRef result slot. It gets "ok" for a recognised type C target and "nook" for an
    ''' unknown key or unknown C05 name. Types A and B and any other C02 value never assign it, so
    ''' callers that need to tell those cases apart should set it before the call.
    ''' </summary>
    Private Sub key_pro(ByVal keyid As Integer, ByRef msgx As String)
        Dim key_tb1 As New DataTable
        ' The filter compares C01 as text with the key number's string form. For example, keyid 12
        ' gives the filter C01='12', and only rows whose C01 is exactly 12 remain visible. Because
        ' keyid is an Integer, the quoted value holds only digits and at most a leading minus
        ' sign. The filter is applied to the shared key_tb view, so other readers of that view see
        ' it until the reset at the end.
        Fun_App.key_tb.DefaultView.RowFilter = "C01='" & keyid.ToString & "'"
        ' ToTable copies the visible rows into a new DataTable, so key_tb1 keeps its rows after
        ' the shared filter is cleared.
        key_tb1 = Fun_App.key_tb.DefaultView.ToTable
        ' Only the first matching row is read below; if several rows share the same C01 value, the
        ' rest are ignored.
        If key_tb1.Rows.Count > 0 Then
            ' C02 selects the kind of action. Trim lets a padded value such as " A " still match
            ' its case.
            Dim LabC02 As String = key_tb1.Rows(0).Item("C02").ToString.Trim
            ' Values of C02 other than A, B and C match no case, so nothing runs and msgx keeps
            ' whatever the caller passed in.
            Select Case LabC02
                Case "A"
                    ' Type A fills TxtIn with the row's C03 text first, so the text is already in
                    ' place when Sub_輸入商品 is called with AdoConn1 and lcd1.
                    TxtIn.Text = key_tb1.Rows(0).Item("C03").ToString.Trim
                    ' timeout_ starts True and is handed to Sub_輸入商品; the weighing prompt below
                    ' checks its value after that call.
                    Dim timeout_ As Boolean = True
                    Call Sub_輸入商品(AdoConn1, True, lcd1, timeout_)
                    ' lcd2 is recomputed from lcd2_money only after item entry, so it is derived
                    ' from whatever state Sub_輸入商品 leaves behind.
                    lcd2 = lcd2_money()
                    ' The prompt runs only when PuC260 is "A" and timeout_ is still True; VB's And
                    ' evaluates both operands.
                    If PuC260 = "A" And timeout_ = True Then
                        Dim iw As Integer = DataGridView2.CurrentRow.Index
                        ' The prompt embeds the trimmed text of cell 3 of the current grid row. If
                        ' that cell holds X, the message becomes 請將【X】放至磅秤. ButtonCOUNT is then
                        ' marked "1" so the next block skips its own KG1 call.
                        KG1(iw, "請將【" & DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(3).Value.ToString.Trim & "】放至磅秤")
                        ButtonCOUNT.Text = "1"
                    End If
                    ' After this block ButtonCOUNT.Text is always "1". If the prompt above did not
                    ' run and the text was something else, KG1 is called for the current row with
                    ' an empty message before the text is set. If the text was already "1",
                    ' nothing more happens.
                    If ButtonCOUNT.Text = "1" Then
                    Else
                        KG1(DataGridView2.CurrentRow.Index, "")
                        ButtonCOUNT.Text = "1"
                    End If
                Case "B"
                    ' Type B clears TxtIn before the call, so add_new_2 runs with an empty input
                    ' box. It receives the row's C04 text wrapped as a one-element array, plus the
                    ' string "False".
                    TxtIn.Text = ""
                    Dim CmdScn() As String = {key_tb1.Rows(0).Item("C04").ToString.Trim}
                    add_new_2(CmdScn, "False")
                    CmdScn = Nothing
                Case "C"
                    ' Type C: C05 holds a control name. Each case calls that control's event
                    ' handler directly, passing the control itself as sender and EventArgs.Empty.
                    ' Keys are control names, not handler names: btnEmp runs Button3_Click and
                    ' btnCancel runs Button5_Click. Button5, Button3 and Button2 run QRCODE_Click,
                    ' UPAY_Click and iCash_Click.
                    Dim btnid As String = key_tb1.Rows(0).Item("C05").ToString.Trim
                    Select Case btnid
                        Case "btnEmp"
                            ' In handler cases, TxtIn is cleared before the handler runs, so the
                            ' handler sees an empty input box. Each recognised case reports "ok"
                            ' whatever the handler itself did.
                            TxtIn.Text = ""
                            Button3_Click(btnEmp, EventArgs.Empty)
                            msgx = "ok"
                        Case "btSN"
                            TxtIn.Text = ""
                            btSN_Click(btSN, EventArgs.Empty)
                            msgx = "ok"
                        Case "btnC48"
                            TxtIn.Text = ""
                            btnC48_Click(btnC48, EventArgs.Empty)
                            msgx = "ok"
                        Case "rbCid"
                            TxtIn.Text = ""
                            ' Radio cases only set Checked. WinForms raises CheckedChanged only
                            ' when the value actually changes, so a button that is already checked
                            ' triggers nothing further here.
                            rbCid.Checked = True
                            msgx = "ok"
                        Case "btnCust"
                            TxtIn.Text = ""
                            btnCust_Click(btnCust, EventArgs.Empty)
                            msgx = "ok"
                        Case "PictureBox1"
                            TxtIn.Text = ""
                            PictureBox1_Click(PictureBox1, EventArgs.Empty)
                            msgx = "ok"
                        Case "rbTime"
                            TxtIn.Text = ""
                            ' rbTime and the payment options further down all go through the
                            ' single rbCash_Click handler. Those options are rbTax, rbPay, rbAR,
                            ' rbCash, rbCard, rbStore, rbStoreAdd, rbTpay, rbTID and rbPS1. The
                            ' sender argument is the only thing that differs between these calls,
                            ' so which option is acted on rests on how rbCash_Click reads sender.
                            rbCash_Click(rbTime, EventArgs.Empty)
                            msgx = "ok"
                        Case "ButtonRT"
                            TxtIn.Text = ""
                            ButtonRT_Click(ButtonRT, EventArgs.Empty)
                            msgx = "ok"
                        Case "ButtonRT2"
                            TxtIn.Text = ""
                            ButtonRT2_Click(ButtonRT2, EventArgs.Empty)
                            msgx = "ok"
                        Case "rbSend"
                            TxtIn.Text = ""
                            rbSend.Checked = True
                            msgx = "ok"
                        Case "rbOff"
                            TxtIn.Text = ""
                            rbOff.Checked = True
                            msgx = "ok"
                        Case "rbTax"
                            TxtIn.Text = ""
                            rbCash_Click(rbTax, EventArgs.Empty)
                            msgx = "ok"
                        Case "ButtonHW"
                            TxtIn.Text = ""
                            ButtonHW_Click(ButtonHW, EventArgs.Empty)
                            msgx = "ok"
                        Case "rbPCode"
                            TxtIn.Text = ""
                            rbPCode.Checked = True
                            msgx = "ok"
                        Case "rbPID"
                            TxtIn.Text = ""
                            rbPID.Checked = True
                            msgx = "ok"
                        Case "rbSID"
                            TxtIn.Text = ""
                            rbSID.Checked = True
                            msgx = "ok"
                        Case "RBComp"
                            TxtIn.Text = ""
                            RBComp.Checked = True
                            msgx = "ok"
                        Case "rbPay"
                            TxtIn.Text = ""
                            rbCash_Click(rbPay, EventArgs.Empty)
                            msgx = "ok"
                        Case "rbAR"
                            TxtIn.Text = ""
                            rbCash_Click(rbAR, EventArgs.Empty)
                            msgx = "ok"
                        Case "rbCash"
                            TxtIn.Text = ""
                            rbCash_Click(rbCash, EventArgs.Empty)
                            msgx = "ok"
                        Case "rbCard"
                            TxtIn.Text = ""
                            rbCash_Click(rbCard, EventArgs.Empty)
                            msgx = "ok"
                        Case "rbStore"
                            TxtIn.Text = ""
                            rbCash_Click(rbStore, EventArgs.Empty)
                            msgx = "ok"
                        Case "rbStoreAdd"
                            TxtIn.Text = ""
                            rbCash_Click(rbStoreAdd, EventArgs.Empty)
                            msgx = "ok"
                        Case "rbTpay"
                            TxtIn.Text = ""
                            rbCash_Click(rbTpay, EventArgs.Empty)
                            msgx = "ok"
                        Case "rbTID"
                            TxtIn.Text = ""
                            rbCash_Click(rbTID, EventArgs.Empty)
                            msgx = "ok"
                        Case "rbPS1"
                            TxtIn.Text = ""
                            rbCash_Click(rbPS1, EventArgs.Empty)
                            msgx = "ok"
                        Case "btnChange"
                            TxtIn.Text = ""
                            btnChange_Click(btnChange, EventArgs.Empty)
                            msgx = "ok"
                        Case "btnCancel"
                            TxtIn.Text = ""
                            Button5_Click(btnCancel, EventArgs.Empty)
                            msgx = "ok"
                        Case "btnPay"
                            TxtIn.Text = ""
                            btnPay_Click(btnPay, EventArgs.Empty)
                            msgx = "ok"
                        Case "ButtonADD"
                            TxtIn.Text = ""
                            ButtonADD_Click(ButtonADD, EventArgs.Empty)
                            msgx = "ok"
                        Case "ButtonCUT"
                            TxtIn.Text = ""
                            ButtonCUT_Click(ButtonCUT, EventArgs.Empty)
                            msgx = "ok"
                        Case "ButtonCOUNT"
                            TxtIn.Text = ""
                            ' ButtonCOUNT also goes to rbCash_Click rather than to a handler of
                            ' its own name, with ButtonCOUNT as the sender.
                            rbCash_Click(ButtonCOUNT, EventArgs.Empty)
                            msgx = "ok"
                        Case "ButtonCKPS"
                            TxtIn.Text = ""
                            ButtonCKPS_Click(ButtonCKPS, EventArgs.Empty)
                            msgx = "ok"
                        Case "ButtonMBOX"
                            TxtIn.Text = ""
                            ButtonMBOX_Click(ButtonMBOX, EventArgs.Empty)
                            msgx = "ok"
                        Case "Button1"
                            TxtIn.Text = ""
                            Button1_Click(Button1, EventArgs.Empty)
                            msgx = "ok"
                        Case "Btnpay2_3"
                            TxtIn.Text = ""
                            Btnpay2_3_Click(Btnpay2_3, EventArgs.Empty)
                            msgx = "ok"
                        Case "Btnpay2_2"
                            TxtIn.Text = ""
                            Btnpay2_2_Click(Btnpay2_2, EventArgs.Empty)
                            msgx = "ok"
                        Case "Btnpay2"
                            TxtIn.Text = ""
                            Btnpay2_Click(Btnpay2, EventArgs.Empty)
                            msgx = "ok"
                        Case "Button5"
                            TxtIn.Text = ""
                            QRCODE_Click(Button5, EventArgs.Empty)
                            msgx = "ok"
                        Case "Button3"
                            TxtIn.Text = ""
                            UPAY_Click(Button3, EventArgs.Empty)
                            msgx = "ok"
                        Case "Button2"
                            TxtIn.Text = ""
                            iCash_Click(Button2, EventArgs.Empty)
                            msgx = "ok"
                        Case "Button4"
                            TxtIn.Text = ""
                            Button4_Click(Button4, EventArgs.Empty)
                            msgx = "ok"
                        Case "報表StripMenuItem1"
                            TxtIn.Text = ""
                            報表StripMenuItem1_Click(報表StripMenuItem1, EventArgs.Empty)
                            msgx = "ok"
                        Case "原始銷售單據ToolStripMenuItem"
                            TxtIn.Text = ""
                            原始銷售單據ToolStripMenuItem_Click(原始銷售單據ToolStripMenuItem, EventArgs.Empty)
                            msgx = "ok"
                        Case "店取ToolStripMenuItem"
                            TxtIn.Text = ""
                            店取ToolStripMenuItem_Click(店取ToolStripMenuItem, EventArgs.Empty)
                            msgx = "ok"
                        Case "原始銷退單據ToolStripMenuItem1"
                            TxtIn.Text = ""
                            原始銷退單據ToolStripMenuItem1_Click(原始銷退單據ToolStripMenuItem1, EventArgs.Empty)
                            msgx = "ok"
                        Case "進出貨分析ToolStripMenuItem"
                            TxtIn.Text = ""
                            進出貨分析ToolStripMenuItem_Click(進出貨分析ToolStripMenuItem, EventArgs.Empty)
                            msgx = "ok"
                        Case "保留ToolStripMenuItem"
                            TxtIn.Text = ""
                            保留ToolStripMenuItem_Click(保留ToolStripMenuItem, EventArgs.Empty)
                            msgx = "ok"
                        Case "備註ToolStripMenuItem"
                            TxtIn.Text = ""
                            備註ToolStripMenuItem_Click(備註ToolStripMenuItem, EventArgs.Empty)
                            msgx = "ok"
                        Case "櫃台支出ToolStripMenuItem"
                            TxtIn.Text = ""
                            櫃台支出ToolStripMenuItem_Click(櫃台支出ToolStripMenuItem, EventArgs.Empty)
                            msgx = "ok"
                        Case "其他收入ToolStripMenuItem"
                            TxtIn.Text = ""
                            其他收入ToolStripMenuItem_Click(其他收入ToolStripMenuItem, EventArgs.Empty)
                            msgx = "ok"
                        Case "交接班ToolStripMenuItem"
                            TxtIn.Text = ""
                            交接班ToolStripMenuItem_Click(交接班ToolStripMenuItem, EventArgs.Empty)
                            msgx = "ok"
                        Case "設定ToolStripMenuItem"
                            TxtIn.Text = ""
                            設定ToolStripMenuItem_Click(設定ToolStripMenuItem, EventArgs.Empty)
                            msgx = "ok"
                        Case "教學ToolStripMenuItem"
                            TxtIn.Text = ""
                            教學ToolStripMenuItem_Click(教學ToolStripMenuItem, EventArgs.Empty)
                            msgx = "ok"
                        Case "CheckBoxS2"
                            TxtIn.Text = ""
                            ' The CheckedChanged handler is called directly without altering
                            ' Checked, so it runs against the box's current state.
                            CheckBoxS2_CheckedChanged(CheckBoxS2, EventArgs.Empty)
                            msgx = "ok"
                        Case "LabC13_00000"
                            TxtIn.Text = ""
                            ' Link label handlers receive a LinkLabelLinkClickedEventArgs whose
                            ' Link is Nothing, since no particular link was clicked.
                            LabC13_00000_LinkClicked(LabC13_00000, New LinkLabelLinkClickedEventArgs(Nothing))
                            msgx = "ok"
                        Case "LinkLabC53"
                            TxtIn.Text = ""
                            LinkLabC53_LinkClicked(LinkLabC53, New LinkLabelLinkClickedEventArgs(Nothing))
                            msgx = "ok"
                        Case "LinkTax3"
                            TxtIn.Text = ""
                            LinkTax3_LinkClicked(LinkTax3, New LinkLabelLinkClickedEventArgs(Nothing))
                            msgx = "ok"

                        Case "ButtonSaleALL"
                            ' Report and maintenance forms are shown with ShowDialog, so key_pro
                            ' waits until the user closes them. TxtIn is cleared only after the
                            ' dialog returns. A form shown this way is hidden, not disposed, when
                            ' it closes, and only some cases below also call Dispose.
                            Dim frm As New prnTradeTotal
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "ButtonSaleDetail"
                            Dim frm As New prnTradeDetial
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "btnCostlist"
                            Dim frm As New prnTradeRankingsCustomer
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "btn1080"
                            ' This case and btnSale6 set Owner and skip the Close call, leaving
                            ' the form as ShowDialog returned it.
                            Dim frm As New prnTimeReport
                            frm.Owner = Me
                            frm.ShowDialog()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "btnSale3"
                            Dim frm As New prnCusomerItemList
                            frm.Owner = Me
                            ' btnSale3 and btnCustCodelist open the same prnCusomerItemList form
                            ' and differ only in Labeltype.Text: "1" here and "0" there. It is set
                            ' before ShowDialog, so the text is already in place when the form
                            ' loads.
                            frm.Labeltype.Text = "1"
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "btnSale1"
                            Dim frm As New prnSaleItemList
                            frm.Owner = Me
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "btnSale2"
                            Dim frm As New prnSaleItemListUnUn
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "ButtonProOrderBy"
                            Dim frm As New prnTradeRankingsItem
                            frm.Owner = Me
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "btnSale4"
                            Dim frm As New prnItemSaleMoth
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "cmdCashOrderBy"
                            Dim frm As New prnProfitRankingsItemvb
                            frm.ShowDialog()
                            frm.Close()
                            ' Dispose after Close releases the dialog's resources at once instead
                            ' of leaving them for garbage collection; btn1078, btn1079 and btn1103
                            ' do the same.
                            frm.Dispose()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "btnCustCodelist"
                            Dim frm As New prnCusomerItemList
                            frm.Owner = Me
                            frm.Labeltype.Text = "0"
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "ButtonServOrderBy"
                            Dim frm As New prnTradeRankingsService
                            frm.Owner = Me
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "btnservices"
                            Dim frm As New prnSaleList
                            frm.Owner = Me
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"

                        Case "btn1078"
                            Dim frm As New afrmTSQL
                            frm.ShowDialog()
                            frm.Close()
                            frm.Dispose()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "ButtonSID"
                            Dim frm As New prnDaySaleSumX
                            frm.Owner = Me
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "ButtonSIM"
                            Dim frm As New prnMathSaleSumX
                            frm.Owner = Me
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "Buttoninout"
                            Dim frm As New prnIncomeStatement
                            frm.Owner = Me
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "Buttonyearpr"
                            Dim frm As New prnSaleYearGroup
                            frm.Owner = Me
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "Buttoncashpr"
                            Dim frm As New prnCashReport
                            frm.Owner = Me
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "btnSale6"
                            Dim frm As New prnSalesPumping
                            frm.Owner = Me
                            frm.ShowDialog()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "btnC1"
                            Dim frm As New prnTransaction
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "btn1079"
                            Dim frm As New prnPrintReport
                            frm.ShowDialog()
                            frm.Close()
                            frm.Dispose()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "btnCD"
                            ' btnCD opens a separate frmDailySale instance as a modal dialog owned
                            ' by this form.
                            Dim frm As New frmDailySale
                            frm.Owner = Me
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "btnIR"
                            Dim frm As New prnItemList
                            frm.Owner = Me
                            frm.ShowDialog()
                            frm.Close()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case "btn1103"
                            Dim frm As New frmCustOrderDelete
                            frm.ShowDialog()
                            frm.Close()
                            frm.Dispose()
                            TxtIn.Text = ""
                            msgx = "ok"
                        Case Else
                            ' An unknown control name gives "nook" and leaves TxtIn as it was,
                            ' unlike every recognised case.
                            msgx = "nook"
                    End Select
            End Select
        Else
            ' No row has this C01 value, so the result is "nook" and neither TxtIn nor the
            ' displays are touched.
            msgx = "nook"
        End If
        ' Clearing the filter restores the shared key_tb view to all rows. It runs on every path
        ' that completes normally, including the "nook" ones.
        Fun_App.key_tb.DefaultView.RowFilter = ""
    End Sub

End Class
