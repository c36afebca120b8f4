' Handles the events of a sales screen: mydt1 holds the list of sales behind the binding source
' myRS, and two line grids are bound to tables, DataGridView1 to mydt2 for service lines and
' DataGridView2 to mydt3 for goods lines. myDataFlag is the shared mode. It is 0 while browsing, 1
' for a new sale made by Ccopy and 2 while editing, and most input handlers return at once when it
' is 0. Handlers that change an amount, a line or a discount end by calling SamMoney, so the
' totals follow every change. leDaBiCo_dg2 is cleared while goods lines are added in bulk and set
' again in a Finally block. Deleting undoes the sale's postings and removes its rows inside one
' transaction on AdoConn1.
Partial Public Class frmDailySale

    ' Handlers as frmDailySalePOSEZ (the same screen with the same grids and columns) has them.

    ' as in frmDailySalePOSEZ.4.vb
    Private Sub CheckBoxPAY1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPAY1.CheckedChanged
        ' Because CheckedChanged also fires when Checked is set in code, the colour follows every
        ' change: dark red while checked, black otherwise.
        If CheckBoxPAY1.Checked = True Then
            CheckBoxPAY1.ForeColor = Color.DarkRed
        Else
            CheckBoxPAY1.ForeColor = Color.Black
        End If
    End Sub

    ' as in frmDailySalePOSEZ.4.vb
    Private Sub DataGridView2_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView2.DataBindingComplete
        ' Bulk edits of the goods grid (the double-click add and CellValueChanged) set
        ' leDaBiCo_dg2 to False so this sub does not run on each rebinding. The Finally at the end
        ' of the double-click add sets the flag back and calls the sub once directly.
        If leDaBiCo_dg2 Then dg2_DataBindingComplete_sub()
    End Sub

    ' as in frmDailySalePOSEZ.7.vb
    Private Sub LabC13_00000_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LabC13_00000.LinkClicked

        ' While browsing, the payment form opens with True on the stored sale. While adding or
        ' editing, prisub_Multiplepayment runs first and the form opens with False. Both paths
        ' pass the same mydtAR and the TxtC37 text.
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

    ' as in frmDailySalePOSEZ.7.vb
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The dialog is modal and nothing on this form is reloaded after it closes.
        Dim frmx As New frmCCardSetD()
        frmx.Owner = Me
        frmx.ShowDialog()
    End Sub

    ' as in frmDailySalePOSEZ.Added.vb
    ''' <summary>The sale's photos.</summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click
        ' objPicBox is a field and is not created here, so each click shows the same dialog again
        ' with whatever it still holds. load_pic runs only after ShowDialog returns, with the
        ' dialog's prtxtPhoto1.
        objPicBox.Owner = Me
        objPicBox.ShowDialog()
        load_pic(prtxtPhoto, PictureBox1, objPicBox.prtxtPhoto1)
    End Sub

    ' as in frmDailySalePOSEZ.3.vb
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' cmdPrint_Click fills tbx, tby and tbz, and prPrintStr for some layouts, before it starts
        ' a document. Each page handler only passes that state on to Fun_Print, together with this
        ' form.
        Call Fun_Print.PrintDocument1_Sub(sender, e, prPrintStr, tbx, Me)
    End Sub

    ' as in frmDailySalePOSEZ.3.vb
    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        Call Fun_Print.PrintDocument2_Sub(sender, e, tbx, tby, tbz, Me)
    End Sub

    ' as in frmDailySalePOSEZ.3.vb
    Private Sub PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument3.PrintPage
        Call Fun_Print.PrintDocument3_Sub(sender, e, tbx, tby, tbz, Me)
    End Sub

    ' The record cycle, as frmCustOrder.Events.vb has it for the same kind of document.
    Private Sub frmDailySale_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Order matters in the Try block. Rights are applied to the four buttons first. The
        ' warehouse combo is set to PuWarehouse before ComboC05 is filled, because funEmpSql is
        ' given ComboC43 itself.
        title1 = fw("銷貨單")
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & title1
        Me.Icon = AppFromIcon()
        ' The True call here is matched by the False call in the Finally block, so it is undone
        ' even when loading throws and the form closes.
        Fun_Days.sub_FormLoadMose(True)
        Try
            EZ_POWER(myFromID, True, True, True, True, cmdAdd, cmdEdit, cmdDelete, cmdPrint)
            ComboLists(ComboA02, "Select A01 as cNo,A01+C01 as cText from TBA004", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Combo_Warehouse(ComboC43, fun_ComboWarehouseTSQL("B"), "", Nothing, Nothing, Nothing, True)
            dx_house = PuWarehouse : dx_house_name = PuWarehouse_Name
            ComboA02.SelectedValue = "A" : ComboC43.SelectedValue = dx_house
            ComboLists(ComboC05, funEmpSql("A", ComboC43, True, "", 0), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' gHelp's sale alone, editable or deletable as gHelp allows.
            If PriByByDailySaleID.Trim <> "" Then
                mycnStr = fun_FormSQL_formLoad(Me, PriByByDailySaleID, ComboA02.SelectedValue, False, "", "", False, "")
                cmdAdd.Enabled = False
                If Not PribolEdit Then cmdEdit.Enabled = False
                If Not PribolDel Then cmdDelete.Enabled = False
            Else
                mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            End If
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            ' The key is A01 and A02 together, so two rows may share A01 if their A02 differs. If
            ' the query returned the same pair twice, setting the key throws and the Catch closes
            ' the form.
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01"), mydt1.Columns("A02")}
            myRS.DataSource = mydt1
            ' The screen opens on the last row of the query. With no rows, Position stays -1 and
            ' the navigation buttons exit on Count = 0.
            myRS.MoveLast()
            myRS.ResetBindings(False)
            subShowData(True, False)
            Locks()
            SetButtons2(True, True)
            ' Everything before this leaves the screen in browsing mode: data shown, inputs locked
            ' and browse buttons enabled.
            myDataFlag = 0
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        Finally
            Fun_Days.sub_FormLoadMose(False)
        End Try
    End Sub

    ' as in frmACS.vb
    Private Sub frmDailySale_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        ' While the window is minimized, SubAutoFromX is not called, so PrevResizeX and
        ' PrevResizeY are left as they were until the window is restored.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        SubAutoFromX(Me, PrevResizeX, PrevResizeY)
    End Sub

    Private Sub cmdFirst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFirst.Click
        ' Each move button does nothing on an empty list. At the first row, First and Previous
        ' show message 1221 instead of moving. For example, with 5 rows at position 2, Previous
        ' moves to 1 and redraws through subShowData, while at position 0 it only shows the
        ' message.
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MoveFirst() : subShowData(True, False) Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrevious.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MovePrevious() : subShowData(True, False) Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNext.Click
        If myRS.Count = 0 Then Exit Sub
        ' Next and Last test Position against Count - 1. With 5 rows at position 4 both show
        ' message 1220; at position 3 they move to 4.
        If myRS.Position < myRS.Count - 1 Then myRS.MoveNext() : subShowData(True, False) Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdLast_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLast.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then myRS.MoveLast() : subShowData(True, False) Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>Changing is refused when the sale was deleted meanwhile.</summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEdit.Click
        ' The flag is set to 2 before ChackDataDelete runs and put back to 0 when that returns a
        ' message. A refused edit therefore leaves the form browsing with its inputs still locked.
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        myDataFlag = 2
        Dim msg As String = ChackDataDelete("", False, False)
        If msg <> "" Then myDataFlag = 0 : MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        ' Unlocking happens in this order: the form's inputs, then both grids' ReadOnly, then
        ' SetButtons2(False) for the editing buttons.
        pub_LockInputs(Me, False)
        DataGridView1.ReadOnly = False : DataGridView2.ReadOnly = False
        SetButtons2(False)
    End Sub

    ' as in frmDailySale.6.vb
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' Handling DataError stops the grid's default error dialog, and ThrowException = False
        ' keeps the exception from being rethrown. A value that cannot be converted is dropped
        ' quietly.
        e.ThrowException = False
    End Sub

    ' Amounts, tax, card and discounts as in frmCustOrderDelete.4.vb (the same sale layout).
    Private Sub TxtC12_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtC12.KeyUp, TxtC25.KeyUp, TxtC26.KeyUp
        ' The card amount, TxtC25 and the stored-value box recompute with SamMoney(False, False,
        ' True), while TxtC36 and the discount use (True, True, True).
        SamMoney(False, False, True)
    End Sub

    Private Sub TxtC36_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtC36.KeyUp
        SamMoney(True, True, True)
    End Sub

    ''' <summary>The discount is always negative: "5" becomes "-5", a lone "-" is left for typing, other text "0".</summary>
    Private Sub TxtC35_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtC35.KeyUp
        ' The handler runs on every key release. A lone "-" is left alone so a minus typed first
        ' survives. For numbers the signs are stripped and one "-" is put in front: "5" and "-05"
        ' both become "-5", "100" becomes "-100", and "0" becomes "-0", which the next release
        ' turns into "-". Setting Text resets the caret, so it is moved back to the end.
        Try
            If TxtC35.Text = "-" Then Exit Sub
            If TxtC35.Text = "-0" Then
                TxtC35.Text = "-"
                TxtC35.Select(TxtC35.Text.Length, 0)
            ElseIf IsNumeric(TxtC35.Text) Then
                ' The replacements run left to right. "-05" loses "-0" to become "-5", then the
                ' remaining "-" is removed to give "5", and the prefix makes "-5".
                TxtC35.Text = "-" & TxtC35.Text.Replace("-00", "-").Replace("-0", "-").Replace("-", "")
                TxtC35.Select(TxtC35.Text.Length, 0)
                SamMoney(True, True, True)
            Else
                TxtC35.Text = "0"
                SamMoney(True, True, True)
            End If
        Catch ex As Exception
            ' A conversion error while rewriting falls back to 0, as non-numeric text does.
            TxtC35.Text = "0" : SamMoney(True, True, True)
        End Try
    End Sub

    ' as in frmCustOrder.Events.vb
    Private Sub TxtC35_Leave(sender As Object, e As EventArgs) Handles TxtC35.Leave
        ' On leaving, text that is still not a number becomes 0; for example a lone "-" left by
        ' KeyUp becomes "0". A positive value is negated, so "5" becomes "-5", and "-3" stays.
        If Not IsNumeric(TxtC35.Text) Then TxtC35.Text = "0"
        If CDbl(TxtC35.Text) > 0 Then TxtC35.Text = (-CDbl(TxtC35.Text)).ToString
        SamMoney(True, True, True)
    End Sub

    ''' <summary>A member card (TBA037 C01, C36 or C37) keyed with Enter picks the customer.</summary>
    Private Sub TxtC04Card_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TxtC04Card.KeyPress
        ' The handler only works when TxtC04 is editable, the card box is not blank and the key is
        ' Enter. lKC705C passes Keys.Return to get past the key test.
        If TxtC04.ReadOnly OrElse TxtC04Card.Text.Trim = "" OrElse e.KeyChar <> Chr(13) Then Exit Sub
        Try
            ' The card text is matched against columns C01, C36 and C37 of TBA037 through
            ' SqlInsert. Top 1 takes the first match when more than one customer fits.
            Dim strs As String = Fun_GetData(AdoConn1, String.Format(" select Top 1 A01 from TBA037 where C01={0} or C36 ={0} or C37 ={0}", SqlInsert(TxtC04Card.Text, False)), False)
            ' An unknown card clears the card box and raises error 1 with the card text in the
            ' description. The Catch shows it through ShowMsg, and TxtC04 keeps its previous
            ' customer.
            If strs.Trim = "" Then
                Err.Description = "無此卡片" & "【" & TxtC04Card.Text & "】"
                TxtC04Card.Text = ""
                Err.Raise(1)
            End If
            TxtC04.Text = strs
            ' TxtC04 is set before DailyDaleGetCustomerData is called with it and lcd1. The card
            ' box is cleared only after that call returns without error.
            DailyDaleGetCustomerData(TxtC04.Text, lcd1)
            TxtC04Card.Text = ""
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Tax on or off: a tax is cleared (the total less stored value, untaxed), no tax is worked out again.</summary>
    Private Sub Txttax2_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Txttax2.DoubleClick
        If Txttax2.ReadOnly Then Exit Sub
        ' A nonzero tax is set to 0 and Txttax3 becomes TxtC15 minus TxtC14, rounded. For example,
        ' 1000 and 200 give 800. A zero tax is worked out again by custax. Either way the totals
        ' follow.
        If CDBL_X(Txttax2.Text) <> 0 Then
            Txttax2.Text = "0"
            Txttax3.Text = FormatRound((CDBL_X(TxtC15.Text) - CDBL_X(TxtC14.Text)).ToString, False, False)
        Else
            custax()
        End If
        SamMoney(False, False, True)
    End Sub

    Private Sub Txttax2_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Txttax2.KeyUp
        ' Only an editable box with some text recalculates, so clearing the box before typing does
        ' not run SamMoney on an empty value.
        If Not Txttax2.ReadOnly AndAlso Txttax2.Text <> "" Then SamMoney(False, False, True)
    End Sub

    ''' <summary>A zero amount takes the rest (C13 plus the other one); another is cleared.</summary>
    Private Sub TxtC12_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC12.DoubleClick, TxtC25.DoubleClick
        ' TxtC12 and TxtC25 share this handler, and "other" is whichever box was not clicked. The
        ' test is on the text, so any text other than "0", "0.00" included, is cleared to "0".
        Dim one As TextBox = CType(sender, TextBox), other As TextBox = If(sender Is TxtC12, TxtC25, TxtC12)
        If one.Text <> "0" Then
            one.Text = "0"
        Else
            ' For example, with TxtC13 at 300 and TxtC25 at 200, double-clicking TxtC12 while it
            ' shows "0" sets it to 500 and TxtC25 to 0.
            one.Text = FormatRound((CDbl(TxtC13.Text) + CDbl(other.Text)).ToString, False, False)
            other.Text = "0"
        End If
        SamMoney(False, False, True)
    End Sub

    ''' <summary>Service ("S") and goods ("I", for the customer) discounts.</summary>
    Private Sub cmdsercut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdsercut.Click, cmdprocut.Click
        Dim fm As New frmSaleOff
        fm.Owner = Me
        ' Only the goods discount sends the customer number (cus_id), and the type letter given to
        ' frmSaleOff depends on which button was the sender.
        If sender Is cmdprocut Then
            fm.pub_type1 = "I" : fm.cus_id = TxtC04.Text.Trim : fm.Text = pub_商品折扣
        Else
            fm.pub_type1 = "S" : fm.Text = pub_服務折扣
        End If
        fm.ShowDialog()
        SamMoney(True, True, True)
        SamMoney(True, True, True)
    End Sub

    ' as in frmCustOrder.Events.vb
    Private Sub cmdItem_Click(sender As Object, e As EventArgs) Handles cmdItem.Click
        ' frmItemSetSelect.gHelp fills picked. Only on True are the lines added to mydt2 and mydt3
        ' for store dx_house, with quantity 1, before the totals.
        Dim picked As String() = Nothing
        If frmItemSetSelect.gHelp(picked) Then
            SaleICAdd(picked, mydt2, mydt3, DataGridView1, DataGridView2, ComboC05, ItemColImage, dx_house, lcd1, 1D, 1)
            SamMoney(True, True, True)
        End If
    End Sub

    Private Sub cmdPAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPAdd.Click
        ' The item screen is modal, and nothing is reloaded or added to the sale after it closes.
        Dim frm As New frmItem
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub TimerMSG_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerMSG.Tick
        ' Each TimerMSG tick runs once: the timer turns itself off and hides its label, so a label
        ' shown together with a started timer disappears after one interval.
        TimerMSG.Enabled = False
        LabelMSG.Visible = False
    End Sub

    ''' <summary>Goods are keyed by barcode (Tag "A") or by code (Tag "B"), as frmDailySale.11.vb switches them.</summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox2.CheckedChanged
        ' Tag and Text are both set from Checked on every change, so they cannot disagree: "B"
        ' with one caption when checked, "A" with the other when unchecked.
        CheckBox2.Tag = If(CheckBox2.Checked, "B", "A")
        CheckBox2.Text = fw(If(CheckBox2.Checked, "代碼", "條碼"))
    End Sub

    ' as in frmCustOrder.Events.vb
    Private Sub TimerMSG3_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerMSG3.Tick
        TimerMSG3.Enabled = False
        Labelmsg3.Visible = False
    End Sub

    ' as in frmQuotation.Events.vb: the link toggles the tax as a double click on it does.
    Private Sub LinkTax2_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkTax2.LinkClicked
        ' The handler is called with Txttax2 as sender, so its ReadOnly test also blocks the link
        ' while the box is locked.
        Txttax2_DoubleClick(Txttax2, EventArgs.Empty)
    End Sub

    ' as TxtC04L1 in frmDailySalePOSEZ.4.vb: the customer's card.
    Private Sub TxtC04L_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles TxtC04L.LinkClicked, TxtC04L1.LinkClicked
        ' A blank customer does nothing. Otherwise the customer screen is opened with a query on
        ' TBA037.A01, with the number passed through SqlInsert.
        If TxtC04.Text = "" Then Exit Sub
        frmCusomer.gHelp("select A01 from TBA037 where A01=" & SqlInsert(TxtC04.Text, False), "")
    End Sub

    ' as in frmDailySalePOSEZ.4.vb
    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        ' Row heights are set again on every binding, because rows made by a rebind come back at
        ' the grid's default height. The column sums shown in the header are worked out after the
        ' heights are set.
        dg_type_to_btn(DataGridView1, "C43", True)
        For ii As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(ii).Height = ItemColDisDelID
        Next
        getGVHeadSum(DataGridView1, mydt2, False, 1, 2, 17, False, Me, False)
    End Sub

    ''' <summary>Finds sales (frmDailySaleQuest) and shows the one picked; Ccopy takes it as a new sale with its lines.</summary>
    Private Sub Cquest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cquest.Click, Ccopy.Click
        ' aRet is filled by the search form. aRet(1) and aRet(2) select the sale that
        ' fun_FormSQL_formLoad loads, so after a search mydt1 holds only what that query returns,
        ' not the full list.
        Dim aRet() As String = Nothing, aSel() As String = Nothing
        Try
            ' Exit Sub inside the Try still runs the Finally, so sub_FormLoadMose(False) is called
            ' even when the search is cancelled before the True call.
            If Not New frmDailySaleQuest().gHelp(Me.Text, "", Nothing, Nothing, aRet, aSel, ComboA02.SelectedValue & "", ComboC43.SelectedValue & "") Then Exit Sub
            Fun_Days.sub_FormLoadMose(True)
            mydt1.Clear()
            mycnStr = fun_FormSQL_formLoad(Me, aRet(1), aRet(2), False, "", "", False, "")
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            subShowData(True, False)
            ' A copy keeps the loaded sale's header and lines on screen but switches to mode 1.
            ' The number becomes the placeholder text and the date becomes Cdays(), so saving
            ' makes a new sale.
            If sender Is Ccopy Then
                myDataFlag = 1
                TxtA01.Text = "自動編號" : TxtC01.Text = Cdays()
                pub_LockInputs(Me, False)
                DataGridView1.ReadOnly = False : DataGridView2.ReadOnly = False
                SetButtons2(False)
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            Fun_Days.sub_FormLoadMose(False)
        End Try
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ''' <summary>匯入: the sales import screen, then the list again.</summary>
    Private Sub cmdInput_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdInput.Click
        ' The import form is disposed before the reload. The reload always uses the unfiltered
        ' query and moves to the last row, so a list narrowed by a search is replaced.
        Dim f As New frmDailySaleInput
        f.Owner = Me
        f.ShowDialog()
        f.Dispose()
        Try
            mydt1.Clear()
            AdoConn1.objCmd.CommandText = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            ' myRS.DataSource still points at mydt1, so ResetBindings is enough to show the
            ' refilled rows.
            myRS.ResetBindings(False)
            myRS.MoveLast()
            subShowData(True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ' as in frmQuotation.Events.vb: the card link reads the card keyed, as Enter in its box does.
    Private Sub lKC705C_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lKC705C.LinkClicked
        ' The link sends Keys.Return as the key character, so the card lookup runs just as Enter
        ' in the card box would run it.
        TxtC04Card_KeyPress(TxtC04Card, New KeyPressEventArgs(ChrW(Keys.Return)))
    End Sub

    Private Sub TxtC04Card_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC04Card.TextChanged
        ' The link is enabled only while the card box holds non-blank text.
        lKC705C.Enabled = TxtC04Card.Text.Trim <> ""
    End Sub

    ''' <summary>Item pictures are read once, on the first scroll of the item grid (as frmQuotation.Events.vb).</summary>
    Private Sub DataGridView2_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles DataGridView2.Scroll
        ' load_pic_x works as a once-only switch: after the first load it is nonzero and later
        ' scrolls return at once. Nothing happens at all while PubItemImageShow is False.
        If PubItemImageShow = False OrElse load_pic_x <> 0 Then Exit Sub
        grid_load_pic(DataGridView2, mydt3, ItemColImage, PuImageHight, "C01")
        load_pic_x += 1
    End Sub

    ' as in frmDailySalePOSEZ.7.vb: the coupon is taken off the remark and the discount.
    Private Sub LinkLabC53_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabC53.LinkClicked
        ' The remark text is built from the discount's current text with commas removed, so it
        ' must run before TxtC35 is reset. For example, a discount of "-1,000" removes pub_折價券
        ' followed by a space, "-1000" and the closing bracket, and the pub_折價券def form is removed
        ' the same way.
        TxtC03.Text = TxtC03.Text.Replace(pub_折價券 + " " + TxtC35.Text.Trim().Replace(",", "") + "】", "")
        TxtC03.Text = TxtC03.Text.Replace(pub_折價券def + " " + TxtC35.Text.Trim().Replace(",", "") + "】", "")
        TxtC53.Text = ""
        TxtC35.Text = "0"
        SamMoney(True, True, True)
    End Sub

    ''' <summary>Another store: its staff and stock (dx_house), and while browsing its sales.</summary>
    Private Sub ComboC43_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC43.SelectionChangeCommitted
        ' The store and its name, and the staff list, change in every mode. Only while browsing
        ' (mode 0) is the sale list reloaded; during an edit the rows on screen stay as they are.
        dx_house = ComboC43.SelectedValue & "" : dx_house_name = ComboC43.Text
        ComboLists(ComboC05, funEmpSql("A", ComboC43, True, "", 0), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        If myDataFlag <> 0 Then Exit Sub
        Try
            mydt1.Clear()
            mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.ResetBindings(False)
            myRS.MoveLast()
            subShowData(True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ' as in frmReturnSale.Events.vb: the setting of tax (PuC21) is given back.
    Private Sub frmDailySale_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' PuC21 is put back to O_PUC21 before the three tables behind the list and the grids are
        ' disposed.
        PuC21 = O_PUC21
        mydt1.Dispose() : mydt2.Dispose() : mydt3.Dispose()
    End Sub

    ''' <summary>F8 the rights of the screen (as its siblings); while editing F2 the frequent items (PRESS_F2) and the function keys their quick keys (key_pro).</summary>
    Private Sub frmDailySale_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        ' F8 works in every mode. Other keys are ignored while browsing. Keys.F1 to Keys.F24 are
        ' consecutive values, so the range test passes only function keys, and only when key_tb
        ' has a C01 column.
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID) : Exit Sub
        If myDataFlag = 0 Then Exit Sub
        If e.KeyCode = Keys.F2 Then PRESS_F2() : Exit Sub
        If e.KeyCode < Keys.F1 OrElse e.KeyCode > Keys.F24 OrElse Not key_tb.Columns.Contains("C01") Then Exit Sub
        Dim msgx As String = ""
        key_pro(e.KeyValue, msgx)
    End Sub

    ''' <summary>應收帳款 (刷卡): the card or multi-payment of the sale is cancelled on its terminal, as frmReturnSale's LabC37.</summary>
    Private Sub LabC37_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LabC37.LinkClicked
        ' TxtC44 must have at least 9 fields separated by "|". Field 6, counted from 0, chooses
        ' the link. For example, "a|b|c|d|e|f|123|g|h" goes to LinkLabel4 because "123" is
        ' numeric, and any non-numeric field 6 goes to LinkLabeldoor.
        Dim f() As String = Split(TxtC44.Text, "|")
        If TxtC44.Text = "" OrElse f.Length < 9 Then Exit Sub
        If IsNumeric_X(f(6).Trim) Then LinkLabel4_LinkClicked(LinkLabel4, e) Else LinkLabeldoor_LinkClicked(LinkLabeldoor, e)
    End Sub

    ''' <summary>未收款: collecting the sale's receivable, or looking at what was collected, as the receivables screens do.</summary>
    Private Sub LabelPAY1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LabelPAY1.LinkClicked
        ' The form is chosen by the label text: when InStr_fw finds "未" in it, frmARToReverseAll
        ' opens, otherwise frmARToReverse. The sale is redrawn afterwards so the label reflects
        ' what the dialog did.
        Dim f As Form = If(InStr_fw(LabelPAY1.Text, "未") <> 0, CType(New frmARToReverseAll, Form), New frmARToReverse)
        f.Owner = Me
        f.ShowDialog()
        subShowData(True, False)
    End Sub

    ''' <summary>儲值存入: the amount put on the customer's stored value, keyed on the number pad (as rbStoreAdd in frmDailySalePOSEZ).</summary>
    Private Sub TxtC26_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC26.DoubleClick
        If TxtC26.ReadOnly Then Exit Sub
        Dim ls As String = ""
        ' A cancelled number pad leaves TxtC26 unchanged. An accepted value goes through CDBL_X
        ' and FormatRound before the totals are worked out.
        If Not Numeric1.gHelp(ls, True, fw("儲值存入"), False) Then Exit Sub
        TxtC26.Text = FormatRound(CDBL_X(ls).ToString, False, False)
        SamMoney(False, False, True)
    End Sub

    Private Sub LinkC26_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkC26.LinkClicked
        TxtC26_DoubleClick(TxtC26, EventArgs.Empty)
    End Sub

    ''' <summary>Enter in an amount box works the totals out again.</summary>
    Private Sub Txttax2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Txttax2.KeyPress, TxtC26.KeyPress
        ' The check is on the sender, so Enter recalculates only from whichever of the two boxes
        ' is editable.
        If e.KeyChar = vbCr AndAlso Not CType(sender, TextBox).ReadOnly Then SamMoney(False, False, True)
    End Sub

    ''' <summary>A click in the card amount or the rebate selects it for keying.</summary>
    Private Sub TxtC12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC12.Click, txtC49.Click
        Dim t As TextBox = CType(sender, TextBox)
        ' A locked box keeps the normal caret placement, so a click while browsing selects
        ' nothing.
        If Not t.ReadOnly Then t.SelectAll()
    End Sub

    ''' <summary>消費回饋: a number not below 0; emptied, it takes the rebate of the customer's spend (sale_消費回饋, TBA112).</summary>
    Private Sub txtC49_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtC49.TextChanged
        ' The handler works only while adding or editing an editable box. Emptying the box with a
        ' customer set asks sale_消費回饋 for an amount based on TxtC15. Setting the result raises
        ' TextChanged again, and a numeric, non-negative value then passes the checks unchanged.
        If myDataFlag = 0 OrElse txtC49.ReadOnly Then Exit Sub
        If txtC49.Text.Trim = "" AndAlso TxtC04.Text.Trim <> "" Then
            Dim amt As Double = 0, name As String = "", msg As String = ""
            If sale_消費回饋(TxtC04.Text.Trim, CDBL_X(TxtC15.Text), amt, name, msg) Then txtC49.Text = FormatRound(amt.ToString, False, False) : ToolTip2.SetToolTip(txtC49, name)
        ElseIf txtC49.Text.Trim <> "" AndAlso (Not IsNumeric(txtC49.Text) OrElse CDbl(txtC49.Text) < 0) Then
            txtC49.Text = "0" : txtC49.SelectAll()
        End If
    End Sub

    ''' <summary>查看: the sale as it was saved, with its changes (frmDailySaleLogData).</summary>
    Private Sub TL_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles TL.LinkClicked
        ' A sale being made by Ccopy (mode 1) holds the placeholder set there instead of a saved
        ' number, so its history is not opened.
        If TxtA01.Text.Trim = "" OrElse myDataFlag = 1 Then Exit Sub
        Dim f As New frmDailySaleLogData
        f.gHelp(TxtA01.Text.Trim, Me.Top, Me.Left)
        f.Close() : f.Dispose()
    End Sub

    ''' <summary>The lines added are coloured by kind once the grids have taken them (add_service and PRESS_F2 start it).</summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' Timer1 runs once. It is enabled after goods are added, so the colouring runs on the next
        ' tick, after the handler that added the goods and its rebinding have finished.
        Timer1.Enabled = False
        service_use_ch_color(DataGridView1, DataGridView2, True)
    End Sub

    Private Sub TimerMSG4_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerMSG4.Tick
        TimerMSG4.Enabled = False
        LabelMSG4.Visible = False
    End Sub

    ''' <summary>出貨: the orders of the store to ship (frmCustOrderIn2, a month either side of today), then its sales again.</summary>
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.Click
        Dim f As New frmCustOrderIn2
        f.Owner = Me
        ' The date range is one month either side of Now, written as yyyy/MM/dd with the invariant
        ' culture, so the separators do not depend on the machine's locale.
        f.gHelp(Me.Name, ComboC43.SelectedValue & "", Now.AddMonths(-1).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture), Now.AddMonths(1).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture), True, TxtC04.Text.Trim, "")
        f.Close()
        LabelMSG4.Visible = False
        ' Calling the store handler reloads the list only while browsing; while editing it refills
        ' the staff list alone.
        ComboC43_SelectionChangeCommitted(ComboC43, EventArgs.Empty)
    End Sub

    ' as in frmReturnSale.Events.vb: the carrier and its route (TBA103/TBA104).
    Private Sub TxtC39_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC39.DoubleClick
        If TxtC39.ReadOnly Then Exit Sub
        Dim mm0() As String = Nothing
        Dim sel As New sHelpSEL
        sel.Owner = Me
        ' The picker returns at least four values: the first goes to TxtC39, the second to TxtC42,
        ' and the third and fourth, joined by a comma, to LabC39.
        If sel.gHelp("TBA103", Me.Name, mm0, "", "", "", "") Then
            TxtC39.Text = Trim(mm0(0))
            TxtC42.Text = Trim(mm0(1))
            LabC39.Text = Trim(mm0(2)) & "," & Trim(mm0(3))
        End If
    End Sub

    Private Sub TxtC39_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtC39.KeyUp
        ' Any key other than Enter or Tab clears TxtC42 and LabC39, so a code typed over a picked
        ' one does not keep the old pick's details.
        If e.KeyCode <> Keys.Enter AndAlso e.KeyCode <> Keys.Tab Then TxtC42.Text = "" : LabC39.Text = ""
    End Sub

    ''' <summary>訂單編號: the order the sale was made from, as LKS opens it.</summary>
    Private Sub txtC33_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txtC33.DoubleClick
        If txtC33.Text.Trim <> "" Then LKS_LinkClicked(LKS, Nothing)
    End Sub

    ''' <summary>Enter after a scanned barcode or typed code adds the item (key_additem, as a quick key of kind "A").</summary>
    Private Sub TxtIn_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TxtIn.KeyPress
        ' Enter is taken only with text in the box and while adding or editing. Handled = True
        ' stops the carriage return from reaching the box.
        If e.KeyChar <> vbCr OrElse TxtIn.Text.Trim = "" OrElse myDataFlag = 0 Then Exit Sub
        e.Handled = True
        key_additem()
    End Sub

    ''' <summary>發票: the invoice of the sale on the invoice screen, where it is issued or voided.</summary>
    Private Sub cmdInvoice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdInvoice.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim Hinv As New frmDSInvoice
        Hinv.Owner = Me
        ' The invoice screen gets the sale number, customer, remark and the three tax boxes as
        ' they are shown, and is closed after gHelp returns.
        Hinv.gHelp(TxtA01.Text.Trim, TxtC04.Text.Trim, TxtC03.Text.Trim, Txttax1.Text, Txttax2.Text, Txttax3.Text, "0", False, 0, Me.Name, "", "")
        Hinv.Close()
    End Sub

    ' as in frmReturnSale.Events.vb: the sale in the layout PuC13 names (slip, receipt or A4).
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim A01 As String = TxtA01.Text.Trim, A02 As String = ComboA02.SelectedValue & "", str1 As String = ""
        Try
            ' The logo is set for the sale's store before printing. The Finally puts back the
            ' PuWarehouse logo and empties tbx, tby and tbz, even when printing fails.
            subLogoSet(ComboC43.SelectedValue & "", True, True)
            ' PuC13 picks the layout. "A" builds the text with PrnXA431 into prPrintStr and prints
            ' PrintDocument1. "B" prints PrintDocument3 and "C" prints PrintDocument2 from the
            ' same tables. Any other value loads the A4 tables: "F" goes to Excel, and for example
            ' "E" calls PrnXA4ALL with False before printing PrintDocument1.
            Select Case PuC13
                Case "A"
                    sub_PrnA58_78_SQL(tbx, tby, tbz, A01, A02, Me)
                    PrnXA431(Me, tbx, tby, tbz, str1, prPrintStr)
                    prPrintStr = str1
                    PrintDocument_print(PrintDocument1)
                Case "B", "C"
                    sub_PrnA58_78_SQL(tbx, tby, tbz, A01, A02, Me)
                    PrintDocument_print(If(PuC13 = "B", PrintDocument3, PrintDocument2))
                Case Else
                    Sub_PrnA4All_SQL(tbx, tby, tbz, A01, A02, Me)
                    If PuC13 = "F" Then
                        PrnExcelA4(tbx, tby, tbz, Me)
                    Else
                        PrnXA4ALL(PuC13 <> "E", Me, tbx, tby, tbz, str1, prPrintStr)
                        prPrintStr = str1
                        PrintDocument_print(PrintDocument1)
                    End If
            End Select
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            tbx.Rows.Clear() : tby.Rows.Clear() : tbz.Rows.Clear()
            subLogoSet(PuWarehouse)
        End Try
    End Sub

    ''' <summary>Deletes the current sale after the close-date check: what its save posted is undone as cmdUpdate undoes it before
    ''' rewriting (a batch receipt, cards, customer spending, stock, rebates, stored value, points, vouchers, follow-ups, payment requests,
    ''' petty cash), then its lines (TBB011GS, TBB011, TBB010), discount fees (TBB009CT) and header (TBB009) go.</summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim A01 As String = TxtA01.Text.Trim, A02 As String = ComboA02.SelectedValue & "", msg As String = "", ckPay1 As String = "", auto As Boolean, str3 As String = ""
        Try
            ' ChackDataDelete returns a refusal message and fills ckPay1 and auto. A message, or a
            ' date the close check rejects, raises an error before the transaction begins, so
            ' nothing has to be rolled back.
            msg = ChackDataDelete(ckPay1, True, auto)
            If msg <> "" Then Err.Description = msg : Err.Raise(1)
            If Not CheckCloseDate(ComboC43.SelectedValue & "", TxtC01.Text, msg, "") Then Err.Description = msg : Err.Raise(1)
            If MsgBox_fw(LanguageText("1219", "") & " " & A01, MsgBoxStyle.OkCancel, PuMsgHand) <> MsgBoxResult.Ok Then Exit Sub
            Dim packageMark As Decimal = 0
            ' From here on, every step runs in one transaction on AdoConn1.objCmd. Err.Raise
            ' inside the inner Try reaches its Catch, which rolls back and rethrows to the outer
            ' Catch that shows the message.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            Try
                ' A non-blank ckPay1 means the sale has a batch receipt: its payment rows and its
                ' voucher are removed first, and a failed voucher delete stops the whole delete.
                If ckPay1 <> "" Then
                    del_paydata(AdoConn1, str3, ckPay1)
                    If Not fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_整批收款, ckPay1, msg) Then Err.Description = msg : Err.Raise(1)
                End If
                ' The four card calls return no result that is checked here, so they run whatever
                ' happens in the chain below.
                CardCustorEditMaxDay(AdoConn1, False, A01, A02) : CardCustorEDIT(AdoConn1, False, A01, A02)
                CardCustorAdd(AdoConn1, False, A01, A02) : CardCustorDays(AdoConn1, False, A01, A02)
                ' The AndAlso chain stops at the first False and msg keeps that step's message.
                ' For example, if fun_whstock fails, the later stock, batch and card steps and the
                ' whole block below are skipped, and the rollback undoes the earlier calls.
                Dim ok As Boolean = fun_customerConsumption(AdoConn1, "TBB009", A01, A02, -1, msg) AndAlso
                    fun_whstock(AdoConn1, "TBB011", "TBB011", True, 1, A01, A02, msg) AndAlso
                    fun_whstock_GS(AdoConn1, "TBB011GS", "TBB011GS", TxtC01.Text, 1, A01, msg) AndAlso
                    fun_Del批號調整單(AdoConn1, "B", A01, TxtC01.Text, msg) AndAlso
                    fun_customerCardChange(AdoConn1, "TBB009", A01, A02, 1, False, packageMark, msg)
                If ok Then
                    ' The results of these three calls are not tested. Only the TBB153 step that
                    ' starts the next chain can stop the delete.
                    fun_AD_TBB150(AdoConn1, A01, TxtC01.Text, TxtC04.Text, "0", True)
                    fun_ADEDDD_TBB151(AdoConn1, A01, TxtC01.Text, TxtC04.Text, "0", True)
                    fun_AD_TBB152(AdoConn1, A01, TxtC01.Text, TxtC04.Text, "0", pub_TBB152_來源_銷售, True)
                    ' The payment request and petty cash deletes run only when auto is True. With
                    ' auto False, the bracket is True and does not affect ok.
                    ok = fun_ADEDDD_TBB153(AdoConn1, A01, TxtC01.Text, TxtC04.Text, "0", pub_TBB152_來源_銷售, True, msg) AndAlso
                        fun_cust_Points_addEdit(AdoConn1, "TBB009", A01, -1, msg) AndAlso
                        fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_銷售, A01, msg) AndAlso
                        fun_售後服務異動2(AdoConn1, A01, msg, "") AndAlso
                        (Not auto OrElse (fun_auto_請款單_刪除(AdoConn1, A01, "", msg) AndAlso fun_auto_零用金_刪除(AdoConn1, A01, "", msg)))
                End If
                If Not ok Then Err.Description = msg : Err.Raise(1)
                ' Line and fee rows are deleted by A01 alone and the header by A01 and A02, always
                ' before the commit. The SqlP_Exec ? placeholders take the values in order.
                For Each tb As String In {"TBB011GS", "TBB011", "TBB010", "TBB009CT"}
                    SqlP_Exec(AdoConn1, "delete from " & tb & " where A01=?", A01)
                Next
                SqlP_Exec(AdoConn1, "delete from TBB009 where A01=? and A02=?", A01, A02)
                AdoConn1.objCmd.Transaction.Commit()
            Catch
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            ' The row leaves mydt1 only after the commit, so a failed delete leaves the list as it
            ' was. subShowData then shows the row myRS moves to.
            mydt1.Rows.Remove(CType(myRS.Current, DataRowView).Row)
            myRS.ResetBindings(False)
            subShowData(True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

#Region "服務明細 (DataGridView1, mydt2), as frmQuotation.9-11.vb and .16.vb"
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If myDataFlag = 0 OrElse DataGridView1.RowCount <= 0 Then Exit Sub
        ' A click on the header of column 0, row index -1, only shows a hint, and only while
        ' adding or editing.
        If e.ColumnIndex = 0 AndAlso e.RowIndex < 0 Then MsgBox_fw("服務名稱任意列點擊2下，即可新增服務。", MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>The service code or name adds the services picked (add_service); the staff column sets the staff member, for all lines
    ''' when they have one staff member and the user agrees.</summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' The code and name columns add the services picked through add_service. The staff column
        ' needs a line with a service code; ShowHelp returns fields joined by "|_|", where field 0
        ' is the code and field 1 the name.
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        Dim mySaleCode() As String = Nothing, myItem() As String = Nothing
        Select Case e.ColumnIndex
            Case ColC01, ColC01Name
                Dim vg As New frmDailySaleSaleCode1
                vg.Owner = Me
                If vg.gHelp(mySaleCode, "1", "", False) Then add_service(mySaleCode, myItem)
            Case ColC04Name
                If Trim(mydt2.Rows(e.RowIndex).Item(ColC01) & "") = "" Then Exit Sub
                Dim xMsg As String = ShowHelp.GetHelp("1", "1.2", "", "", "", "", True, ComboC43, "", TxtC04.Text.Trim)
                If xMsg.Trim = "" Then Exit Sub
                mySaleCode = Split(xMsg, "|_|")
                Dim vv As Integer = 0
                ' datatable_group fills vv from column C04 when there are two or more lines. Only
                ' when vv is 1 or less does the question appear. For example, with three lines and
                ' vv = 2 only the clicked line changes; a single line never asks.
                If mydt2.Rows.Count > 1 Then datatable_group(mydt2, vv, "C04")
                Dim rows As IEnumerable(Of DataRow) = {mydt2.Rows(e.RowIndex)}
                If mydt2.Rows.Count > 1 AndAlso vv <= 1 AndAlso MsgBox_fw(fw("全部一起變更為同人員？"), MsgBoxStyle.OkCancel, "") = vbOK Then
                    ' On Ok the change applies to every line that has a service code, so blank
                    ' lines keep their staff columns.
                    rows = mydt2.Rows.Cast(Of DataRow)().Where(Function(r) Trim(r(ColC01) & "") <> "")
                End If
                For Each r As DataRow In rows
                    r(ColC04) = mySaleCode(0) : r(ColC04Name) = mySaleCode(1)
                Next
        End Select
    End Sub

    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        ' Code, name and staff cells get the selection colour. Price, amount, discount and
        ' quantity cells get the unlocked colour and enter editing at once with their text
        ' selected; other cells keep the row colour.
        With DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style
            Select Case e.ColumnIndex
                Case ColC01, ColC01Name, ColC04Name
                    .BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor : .SelectionBackColor = SelectColor
                Case ColC02, ColC03, ColC07, ColC22
                    .BackColor = UnLockColor : .SelectionBackColor = UnLockColor
                    DataGridView1.BeginEdit(True)
                Case Else
                    .BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor : .SelectionBackColor = .BackColor
            End Select
        End With
    End Sub

    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        With DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style
            ' The cell colour goes back to the row default in every column. The four keyed columns
            ' are also passed to BeginEdit again.
            .BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor : .SelectionBackColor = .BackColor
        End With
        Select Case e.ColumnIndex
            Case ColC02, ColC03, ColC07, ColC22
                DataGridView1.BeginEdit(False)
        End Select
    End Sub

    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        If e.RowIndex >= 0 Then DataGridView1.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    ''' <summary>Price, amount, discount and quantity take numbers only; a quantity of 0 or less only on a line with a ticket (ColC09).</summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' Empty text is not checked here. Price, amount, discount and quantity must be numeric,
        ' and quantity must also be above 0 unless ColC09 on the line is filled. For example, "0"
        ' is refused on a line with a blank ColC09 and accepted when ColC09 has a value.
        If myDataFlag = 0 OrElse e.FormattedValue.ToString.Length = 0 Then Exit Sub
        Dim what As String
        Select Case e.ColumnIndex
            Case ColC02 : what = "單價"
            Case ColC03 : what = "金額"
            Case ColC07 : what = "折扣"
            Case ColC22 : what = "數量"
            Case Else : Exit Sub
        End Select
        Dim errorMsg As String = ""
        If Not IsNumeric_X(e.FormattedValue.ToString) Then
            errorMsg = fw("錯誤!!" & what & "，請輸入數值，勿輸入全形字體。")
        ElseIf e.ColumnIndex = ColC22 AndAlso (DataGridView1.Rows(e.RowIndex).Cells(ColC09).Value & "").ToString.Trim = "" AndAlso CDbl(e.FormattedValue.ToString) <= 0 Then
            errorMsg = fw("錯誤!!數量不得小於等於0")
        End If
        If errorMsg = "" Then Exit Sub
        DataGridView1.Rows(e.RowIndex).ErrorText = errorMsg
        ' Cancel keeps the focus in the cell and CancelEdit brings back the old value, so a
        ' refused value never reaches mydt2.
        e.Cancel = True
        DataGridView1.CancelEdit()
        MsgBox_fw(errorMsg, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>A new price resets the discount (100, or 0 for a zero price); the amount is price × quantity × discount / 100, a new
    ''' amount gives the discount back; then the line offers and the totals.</summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        ' The row index is checked against mydt2 so that grid rows with no data row are skipped.
        ' Non-numeric values become 0, and a non-numeric discount becomes 100.
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count Then Exit Sub
        Dim r As DataRow = mydt2.Rows(e.RowIndex)
        Select Case e.ColumnIndex
            Case ColC02
                If Not IsNumeric(r(ColC02)) Then r(ColC02) = 0
                ' With price 200, quantity 3 and discount 100, a new price of 200 gives amount
                ' 600. A price of 0 sets discount 0 and amount 0.
                r(ColC07) = If(CDbl(r(ColC02)) = 0, 0, 100)
                r(ColC03) = RoundS(CDbl(r(ColC02)) * CDbl(r(ColC22)) * CDbl(r(ColC07)) / 100, intRound)
            Case ColC03
                If Not IsNumeric(r(ColC03)) Then r(ColC03) = 0
                ' An amount gives the discount back as the amount divided by price × quantity,
                ' rounded to 2 places, then × 100. For example, 480 / (200 × 3) = 0.8, which gives
                ' 80. A zero price or quantity gives 0.
                r(ColC07) = If(CDbl(r(ColC02)) > 0 AndAlso CDbl(r(ColC22)) <> 0, RoundS(CDbl(r(ColC03)) / (CDbl(r(ColC02)) * CDbl(r(ColC22))), 2) * 100, 0)
            Case ColC07, ColC22
                If Not IsNumeric(r(e.ColumnIndex)) Then r(e.ColumnIndex) = If(e.ColumnIndex = ColC07, 100, 0)
                ' A discount of 80 on price 200 and quantity 3 gives 200 × 3 × 80 / 100 = 480,
                ' rounded with intRound.
                r(ColC03) = Math.Round(CDbl(r(ColC02)) * CDbl(r(ColC22)) * CDbl(r(ColC07)) / 100, intRound)
            Case Else
                Exit Sub
        End Select
        ' The line offers are applied after every change. The fourth argument is True unless the
        ' quantity changed, and only a quantity change also runs comp_start over both grids.
        offtoTBop("A", mydt2, ComboC43.SelectedValue & "", e.ColumnIndex <> ColC22, e.RowIndex, False, False, "")
        If e.ColumnIndex = ColC22 Then comp_start(mydt2, mydt3, AdoConn1, DataGridView1, DataGridView2, ComboC05, ItemColImage, "", ComboC43.SelectedValue, True, True, False, 1D)
        SamMoney(True, True, True)
    End Sub

    ''' <summary>DL removes the service line (the last one is emptied), with the goods used for it; 摘要 (ColFlag) keeps a note on the
    ''' line, at once in TBB010 when the sale is not being edited; 備註 (ColC43) adds the goods used for the service.</summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Column 0 removes the line: it asks for confirmation, then removes goods linked through
        ' ColC20 and rebinds DataGridView2 if any went. A single line is blanked rather than
        ' removed, to price 0, amount 0, discount 100 and quantity 1, so the grid keeps one row.
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count Then Exit Sub
        Dim r As DataRow = mydt2.Rows(e.RowIndex)
        Select Case e.ColumnIndex
            Case 0
                If myDataFlag = 0 OrElse (mydt2.Rows.Count = 1 AndAlso Trim(r(ColC01) & "") = "") Then Exit Sub
                If MsgBox_fw(LanguageText("1219", "") & strNewLine & r(ColC01Name) & "，[" & Trim(r(ColC01) & "") & "]", MsgBoxStyle.OkCancel, "") <> vbOK Then Exit Sub
                Dim removed As Boolean = False
                fun_saleItem_服務用料商品移除(r(ColC20) & "", mydt3, removed)
                If removed Then DataGridView2.DataSource = mydt3 : DataGridView2.Refresh()
                If mydt2.Rows.Count = 1 Then
                    For Each c As Integer In {ColC01, ColC01Name, ColC09, ColC10, ColC15, ColC15Name, ColC17, ColC04, ColC04Name}
                        r(c) = ""
                    Next
                    r(ColC02) = 0 : r(ColC03) = 0 : r(ColC07) = 100 : r(ColC22) = 1
                Else
                    mydt2.Rows.Remove(r)
                    comp_start(mydt2, mydt3, AdoConn1, DataGridView1, DataGridView2, ComboC05, ItemColImage, "", ComboC43.SelectedValue, True, True, True, 1)
                End If
                SamMoney(True, True, True)
                service_use_ch_color(DataGridView1, DataGridView2, False)
            ' The note column has no mode check. While browsing, the note is also written straight
            ' into TBB010 C14 for this sale and line (ColA03); while editing it changes only
            ' mydt2.
            Case ColFlag
                If mydt2.Rows.Count = 1 AndAlso Trim(r(ColC01) & "") = "" Then Exit Sub
                Dim note As String = r(ColFlag) & ""
                Dim frm As New frmQuotationFlag2
                frm.Owner = Me
                If Not frm.gHelp(r(ColC01), r(ColC01Name), "0", note) Then Exit Sub
                r(ColFlag) = note
                If myDataFlag = 0 Then SqlP_Exec(AdoConn1, "update TBB010 set C14=? where A01=? and A03=?", note, TxtA01.Text.Trim, r(ColA03))
            ' The remark column opens the goods picker for the store. The goods picked are added
            ' to mydt3 tied to this line's ColC20 and service code, then the notes, totals and
            ' colouring follow.
            Case ColC43
                If myDataFlag = 0 OrElse Trim(r(ColC01) & "") = "" Then Exit Sub
                Dim TmpDt As New DataTable, myV As String = ""
                Dim frm As New frmItemSeAG
                Dim isSelected As Boolean = frm.gHelp(Nothing, "0", "1", ComboA02.SelectedValue, myV, dx_house, True, "1", Me, TmpDt, False, ComboC43.SelectedValue)
                frm.Close() : frm.Dispose()
                If Not isSelected Then Exit Sub
                SaleItemAdd2_service_item(TmpDt, Trim(r(ColC20) & ""), Trim(r(ColC01) & ""), mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, 1, Me.Name, False, False, "", 1, "", ComboC43.SelectedValue)
                fun_saleItem_服務用料備註(mydt2, mydt3)
                SamMoney(True, True, True)
                service_use_ch_color(DataGridView1, DataGridView2, True)
        End Select
    End Sub

    ''' <summary>Backspace on a service line removes it, as its DL button does.</summary>
    Private Sub DataGridView1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles DataGridView1.KeyPress
        ' Backspace calls the column 0 branch with the current row, so the confirmation and the
        ' single-line blanking apply there too.
        If e.KeyChar = ControlChars.Back AndAlso myDataFlag <> 0 AndAlso DataGridView1.CurrentCell IsNot Nothing Then
            DataGridView1_CellContentClick(DataGridView1, New DataGridViewCellEventArgs(0, DataGridView1.CurrentCell.RowIndex))
        End If
    End Sub

    ''' <summary>The tip of a service line: how to add one while the grid is empty, else its discount note (ColC18).</summary>
    Private Sub DataGridView1_CellMouseEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter
        ' When the first line has no service name, every cell shows the hint for adding a service.
        ' Otherwise a cell shows its line's ColC18 text, or a fallback when that is blank.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.RowIndex > mydt2.Rows.Count - 1 Then Exit Sub
        Dim note As String = mydt2.Rows(e.RowIndex)(ColC18).ToString.Trim
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = If(mydt2.Rows(0)(ColC01Name).ToString.Trim = "", fw("任意列點擊滑鼠2下，新增服務"), If(note = "", fw("無折扣說明"), note))
    End Sub
#End Region

#Region "銷貨明細 (DataGridView2, mydt3), as frmQuotation.12-16.vb"
    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        If myDataFlag = 0 OrElse DataGridView2.RowCount <= 0 Then Exit Sub
        ' As in the service grid, a click on the header of column 0 while adding or editing only
        ' shows a hint.
        If e.ColumnIndex = 0 AndAlso e.RowIndex < 0 Then MsgBox_fw("商品名稱任意列點擊2下，即可新增多筆商品。" & strNewLine2 & "點擊【單價】若呈現綠色，可直接輸入，也可點擊2下", MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>The item code or name adds the goods picked (PuC274 "C" the sale-code picker with its sets, else the item list) with the
    ''' promotions they meet; the salesperson column sets the salesperson; a green price the price screen; the picture shows enlarged.</summary>
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        ' The guard uses mydt3's row count, so a double click on a grid row with no data row does
        ' nothing in any column.
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt3.Rows.Count Then Exit Sub
        Dim lsHelpS() As String = Nothing, lsHelpSX() As String = Nothing
        Select Case e.ColumnIndex
            Case ItemColC01, ItemColC01Name
                If myDataFlag = 0 Then Exit Sub
                Dim lb As Boolean, vSql As String = "", dt As New DataTable
                Try
                    ' leDaBiCo_dg2 is cleared while lines are added. Exit Sub after a cancelled
                    ' picker still goes through the Finally, which restores the flag and runs
                    ' dg2_DataBindingComplete_sub once.
                    leDaBiCo_dg2 = False
                    If PuC274 = "C" Then
                        Dim fsd As New frmDailySaleSaleCode2
                        fsd.Owner = Me : lb = fsd.gHelp(lsHelpS, lsHelpSX, "1", "", "", False, True, "False", "", Name) : fsd.Close() : fsd.Dispose()
                    Else
                        Dim fs As New frmItemSelectAll
                        fs.Owner = Me : lb = fs.gHelp(lsHelpS, "0", "1", ComboA02.SelectedValue, vSql, dx_house, True, "1", Me, dt, False, ComboC43.SelectedValue, False) : fs.Close() : fs.Dispose()
                    End If
                    If Not lb Then Exit Sub
                    Dim strEmpID As String = GetEmpIDName(TxtC04.Text.Trim)
                    SaleItemAdd(lsHelpS, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, False, False, lcd1, 1, strEmpID, ComboC43.SelectedValue, TxtC04.Text, 1, 0, "", "", "", False, True, leDaBiCo_dg2)
                    ' Only frmItemSelectAll is given dt, so with PuC274 "C" dt stays empty and
                    ' promotions always run. After the item list, they run only if it left dt
                    ' empty.
                    If dt.Rows.Count <= 0 Then
                        ' Copy followed by Clear gives an empty table with mydt3's columns for
                        ' fun_折扣活動 to fill. A failure only shows sLog; the lines already added
                        ' stay.
                        Dim myLogDt As DataTable = mydt3.Copy(), sLog As String = ""
                        myLogDt.Clear()
                        If Not fun_折扣活動(AdoConn1, mydt3, myLogDt, TxtC01.Text, ComboC43.SelectedValue, TxtC04.Text, sLog, False) Then
                            MsgBox_fw(sLog, MsgBoxStyle.OkOnly, "")
                        Else
                            SaleItemAddfree(myLogDt, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me.Name, lcd1, 1, "", ComboC43.SelectedValue)
                            SaleCodeAdd2free(myLogDt, mydt2, ComboC05, DataGridView1, "", 1, "")
                        End If
                        If lsHelpSX IsNot Nothing Then SaleItemAddGroupTest(lsHelpSX, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, lcd1, strEmpID, "", 1, 0)
                        offtable(False, True, TxtC04, mydt2, mydt3, DataGridView2, ItemColImage, DataGridView1, True, ComboC05, ComboC43.SelectedValue, 1)
                    End If
                    SamMoney(True, True, True)
                    service_use_ch_color(DataGridView1, DataGridView2, False)
                    ' After the add, the totals, colouring and header sums are redone, Timer1
                    ' colours the new lines on its next tick, and lcd2 is refreshed for show_lcd.
                    getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, True, Nothing, False)
                    Timer1.Enabled = True
                    lcd2 = lcd2_money() : show_lcd()
                Catch ex As Exception
                    ShowMsg(Me, ex, Err, "", False)
                Finally
                    leDaBiCo_dg2 = True
                    dg2_DataBindingComplete_sub()
                End Try
            Case ItemColC05Name
                If myDataFlag = 0 OrElse Trim(mydt3.Rows(e.RowIndex)(ItemColC01) & "") = "" Then Exit Sub
                Dim lsHelp As String = ShowHelp.GetHelp("1", "1.2", "", "space", "", "", True, ComboC43, "", TxtC04.Text.Trim())
                If lsHelp.Trim() = "" Then Exit Sub
                lsHelpS = Split(lsHelp, "|_|")
                Dim rows As IEnumerable(Of DataRow) = {mydt3.Rows(e.RowIndex)}
                Dim I As Integer = 0
                If Trim(lsHelpS(0)) = "" Then
                    lsHelpS = {"", ""}
                ElseIf mydt3.Rows.Count > 1 Then
                    datatable_group(mydt3, I, "C05")
                    If I <= 1 AndAlso MsgBox_fw(fw("全部一起變更為同人員？"), MsgBoxStyle.OkCancel, "") = MsgBoxResult.Ok Then
                        rows = mydt3.Rows.Cast(Of DataRow)().Where(Function(r) Trim(r(ItemColC01) & "") <> "")
                    End If
                End If
                For Each r As DataRow In rows
                    r(ItemColC05) = lsHelpS(0) : r(ItemColC05Name) = lsHelpS(1)
                Next
            Case ItemColC03
                ' The price screen opens only when CellEnter coloured the cell SelectColor, that
                ' is when its value differs from ItemColstaffp outside the zero-value exception.
                If myDataFlag = 0 OrElse DataGridView2.Item(e.ColumnIndex, e.RowIndex).Style.BackColor <> SelectColor Then Exit Sub
                Dim fv As New frmSaleOff2 : fv.Owner = Me : fv.Text = pub_價格設定
                If fv.setPrice(mydt3, e.RowIndex, "", False, False, "") Then SamMoney(True, True, True)
            Case ItemColImage
                ' The file name is the item code added directly after Image\Item under Apppath,
                ' with no extension added. Nothing opens when the file does not exist.
                Dim mypic As String = Apppath & "\Image\Item" & mydt3.Rows(e.RowIndex)(ItemColC01)
                If My.Computer.FileSystem.FileExists(mypic) Then frmLoadImage.gHelp(mypic)
        End Select
    End Sub

    ''' <summary>Quantity and discount are keyed (UnLockColor), the price too unless PuC951 locks it; the amount is keyed freely when the
    ''' line has stock, else only as PuC52/PuC715 allow (SelectColor).</summary>
    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        With DataGridView2
            Dim st As DataGridViewCellStyle = .Item(e.ColumnIndex, e.RowIndex).Style
            Select Case e.ColumnIndex
                ' The name, salesperson, batch and date cells only take the selection colour, and
                ' no editing begins in them.
                Case ItemColC01Name, ItemColC05Name, ItemCol批號, ItemCol有效日
                    st.BackColor = SelectColor : st.SelectionBackColor = SelectColor
                Case ItemColC02, ItemColC06
                    st.BackColor = UnLockColor : st.SelectionBackColor = UnLockColor
                    .BeginEdit(True)
                Case ItemColC04
                    ' With PuC951 "A", ItemColC04 keeps the row colour and no editing begins. With
                    ' any other value it is unlocked like quantity and discount.
                    If PuC951 = "A" Then
                        st.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor : st.SelectionBackColor = Color.White
                    Else
                        st.BackColor = UnLockColor : st.SelectionBackColor = UnLockColor
                        .BeginEdit(True)
                    End If
                Case ItemColC03
                    st.SelectionBackColor = UnLockColor
                    Dim stock As Double = CDBL_X(.Item(ItemColstaffp, e.RowIndex).Value & "")
                    ' ItemColC03 is compared with ItemColstaffp on the same line. For example, 120
                    ' against 120 is unlocked; 100 against 120 gets SelectColor; a staffp of 0 is
                    ' unlocked unless PuC52 is "B" or PuC715 is "A". Editing begins in every case.
                    If CDBL_X(.Item(e.ColumnIndex, e.RowIndex).Value & "") = stock OrElse (stock = 0 AndAlso PuC52 <> "B" AndAlso PuC715 <> "A") Then
                        st.BackColor = UnLockColor
                    Else
                        st.BackColor = SelectColor
                    End If
                    .BeginEdit(True)
                Case Else
                    st.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor : st.SelectionBackColor = st.BackColor
            End Select
        End With
    End Sub

    Private Sub DataGridView2_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellLeave
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        With DataGridView2.Item(e.ColumnIndex, e.RowIndex).Style
            ' The cell colour goes back to the row default in every column, and the four keyed
            ' columns are passed to BeginEdit again.
            .BackColor = DataGridView2.Rows(e.RowIndex).DefaultCellStyle.BackColor : .SelectionBackColor = .BackColor
        End With
        Select Case e.ColumnIndex
            Case ItemColC02, ItemColC03, ItemColC04, ItemColC06
                DataGridView2.BeginEdit(False)
        End Select
    End Sub

    Private Sub DataGridView2_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellValidated
        If e.RowIndex >= 0 Then DataGridView2.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    ''' <summary>Quantity, price, amount and discount take numbers only; with a negative quantity the amount must not be positive.</summary>
    Private Sub DataGridView2_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        ' Empty text passes here; CellValueChanged later turns a non-numeric value into 0.
        If myDataFlag = 0 OrElse e.FormattedValue.ToString.Length = 0 Then Exit Sub
        Dim what As String
        Select Case e.ColumnIndex
            Case ItemColC02 : what = "數量"
            Case ItemColC03, ItemColC04 : what = "金額"
            Case ItemColC06 : what = "折扣"
            Case Else : Exit Sub
        End Select
        Dim msg As String = ""
        If Not IsNumeric_X(e.FormattedValue.ToString) Then
            msg = fw("錯誤!!" & what & "，請輸入數值，勿輸入全形字體。")
        ElseIf e.ColumnIndex = ItemColC04 AndAlso e.RowIndex < mydt3.Rows.Count AndAlso CDBL_X(mydt3.Rows(e.RowIndex)(ItemColC02)) < 0 AndAlso CDBL_X(e.FormattedValue.ToString) > 0 Then
            msg = fw("錯誤!!數量為負數,金額必須為負數。")
        End If
        If msg = "" Then Exit Sub
        DataGridView2.Rows(e.RowIndex).ErrorText = msg
        e.Cancel = True
        DataGridView2.CancelEdit()
        MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>Quantity, price or discount give the amount (C04 = C03 × C02 × C06 / 100; a new price resets the discount to 100, or 0
    ''' for a zero price), an amount gives the discount back; then the line offers, the promotions (on quantity always, else with
    ''' PuC957 "A") and the totals.</summary>
    Private Sub DataGridView2_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= mydt3.Rows.Count Then Exit Sub
        Dim r As DataRow = mydt3.Rows(e.RowIndex)
        Select Case e.ColumnIndex
            Case ItemColC02, ItemColC03, ItemColC04, ItemColC06
            Case Else
                Exit Sub
        End Select
        ' The binding flag is cleared for the whole update, because changing the row below rebinds
        ' the grid.
        leDaBiCo_dg2 = False
        Try
            If Not IsNumeric(r(e.ColumnIndex)) Then r(e.ColumnIndex) = 0
            Select Case e.ColumnIndex
                Case ItemColC03
                    r(ItemColC06) = If(CDbl(r(ItemColC03)) = 0, 0, 100)
                Case ItemColC04
                    ' A new ItemColC04 gives the discount back. For example, 240 / 2 / 150 = 0.8,
                    ' which gives 80. A zero ItemColC03 or ItemColC02 gives 0.
                    r(ItemColC06) = If(CDbl(r(ItemColC03)) <> 0 AndAlso CDbl(r(ItemColC02)) <> 0, RoundS(CDbl(r(ItemColC04)) / CDbl(r(ItemColC02)) / CDbl(r(ItemColC03)), 2) * 100, 0)
            End Select
            ' Every change except to ItemColC04 itself recomputes it as C03 × C02 × C06 / 100,
            ' rounded with intRound_金額. For example, 150 × 2 × 80 / 100 = 240.
            If e.ColumnIndex <> ItemColC04 Then r(ItemColC04) = RoundS(CDbl(r(ItemColC03)) * CDbl(r(ItemColC02)) * CDbl(r(ItemColC06)) / 100, intRound_金額)
            If e.ColumnIndex = ItemColC02 Then fun_saleItem_服務用料備註(mydt2, mydt3)
            offtoTBop("B", mydt3, ComboC43.SelectedValue & "", e.ColumnIndex <> ItemColC02, e.RowIndex)
            If e.ColumnIndex = ItemColC02 Then comp_start(mydt2, mydt3, AdoConn1, DataGridView1, DataGridView2, ComboC05, ItemColImage, "", ComboC43.SelectedValue, True, True, False)
            ' A quantity change always checks the promotions; other columns check them only when
            ' PuC957 is "A". Free goods and services are added only when fun_折扣活動 succeeds and
            ' returns rows.
            If e.ColumnIndex = ItemColC02 OrElse PuC957 = "A" Then
                Dim dtfree3 As DataTable = mydt3.Copy, dt_msg3 As String = ""
                dtfree3.Clear()
                If Not fun_折扣活動(AdoConn1, mydt3, dtfree3, TxtC01.Text, ComboC43.SelectedValue, TxtC04.Text, dt_msg3) Then
                    MsgBox_fw(dt_msg3)
                ElseIf dtfree3.Rows.Count > 0 Then
                    SaleItemAddfree(dtfree3, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me.Name, lcd1, 1, "", ComboC43.SelectedValue)
                    SaleCodeAdd2free(dtfree3, mydt2, ComboC05, DataGridView1, "", 1)
                End If
            End If
            SamMoney(True)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' The binding flag is set back only when leDBBiCo_dg2_Scroll is True. Otherwise it
            ' stays False after this handler returns.
            If leDBBiCo_dg2_Scroll Then leDaBiCo_dg2 = True
        End Try
    End Sub

    ''' <summary>Backspace on a line removes it, as its DL button does (DataGridView2_CellContentClick in frmDailySale.6.vb).</summary>
    Private Sub DataGridView2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles DataGridView2.KeyPress
        ' Backspace passes column 0 and the current row to the content click handler, as a click
        ' on the line's first column would.
        If e.KeyChar = ControlChars.Back AndAlso myDataFlag <> 0 AndAlso DataGridView2.CurrentCell IsNot Nothing Then
            DataGridView2_CellContentClick(DataGridView2, New DataGridViewCellEventArgs(0, DataGridView2.CurrentCell.RowIndex))
        End If
    End Sub

    ''' <summary>The tip of a line: how to add goods while the grid is empty, else its discount note (ItemColC11).</summary>
    Private Sub DataGridView2_CellMouseEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellMouseEnter
        ' When the first line has no item name, every cell shows the hint for adding goods.
        ' Otherwise a cell shows its line's ItemColC11 text, or a fallback.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.RowIndex > mydt3.Rows.Count - 1 Then Exit Sub
        Dim note As String = mydt3.Rows(e.RowIndex)(ItemColC11).ToString.Trim
        DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = If(mydt3.Rows(0)(ItemColC01Name).ToString.Trim = "", fw("任意列點擊滑鼠2下，新增商品"), If(note = "", fw("無折扣說明"), note))
    End Sub

    ' as in frmReturnSale.Events.vb: a header double click switches the item grid between its place and the whole form.
    Private Sub DataGridView2_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridView2.ColumnHeaderMouseDoubleClick
        ' Tag is Nothing while the grid is in its normal place. Enlarging stores the grid's Bounds
        ' in Tag and fills the form from top 55, 85 pixels short of the client height, with the
        ' big image height. For example, a 1200 × 800 client area gives a grid 1200 wide and 715
        ' high.
        If DataGridView2.Tag Is Nothing Then
            DataGridView2.Tag = DataGridView2.Bounds
            DataGridView2.BringToFront()
            reGVitem(DataGridView2, 55, Me.ClientSize.Width, Me.ClientSize.Height - 85, PuBigImageHight, ItemColImage, True)
        Else
            ' Restoring reads the saved rectangle, clears Tag and passes the saved top, width and
            ' height to reGVitem. Left is set separately afterwards, because reGVitem is not given
            ' it.
            Dim b As Rectangle = CType(DataGridView2.Tag, Rectangle)
            DataGridView2.Tag = Nothing
            reGVitem(DataGridView2, b.Top, b.Width, b.Height, PuImageHight, ItemColImage, False)
            DataGridView2.Left = b.Left
        End If
    End Sub
#End Region

End Class
