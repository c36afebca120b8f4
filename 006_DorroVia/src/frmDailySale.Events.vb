Partial Public Class frmDailySale

    ' Handlers as frmDailySalePOSEZ (the same screen with the same grids and columns) has them.

    ' as in frmDailySalePOSEZ.4.vb
    Private Sub CheckBoxPAY1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPAY1.CheckedChanged
        If CheckBoxPAY1.Checked = True Then
            CheckBoxPAY1.ForeColor = Color.DarkRed
        Else
            CheckBoxPAY1.ForeColor = Color.Black
        End If
    End Sub

    ' as in frmDailySalePOSEZ.4.vb
    Private Sub DataGridView2_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView2.DataBindingComplete
        ' Formatting runs only while leDaBiCo_dg2 is True.
        If leDaBiCo_dg2 Then dg2_DataBindingComplete_sub()
    End Sub

    ' as in frmDailySalePOSEZ.7.vb
    Private Sub LabC13_00000_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LabC13_00000.LinkClicked

        ' With myDataFlag "0", mydtAR is handed over unchanged. Otherwise the single-method
        ' amounts are rewritten first.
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
        Dim frmx As New frmCCardSetD()
        frmx.Owner = Me
        frmx.ShowDialog()
    End Sub

    ' as in frmDailySalePOSEZ.Added2.vb
    ''' <summary>The sale's photos.</summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click
        objPicBox.Owner = Me
        objPicBox.ShowDialog()
        load_pic(prtxtPhoto, PictureBox1, objPicBox.prtxtPhoto1)
    End Sub

    ' as in frmDailySalePOSEZ.3.vb
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' These handlers share the form's tables. Callers clear them only after
        ' PrintDocument_print returns.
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
        title1 = fw("銷貨單")
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & title1
        Me.Icon = AppFromIcon()
        Fun_Days.sub_FormLoadMose(True)
        Try
            EZ_POWER(myFromID, True, True, True, True, cmdAdd, cmdEdit, cmdDelete, cmdPrint)
            ComboLists(ComboA02, "Select A01 as cNo,A01+C01 as cText from TBA004", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Combo_Warehouse(ComboC43, fun_ComboWarehouseTSQL("B"), "", Nothing, Nothing, Nothing, True)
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
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01"), mydt1.Columns("A02")}
            myRS.DataSource = mydt1
            myRS.MoveLast()
            myRS.ResetBindings(False)
            subShowData(True, False)
            Locks()
            SetButtons2(True, True)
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
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        SubAutoFromX(Me, PrevResizeX, PrevResizeY)
    End Sub

    Private Sub cmdFirst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFirst.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MoveFirst() : subShowData(True, False) Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrevious.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MovePrevious() : subShowData(True, False) Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNext.Click
        If myRS.Count = 0 Then Exit Sub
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
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        myDataFlag = 2
        Dim msg As String = ChackDataDelete("", False, False)
        If msg <> "" Then myDataFlag = 0 : MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        pub_LockInputs(Me, False)
        DataGridView1.ReadOnly = False : DataGridView2.ReadOnly = False
        SetButtons2(False)
    End Sub

    ' as in frmDailySale.6.vb
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.ThrowException = False
    End Sub

    ' Amounts, tax, card and discounts as in frmCustOrderDelete.4.vb (the same sale layout).
    Private Sub TxtC12_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtC12.KeyUp, TxtC25.KeyUp, TxtC26.KeyUp
        SamMoney(False, False, True)
    End Sub

    Private Sub TxtC36_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtC36.KeyUp
        SamMoney(True, True, True)
    End Sub

    ''' <summary>The discount is always negative: "5" becomes "-5", a lone "-" is left for typing, other text "0".</summary>
    Private Sub TxtC35_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtC35.KeyUp
        Try
            If TxtC35.Text = "-" Then Exit Sub
            If TxtC35.Text = "-0" Then
                TxtC35.Text = "-"
                TxtC35.Select(TxtC35.Text.Length, 0)
            ElseIf IsNumeric(TxtC35.Text) Then
                TxtC35.Text = "-" & TxtC35.Text.Replace("-00", "-").Replace("-0", "-").Replace("-", "")
                TxtC35.Select(TxtC35.Text.Length, 0)
                SamMoney(True, True, True)
            Else
                TxtC35.Text = "0"
                SamMoney(True, True, True)
            End If
        Catch ex As Exception
            TxtC35.Text = "0" : SamMoney(True, True, True)
        End Try
    End Sub

    ' as in frmCustOrder.Events.vb
    Private Sub TxtC35_Leave(sender As Object, e As EventArgs) Handles TxtC35.Leave
        If Not IsNumeric(TxtC35.Text) Then TxtC35.Text = "0"
        If CDbl(TxtC35.Text) > 0 Then TxtC35.Text = (-CDbl(TxtC35.Text)).ToString
        SamMoney(True, True, True)
    End Sub

    ''' <summary>A member card (TBA037 C01, C36 or C37) keyed with Enter picks the customer.</summary>
    Private Sub TxtC04Card_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TxtC04Card.KeyPress
        If TxtC04.ReadOnly OrElse TxtC04Card.Text.Trim = "" OrElse e.KeyChar <> Chr(13) Then Exit Sub
        Try
            Dim strs As String = Fun_GetData(AdoConn1, String.Format(" select Top 1 A01 from TBA037 where C01={0} or C36 ={0} or C37 ={0}", SqlInsert(TxtC04Card.Text, False)), False)
            If strs.Trim = "" Then
                Err.Description = "無此卡片" & "【" & TxtC04Card.Text & "】"
                TxtC04Card.Text = ""
                Err.Raise(1)
            End If
            TxtC04.Text = strs
            DailyDaleGetCustomerData(TxtC04.Text, lcd1)
            TxtC04Card.Text = ""
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Tax on or off: a tax is cleared (the total less stored value, untaxed), no tax is worked out again.</summary>
    Private Sub Txttax2_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Txttax2.DoubleClick
        If Txttax2.ReadOnly Then Exit Sub
        If CDBL_X(Txttax2.Text) <> 0 Then
            Txttax2.Text = "0"
            Txttax3.Text = FormatRound((CDBL_X(TxtC15.Text) - CDBL_X(TxtC14.Text)).ToString, False, False)
        Else
            custax()
        End If
        SamMoney(False, False, True)
    End Sub

    Private Sub Txttax2_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Txttax2.KeyUp
        If Not Txttax2.ReadOnly AndAlso Txttax2.Text <> "" Then SamMoney(False, False, True)
    End Sub

    ''' <summary>A zero amount takes the rest (C13 plus the other one); another is cleared.</summary>
    Private Sub TxtC12_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC12.DoubleClick, TxtC25.DoubleClick
        Dim one As TextBox = CType(sender, TextBox), other As TextBox = If(sender Is TxtC12, TxtC25, TxtC12)
        If one.Text <> "0" Then
            one.Text = "0"
        Else
            one.Text = FormatRound((CDbl(TxtC13.Text) + CDbl(other.Text)).ToString, False, False)
            other.Text = "0"
        End If
        SamMoney(False, False, True)
    End Sub

    ''' <summary>Service ("S") and goods ("I", for the customer) discounts.</summary>
    Private Sub cmdsercut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdsercut.Click, cmdprocut.Click
        Dim fm As New frmSaleOff
        fm.Owner = Me
        If sender Is cmdprocut Then
            fm.pub_type1 = "I" : fm.cus_id = TxtC04.Text.Trim : fm.Text = pub_商品折扣
        Else
            fm.pub_type1 = "S" : fm.Text = pub_服務折扣
        End If
        fm.ShowDialog()
        SamMoney(True, True, True)
    End Sub

    ' as in frmCustOrder.Events.vb
    Private Sub cmdItem_Click(sender As Object, e As EventArgs) Handles cmdItem.Click
        Dim picked As String() = Nothing
        If frmItemSetSelect.gHelp(picked) Then
            SaleICAdd(picked, mydt2, mydt3, DataGridView1, DataGridView2, ComboC05, ItemColImage, dx_house, lcd1, 1D, 1)
            SamMoney(True, True, True)
        End If
    End Sub

    Private Sub cmdPAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPAdd.Click
        Dim frm As New frmItem
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub TimerMSG_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerMSG.Tick
        TimerMSG.Enabled = False
        LabelMSG.Visible = False
    End Sub

    ''' <summary>Goods are keyed by barcode (Tag "A") or by code (Tag "B"), as frmDailySale.11.vb switches them.</summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox2.CheckedChanged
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
        Txttax2_DoubleClick(Txttax2, EventArgs.Empty)
    End Sub

    ' as TxtC04L1 in frmDailySalePOSEZ.4.vb: the customer's card.
    Private Sub TxtC04L_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles TxtC04L.LinkClicked, TxtC04L1.LinkClicked
        If TxtC04.Text = "" Then Exit Sub
        frmCusomer.gHelp("select A01 from TBA037 where A01=" & SqlInsert(TxtC04.Text, False), "")
    End Sub

    ' as in frmDailySalePOSEZ.4.vb
    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        dg_type_to_btn(DataGridView1, "C43", True)
        For ii As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(ii).Height = ItemColDisDelID
        Next
        getGVHeadSum(DataGridView1, mydt2, False, 1, 2, 17, False, Me, False)
    End Sub

    ''' <summary>Finds sales (frmDailySaleQuest) and shows the one picked; Ccopy takes it as a new sale with its lines.</summary>
    Private Sub Cquest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cquest.Click, Ccopy.Click
        Dim aRet() As String = Nothing, aSel() As String = Nothing
        Try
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
        Dim f As New frmDailySaleInput
        f.Owner = Me
        f.ShowDialog()
        f.Dispose()
        Try
            mydt1.Clear()
            AdoConn1.objCmd.CommandText = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.ResetBindings(False)
            myRS.MoveLast()
            subShowData(True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ' as in frmQuotation.Events.vb: the card link reads the card keyed, as Enter in its box does.
    Private Sub lKC705C_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lKC705C.LinkClicked
        TxtC04Card_KeyPress(TxtC04Card, New KeyPressEventArgs(ChrW(Keys.Return)))
    End Sub

    Private Sub TxtC04Card_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC04Card.TextChanged
        lKC705C.Enabled = TxtC04Card.Text.Trim <> ""
    End Sub

    ''' <summary>Item pictures are read once, on the first scroll of the item grid (as frmQuotation.Events.vb).</summary>
    Private Sub DataGridView2_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles DataGridView2.Scroll
        If PubItemImageShow = False OrElse load_pic_x <> 0 Then Exit Sub
        grid_load_pic(DataGridView2, mydt3, ItemColImage, PuImageHight, "C01")
        load_pic_x += 1
    End Sub

    ' as in frmDailySalePOSEZ.7.vb: the coupon is taken off the remark and the discount.
    Private Sub LinkLabC53_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabC53.LinkClicked
        TxtC03.Text = TxtC03.Text.Replace(pub_折價券 + " " + TxtC35.Text.Trim().Replace(",", "") + "】", "")
        TxtC03.Text = TxtC03.Text.Replace(pub_折價券def + " " + TxtC35.Text.Trim().Replace(",", "") + "】", "")
        TxtC53.Text = ""
        TxtC35.Text = "0"
        SamMoney(True, True, True)
    End Sub

End Class
