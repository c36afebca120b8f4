Partial Public Class frmDailySalePOSEZ

    ' Handlers as frmDailySale (the same screen with the same grids and columns) has them.

    ' as in frmDailySale.6.vb
    Private Sub DataGridView2_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError
        e.ThrowException = False
    End Sub

    ' as in frmDailySale.8.vb
    Private Sub LinkLabel2_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        '----------------------------
        Dim f As New frmReturnSale
        f.gHelp(TxtA01.Text, False)
        f.Close()
        f.Dispose()
    End Sub

    ''' <summary>The screen starts on an empty sale of today at the user's store, with the input mode of the store's sale type.</summary>
    Private Sub frmDailySalePOSEZ_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        lblTime.Text = Format(Now, "yyyy/MM/dd HH:mm") : Timer1.Enabled = True
        Fun_Days.sub_FormLoadMose(True)
        Try
            CHVIS()
            Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & title1
            dx_house = PuWarehouse
            ComboLists(ComboC05, funEmpSql("A", New ComboBox, True, "", 0), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' The line tables with the columns the grid handlers index by and the line helpers fill, as frmDailySale reads them.
            mydt2 = SqlTableP(AdoConn1, frmDailySale.SaleLinesSql(True), "")
            mydt3 = SqlTableP(AdoConn1, frmDailySale.SaleLinesSql(False), "")
            ShowGrid()
            Sub_設定初始值()
            ch_vis1()
            Set_first(True)
            Sub_當日最新交易序號(AdoConn1)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            Fun_Days.sub_FormLoadMose(False)
        End Try
    End Sub

    ' as in frmACS.vb
    Private Sub frmDailySalePOSEZ_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        SubAutoFromX(Me, PrevResizeX, PrevResizeY)
    End Sub

    ' as in frmDailySale.6.vb
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>The input modes take the look of RbP_CheckedChanged (frmDailySalePOSEZ.4.vb), and the input box the focus.</summary>
    Private Sub rbPCode_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbPCode.CheckedChanged, rbPID.CheckedChanged, rbSID.CheckedChanged, rbCid.CheckedChanged, rbOff.CheckedChanged, rbSend.CheckedChanged, RBComp.CheckedChanged
        Dim rb As RadioButton = CType(sender, RadioButton)
        rb.FlatStyle = If(rb.Checked, FlatStyle.Standard, FlatStyle.Popup)
        rb.ForeColor = If(rb.Checked, Color.DarkRed, Color.Black)
        If rb.Checked Then TxtIn.Focus()
    End Sub

    Private Sub rbPCode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rbPCode.Click, rbPID.Click, rbOff.Click
        TxtIn.Text = ""
        TxtIn.Focus()
    End Sub

    ' as btnClosePan in frmDailySalePOSEZ.7.vb, for the quick-key panel.
    Private Sub panClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles panClose.Click
        panQKey.Visible = False
    End Sub

    ''' <summary>清空: the remark keyed on the keypad panel.</summary>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClear.Click
        txtC03.Text = ""
        txtC03.Focus()
    End Sub

    ''' <summary>Enter takes the goods keyed or scanned, as a quick key of type "A" does (key_pro in frmDailySalePOSEZ.11.vb).</summary>
    Private Sub TxtIn_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TxtIn.KeyPress
        If e.KeyChar <> Chr(13) OrElse TxtIn.Text.Trim = "" Then Exit Sub
        e.Handled = True
        Try
            Dim found As Boolean = True
            Sub_輸入商品(AdoConn1, True, lcd1, found)
            lcd2 = lcd2_money()
            show_lcd()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ' as in frmCustOrder.Events.vb: the sale date from the calendar.
    Private Sub TxtC01_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC01.DoubleClick
        If TxtC01.ReadOnly Then Exit Sub
        TxtC01.Text = SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    ''' <summary>The "checked out" sign (LabelCOK) that the checkout shows goes away after its time.</summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        LabelCOK.Visible = False
    End Sub

    ' as in frmCustOrder.Events.vb
    Private Sub TimerMSG_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerMSG.Tick
        TimerMSG.Enabled = False
        LabelMSG.Visible = False
    End Sub

    ''' <summary>F8 the rights of the screen; the function keys run the quick keys set for them (key_pro, Fun_App.key_tb).</summary>
    Private Sub frmDailySalePOSEZ_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID) : Exit Sub
        If e.KeyCode < Keys.F1 OrElse e.KeyCode > Keys.F24 OrElse Not key_tb.Columns.Contains("C01") Then Exit Sub
        Dim msgx As String = ""
        key_pro(e.KeyValue, msgx)
    End Sub

    ''' <summary>The seat the screen held is freed, the customer screen and the floating picker close, the tax setting comes back.</summary>
    Private Sub frmDailySalePOSEZ_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Dim sw As String = ""
        If LabelTBID.Text.Trim <> "" Then endtable(LabelTBID.Text, sw)
        PuC21 = O_PUC21
        frmtwoscreen1.Close() : DailySaleSaleCode22.Close()
    End Sub

    ''' <summary>The clock (Timer1 ticks each minute, as on the seat screen).</summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        lblTime.Text = Format(Now, "yyyy/MM/dd HH:mm")
    End Sub

    ''' <summary>自訂編號: a number of the cashier's own for the sale (kept as its remark and printed as its place); none gives the button back.</summary>
    Private Sub ButtonNO_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonNO.Click
        Dim ls As String = ""
        If Not Numeric1.gHelp(ls, False, fw("自訂編號"), False) Then Exit Sub
        ButtonNO.Text = If(ls.Trim = "", fw("自訂編號"), ls.Trim.PadLeft(2, "0"c))
    End Sub

    ''' <summary>計時: the time limit keyed (minutes) starts now and ends that much later (LabelT20TIME|LabelT20TIMEend are saved with the sale).</summary>
    Private Sub TxtTime_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtTime.TextChanged
        Dim m As Double = CDBL_X(TxtTime.Text)
        LabelT20TIME.Text = If(m > 0, Format(Now, "yyyy/MM/dd HH:mm"), "")
        LabelT20TIMEend.Text = If(m > 0, Format(Now.AddMinutes(m), "yyyy/MM/dd HH:mm"), "")
    End Sub

    ''' <summary>A new stored-value deposit changes the amount due and shows on the customer display.</summary>
    Private Sub TxtC26_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC26.TextChanged
        If Not IsHandleCreated OrElse Not IsNumeric(TxtC26.Text) Then Exit Sub
        SamMoney(False, False, True, False)
        If CDBL_X(TxtC26.Text) <> 0 Then lcd1 = lcd1_money(fw("儲值存入"), TxtC26.Text) : show_lcd()
    End Sub

    ''' <summary>消費回饋 (hidden here) is saved as a number: other text is 0.</summary>
    Private Sub txtC49_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtC49.TextChanged
        If Not IsNumeric(txtC49.Text) Then txtC49.Text = "0"
    End Sub

#Region "服務 (DataGridView1) and 商品 (DataGridView2): read-only grids keyed through the number pad (KG1/KG2)"
    ''' <summary>A double click on a service line keys its quantity (KG2).</summary>
    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.DoubleClick
        If DataGridView1.CurrentRow Is Nothing OrElse DataGridView1.CurrentRow.Index >= mydt2.Rows.Count Then Exit Sub
        Dim i As Integer = DataGridView1.CurrentRow.Index
        If Trim(mydt2.Rows(i)(ColC01) & "") <> "" Then KG2(i, mydt2.Rows(i)(ColC01Name) & "")
    End Sub

    ''' <summary>A double click on a goods line keys its quantity (KG1).</summary>
    Private Sub DataGridView2_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView2.DoubleClick
        If DataGridView2.CurrentRow Is Nothing OrElse DataGridView2.CurrentRow.Index >= mydt3.Rows.Count Then Exit Sub
        Dim i As Integer = DataGridView2.CurrentRow.Index
        If Trim(mydt3.Rows(i)(ItemColC01) & "") <> "" Then KG1(i, mydt3.Rows(i)(ItemColC01Name) & "")
    End Sub

    ''' <summary>A goods line clicked names it (lblItem) and turns the input to goods, as DataGridView1_CellClick does for services.</summary>
    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt3.Rows.Count Then Exit Sub
        If Trim(mydt3.Rows(e.RowIndex)(ItemColC01) & "") <> "" Then show_lblitem(DataGridView2)
        RbP.Checked = True
        TxtIn.Text = "" : TxtIn.Focus()
    End Sub

    ''' <summary>DL removes the service line (the last one is emptied) with the goods used for it.</summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 OrElse e.ColumnIndex <> 0 OrElse e.RowIndex >= mydt2.Rows.Count Then Exit Sub
        Dim r As DataRow = mydt2.Rows(e.RowIndex)
        If mydt2.Rows.Count = 1 AndAlso Trim(r(ColC01) & "") = "" Then Exit Sub
        If MsgBox_fw(LanguageText("1219", "") & strNewLine & r(ColC01Name) & "，[" & Trim(r(ColC01) & "") & "]", MsgBoxStyle.OkCancel, "") <> vbOK Then Exit Sub
        lcd1 = fw("刪-") & PrnStr(27, r(ColC01Name).ToString.Trim, False)
        Dim removed As Boolean = False
        fun_saleItem_服務用料商品移除(r(ColC20) & "", mydt3, removed)
        If mydt2.Rows.Count = 1 Then
            For Each c As Integer In {ColC01, ColC01Name, ColC09, ColC10, ColC15, ColC15Name, ColC17, ColC04, ColC04Name}
                r(c) = ""
            Next
            r(ColC02) = 0 : r(ColC03) = 0 : r(ColC07) = 100 : r(ColC22) = 1
        Else
            mydt2.Rows.Remove(r)
            comp_start(mydt2, mydt3, AdoConn1, DataGridView1, DataGridView2, ComboC05, 1, "", PuWarehouse, True, True, True, 1)
        End If
        SamMoney(True, True, True, True)
        show_lblitem(DataGridView1)
        show_lcd()
    End Sub

    ''' <summary>DL removes the goods line (the last one is emptied), then the promotions are met again (as frmDailySale.6.vb).</summary>
    Private Sub DataGridView2_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If e.RowIndex < 0 OrElse e.ColumnIndex <> 0 OrElse e.RowIndex >= mydt3.Rows.Count Then Exit Sub
        Dim r As DataRow = mydt3.Rows(e.RowIndex)
        If mydt3.Rows.Count = 1 AndAlso Trim(r(ItemColC01) & "") = "" Then Exit Sub
        If MsgBox_fw(LanguageText("1219", "") & strNewLine & r(ItemColC01Name) & "，[" & Trim(r(ItemColC01) & "") & "]", MsgBoxStyle.OkCancel, "") <> vbOK Then Exit Sub
        lcd1 = fw("刪-") & PrnStr(27, r(ItemColC01Name).ToString.Trim, False)
        If mydt3.Rows.Count = 1 Then
            For Each c As Integer In {ItemColC01, ItemColC01Name, ItemColUnit, ItemCol批號, ItemCol有效日, ItemColC07, ItemColC08, ItemColC10, ItemColC05, ItemColC05Name, ItemColkindid, ItemColC17}
                r(c) = ""
            Next
            r(ItemColImage) = Nothing : r(ItemColC02) = 0 : r(ItemColC03) = 0 : r(ItemColC04) = 0 : r(ItemColC06) = 100 : r(ItemColstaffp) = 0
        Else
            mydt3.Rows.Remove(r)
            comp_start(mydt2, mydt3, AdoConn1, DataGridView1, DataGridView2, ComboC05, 1, "", PuWarehouse, True, True, False, 1)
        End If
        fun_saleItem_服務用料備註(mydt2, mydt3)
        If leOpen折扣 Then
            Dim free As DataTable = mydt3.Copy, msg As String = ""
            free.Clear()
            If Not fun_折扣活動(AdoConn1, mydt3, free, TxtC01.Text, PuWarehouse, TxtC04.Text, msg, False) Then
                MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
            Else
                SaleItemAddfree(free, mydt3, ComboC05, DataGridView2, 1, dx_house, Me.Name, lcd1, 1, "", PuWarehouse)
                SaleCodeAdd2free(free, mydt2, ComboC05, DataGridView1, "", 1, "")
            End If
        End If
        SamMoney(True, True, True, True)
        show_lblitem(DataGridView2)
        show_lcd()
    End Sub

    ''' <summary>Backspace on a goods line removes it, as its DL button does.</summary>
    Private Sub DataGridView2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles DataGridView2.KeyPress
        If e.KeyChar = ControlChars.Back AndAlso DataGridView2.CurrentCell IsNot Nothing Then
            DataGridView2_CellContentClick(DataGridView2, New DataGridViewCellEventArgs(0, DataGridView2.CurrentCell.RowIndex))
        End If
    End Sub

    ''' <summary>The cell on which the cashier stands is marked (SelectColor) and its line named; leaving gives the line's colour back.</summary>
    Private Sub DataGridView_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter, DataGridView2.CellEnter
        Dim gv As DataGridView = CType(sender, DataGridView)
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        gv.Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = SelectColor
        show_lblitem(gv)
    End Sub

    Private Sub DataGridView_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellLeave, DataGridView2.CellLeave
        Dim gv As DataGridView = CType(sender, DataGridView)
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        gv.Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = gv.Rows(e.RowIndex).DefaultCellStyle.BackColor
    End Sub

    Private Sub DataGridView_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellValidated, DataGridView2.CellValidated
        If e.RowIndex >= 0 Then CType(sender, DataGridView).Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    ''' <summary>Quantity, price, amount and discount of a goods line take numbers only.</summary>
    Private Sub DataGridView2_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        Select Case e.ColumnIndex
            Case ItemColC02, ItemColC03, ItemColC04, ItemColC06
                If e.FormattedValue.ToString.Length = 0 OrElse IsNumeric_X(e.FormattedValue.ToString) Then Exit Sub
                Dim msg As String = fw("錯誤!!請輸入數值，勿輸入全形字體。")
                DataGridView2.Rows(e.RowIndex).ErrorText = msg
                e.Cancel = True
                DataGridView2.CancelEdit()
                funMsgbox(msg)
        End Select
    End Sub

    ''' <summary>A new quantity, price or discount of a goods line gives its amount (C04 = C03 × C02 × C06 / 100), the totals and the
    ''' colour of returned (negative) lines.</summary>
    Private Sub DataGridView2_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt3.Rows.Count Then Exit Sub
        Select Case e.ColumnIndex
            Case ItemColC02, ItemColC03, ItemColC06
                Dim r As DataRow = mydt3.Rows(e.RowIndex)
                r(ItemColC04) = RoundS(CDBL_X(r(ItemColC03)) * CDBL_X(r(ItemColC02)) * CDBL_X(r(ItemColC06)) / 100, intRound_金額)
                SamMoney(True, True, True, True)
                SETCOLOR(DataGridView2)
        End Select
    End Sub
#End Region

    ''' <summary>Every 4 seconds the connection to the database is checked and opened again when it was lost (sub_POS_reuestServer).</summary>
    Private Sub TimerCH_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerCH.Tick
        sub_POS_reuestServer()
    End Sub

End Class
