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
        Fun_Days.sub_FormLoadMose(True)
        Try
            CHVIS()
            Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & title1
            dx_house = PuWarehouse
            ComboLists(ComboC05, funEmpSql("A", New ComboBox, True, "", 0), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' The line tables with the columns the line helpers fill, as frmDailySale's subShowData reads them.
            mydt2 = SqlTableP(AdoConn1, "select 'DL' as G1D,a.*,b.C01 as C01Name,'' as C04Name,'' as C15Name,'' as G1Flag,0 as DefAmt,'' as DisType,'' as DisCode,'' as DisDelID,0 as DedPoint" &
                              " from TBB010 a left join TBA015 b on a.C01=b.A01 where a.A01=?", "")
            mydt3 = SqlTableP(AdoConn1, "select 'DL' as G2D,'' as G2Image,a.*,b.C01 as C01Name,'' as Unit,'' as C05Name,'' as kindid,0 as staffp,'' as G2Flag,'' as C17List," &
                              "0 as inv,0 as ord,0 as pur,0 as DefAmt,b.C59 as free,'' as DisType,'' as DisCode,'' as DisDelID,0 as DedPoint" &
                              " from TBB011 a left join TBA011 b on a.C01=b.A01 where a.A01=?", "")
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

End Class
