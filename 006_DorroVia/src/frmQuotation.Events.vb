Partial Public Class frmQuotation

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            subAdd()
            TxtC04.Focus()
        Catch ex As Exception
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Changing is refused when the quotation was deleted meanwhile.</summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        myDataFlag = 2
        Dim msg As String = ChackDataDelete()
        If msg <> "" Then myDataFlag = 0 : MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        UnLocks()
        SetButtons2(False)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        myDataFlag = 0
        subShowData(True, False)
        Locks()
        SetButtons2(True, True, False, False)
    End Sub

    ''' <summary>Imports quotations from Excel (frmQuotationInput), then reloads the list on the last one.</summary>
    Private Sub cmdInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInput.Click
        Dim frm As New frmQuotationInput
        frm.Owner = Me
        frm.ShowDialog()
        Try
            mydt1.Clear()
            mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1 : myRS.MoveLast() : myRS.ResetBindings(False)
            subShowData(True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub cmdPAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPAdd.Click
        Dim frm As New frmItem
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub frmQuotation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID)
    End Sub

    ''' <summary>The quotation's location: items and stock are taken from it from now on.</summary>
    Private Sub ComboC63_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC63.SelectionChangeCommitted
        dx_house = ComboC63.SelectedValue & ""
    End Sub

    ''' <summary>Switches the scan box between item barcode (Tag A) and item code (Tag B).</summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Tag = "A" Then
            CheckBox2.Tag = "B" : CheckBox2.Text = fw("代碼")
        Else
            CheckBox2.Tag = "A" : CheckBox2.Text = fw("條碼")
        End If
    End Sub

    ''' <summary>Enter after a customer code fills in the customer, its delivery and its payment method.</summary>
    Private Sub TxtC04_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC04.KeyPress
        If e.KeyChar <> vbCr OrElse myDataFlag = 0 OrElse TxtC04.Text.Trim = "" Then Exit Sub
        e.Handled = True
        Dim pay As String = "", delivery As String = ""
        DailyDaleGetCustomerData(TxtC04.Text.Trim, True, delivery, pay)
        sub_顧客物流方式變更(delivery)
        sub_顧客付款方式變更(pay)
        SamMoney(True, True, True)
    End Sub

    ''' <summary>Opens the customer's record.</summary>
    Private Sub TxtC04L1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TxtC04L1.LinkClicked, TxtC04L.LinkClicked
        If TxtC04.Text.Trim = "" Then Exit Sub
        Dim frm As New frmCusomer
        frm.Owner = Me
        frm.gHelp_Show(TxtC04.Text.Trim, "")
    End Sub

    ''' <summary>報價備註: the quotation's note, changed in the message screen outside of editing.</summary>
    Private Sub LKC03_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC03.LinkClicked
        If myDataFlag = 1 OrElse myDataFlag = 2 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim stGetStr As String = TxtC03.Text
        Dim frm As New frmMessage
        frm.Owner = Me
        If frm.gHelp(TxtA01.Text, stGetStr, "4") Then
            TxtC03.Text = stGetStr
            LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "1", TxtA01.Text.Trim, "")
        End If
        frm.Close() : frm.Dispose()
    End Sub

    Private Sub LinkTax2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkTax2.LinkClicked
        SubTax2Click()
    End Sub

    ''' <summary>Switches the total between tax included (A) and tax added (B).</summary>
    Private Sub LinkTax3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkTax3.LinkClicked
        If CDBL_X(Txttax3.Text) = 0 Then Exit Sub
        If CDBL_X(TxtC15.Text) = CDBL_X(Txttax3.Text) Then
            LinkTax3.Text = fw("稅額外加總計") : PuC21 = "B" : SamMoney(False, True, True)
            LinkTax2.Visible = True : Labeltax2.Visible = False : Txttax2.ReadOnly = False
        Else
            LinkTax3.Text = fw("稅額內含總計") : PuC21 = "A" : SamMoney(False, True, True)
            LinkTax2.Visible = False : Labeltax2.Visible = True : Txttax2.ReadOnly = True
        End If
    End Sub

    ''' <summary>轉訂單: opens the panel that turns the quotation into an order, dated today.</summary>
    Private Sub linkC45_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkC45.LinkClicked
        If myDataFlag <> 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        TxtBackDay.Text = Cdays()
        panOut.Visible = True : panOut.BringToFront()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        panOut.Visible = False
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        panOut1.Visible = False
    End Sub

    Private Sub TxtBackDay_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBackDay.DoubleClick
        TxtBackDay.Text = ShowHelp.SelectDate(TxtBackDay.Text, "", False, False, False)
    End Sub

    Private Sub TxtC53_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC53.DoubleClick
        If TxtC53.ReadOnly Then Exit Sub
        TxtC53.Text = ShowHelp.SelectDate(TxtC53.Text, "", False, False, False)
        TxtC58_KeyUp(TxtC58, Nothing)
    End Sub

    ''' <summary>The days the quotation stays valid give its expiry date next to them.</summary>
    Private Sub TxtC58_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC58.KeyUp
        If IsNumeric(TxtC58.Text.Trim) AndAlso IsDate(TxtC53.Text) Then
            LabeC58.Text = fw(String.Format("日後到期,到期日{0}", FormatDay(DateAdd(DateInterval.Day, CDBL_X(TxtC58.Text), CDate(TxtC53.Text)), "yyyy/MM/dd")))
        Else
            LabeC58.Text = fw("日後到期")
        End If
    End Sub

    ''' <summary>物流單號: opens the carrier's tracking page for the shipment number.</summary>
    Private Sub linkC60_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkC60.LinkClicked
        Dim url As String = ""
        If TxtC59.Text.Trim = "" OrElse TxtC60.Text.Trim = "" Then Exit Sub
        If Not pub_open_Logistics_http(TxtC59.Text.Trim, TxtC60.Text.Trim, True, url) Then MsgBox_fw(url, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>Picks the carrier (TBA104) and its route.</summary>
    Private Sub TxtC59_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC59.DoubleClick
        If TxtC59.ReadOnly Then Exit Sub
        Dim s As String = ShowHelp.GetHelp("TBA103", "COL2", "", "", "", "", True, Nothing, "", "")
        If s.Trim = "" Then Exit Sub
        Dim a() As String = Split(s, "|_|")
        TxtC59.Text = a(0) : TxtC62.Text = IIf(a.Length > 1, a(1), "")
    End Sub

    ''' <summary>A carrier code typed by hand drops the route picked for the previous one.</summary>
    Private Sub TxtC59_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC59.KeyUp
        If e.KeyCode <> Keys.Enter AndAlso e.KeyCode <> Keys.Tab Then TxtC62.Text = ""
    End Sub

    ''' <summary>Once the short click guard after adding lines is over, the grids take clicks again.</summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        leSeleLock = False
    End Sub

    Private Sub TimerFIX_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerFIX.Tick
        TimerFIX.Enabled = False
    End Sub

    ''' <summary>The saved-message note goes away after its time.</summary>
    Private Sub TimerMSG_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMSG.Tick
        TimerMSG.Enabled = False
        LabelMSG.Visible = False
    End Sub

    ''' <summary>The "no quotation yet" hint shown at load goes away after its time.</summary>
    Private Sub TimerMSG3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMSG3.Tick
        TimerMSG3.Enabled = False
        Labelmsg3.Visible = False
    End Sub

    ''' <summary>常用商品: the frequent items picked are added as lines for the quotation's customer, as the item picker adds them.</summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        If myDataFlag = 0 Then Exit Sub
        Dim QQ() As String = Nothing, YY() As String = Nothing
        Dim frm As New frmDailySaleSaleCode2
        frm.Owner = Me
        If frm.gHelp(QQ, YY, "1", "", "", False, False, "2", "", Me.Name) Then AddItems(QQ)
    End Sub

    ''' <summary>Enter after a scanned barcode or typed code adds the item as a line.</summary>
    Private Sub TxtIn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtIn.KeyPress
        If e.KeyChar <> vbCr OrElse TxtIn.Text.Trim = "" OrElse myDataFlag = 0 Then Exit Sub
        e.Handled = True
        Try
            Dim dt1 As New DataTable, strG As String = ""
            If Not fun_TSQL_ItemBaCode(CheckBox2.Tag, CheckBox2.Text, Me.Name, TxtIn.Text, dt1, strG) Then
                Err.Description = strG
                Err.Raise(1)
            End If
            AddItems(New String() {dt1.Rows(0)("A01") & ""})
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            TxtIn.Text = ""
            TxtIn.Focus()
        End Try
    End Sub

    Private Sub AddItems(ByVal codes() As String)
        SaleItemAdd(codes, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, False, False, "", 1, GetEmpIDName(TxtC04.Text.Trim), ComboC63.SelectedValue, TxtC04.Text, 1, 0, "", "", "", False, True, leDaBiCo_dg2)
        offtable(False, True, TxtC04, mydt2, mydt3, DataGridView2, ItemColImage, DataGridView1, True, ComboC05, ComboC63.SelectedValue, 1)
        SamMoney(True, True, True)
        service_use_ch_color(DataGridView1, DataGridView2, False)
        getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, True, Nothing, False)
        leSeleLock = True
        Timer1.Enabled = True : TimerFIX.Enabled = True
    End Sub

    ''' <summary>Double-clicking a header of the item grid switches it between its normal and its enlarged size.</summary>
    Private Sub DataGridView2_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.ColumnHeaderMouseDoubleClick
        DataGridView2.BringToFront()
        If DataGridView2.Location.Y = 55 Then
            PrevResizeX = 0
            OnResize(System.EventArgs.Empty)
        Else
            reGVitem(DataGridView2, 55, DataGridView1.Width, Size.Height - 85, PuBigImageHight, ItemColImage, True)
        End If
    End Sub

    ''' <summary>Item pictures are read once, on the first scroll of the item grid.</summary>
    Private Sub DataGridView2_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView2.Scroll
        If PubItemImageShow = False OrElse load_pic_x <> 0 Then Exit Sub
        grid_load_pic(DataGridView2, mydt3, ItemColImage, PuImageHight, "C01")
        load_pic_x += 1
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ''' <summary>報表: the report panel (panOut1: 商品報價統計, 商品報價明細), which Button4 closes.</summary>
    Private Sub CReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CReport.Click
        panOut1.Visible = Not panOut1.Visible
        If panOut1.Visible Then panOut1.BringToFront()
    End Sub

    ''' <summary>卡片條碼: looks the typed card up (as Enter in the card box does), as frmQuotationEn; the link works once a card is typed.</summary>
    Private Sub lKC705C_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lKC705C.LinkClicked
        TxtC04Card_KeyPress(TxtC04Card, New KeyPressEventArgs(ChrW(Keys.Return)))
    End Sub

    Private Sub TxtC04Card_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC04Card.TextChanged
        lKC705C.Enabled = TxtC04Card.Text.Trim <> ""
    End Sub

    ''' <summary>報價人員: the quoting clerk picked from the staff list while the quotation is typed in, as frmQuotationEn.</summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If myDataFlag = 0 Then Exit Sub
        Dim s As String = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC63, "", "")
        If s.Trim = "" Then Exit Sub
        ComboC05.SelectedValue = Split(s, "|_|")(0)
        TxtC05.Text = ComboC05.Text
    End Sub

#Region "轉訂單、通知、報表"
    ''' <summary>轉訂單: the quotation becomes the order, dated 訂單日期, with the 訂金 typed (frmCustOrder.QuotationToOrder), and shows 已轉訂單.</summary>
    Private Sub btnOut2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOut2.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim msg As String = ""
        If frmCustOrder.QuotationToOrder(AdoConn1, "L", TxtA01.Text.Trim, ComboA02.SelectedValue & "", TxtBackDay.Text, If(IsNumeric(TxtMoney.Text), TxtMoney.Text, Nothing), msg) = "" Then
            MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        End If
        panOut.Visible = False
        subShowData(False)
    End Sub

    ''' <summary>查看: the order this quotation became (the same number, in the order screen).</summary>
    Private Sub linkQry_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles linkQry.LinkClicked
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim f As New frmCustOrder
        f.gHelp(TxtA01.Text.Trim, False)
    End Sub

    ''' <summary>通知顧客報價狀況: the quotation mailed to the customer (frmSMailMsg form "1", 報價); a sent mail marks it notified (C76 N, C75 the time).</summary>
    Private Sub LinkLabelEMAIL_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelEMAIL.LinkClicked
        If myDataFlag <> 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim ff As New frmSMailMsg
        ff.Owner = Me
        If ff.gHelp(TxtA01.Text.Trim, "1", "報價單", True, False, "xls", "", "") Then
            lblC75.Text = dayHms()
            SqlP_Exec(AdoConn1, "update TBB009L set C75=?,C76='N' where A01=? and A02=?", lblC75.Text, TxtA01.Text.Trim, ComboA02.SelectedValue & "")
        End If
    End Sub

    ''' <summary>收款方式 (C47) / 訂金收款方式 (C90): a payment method of TBB009AC picked while the quotation is edited.</summary>
    Private Sub LinkLabC47_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabC47.LinkClicked, LinkLabC90.LinkClicked
        If myDataFlag = 0 Then Exit Sub
        Dim a() As String = Split(ShowHelp.GetHelp("4", "COL2", "", "", "", "", True, Nothing, Me.Name, ""), "|_|")
        If a.Length < 2 OrElse a(0).Trim = "" Then Exit Sub
        If sender Is LinkLabC47 Then txtC47.Text = a(0).Trim Else TxtC90.Text = a(0).Trim
        CType(sender, LinkLabel).Text = a(1).Trim
    End Sub

    ''' <summary>商品報價統計 (cmdpr2, per item) / 商品報價明細 (cmdpr3, line by line): the items of the quotations in the list, as an Excel sheet.</summary>
    Private Sub cmdpr2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdpr2.Click, cmdpr3.Click
        panOut1.Visible = False
        Dim nos() As Object = mydt1.AsEnumerable().Select(Function(r) CObj(Trim(r("A01") & ""))).Distinct().ToArray
        If nos.Length = 0 Then MsgBox_fw(fw("查無資料"), MsgBoxStyle.OkOnly, "") : Exit Sub
        Dim inList As String = " in (" & String.Join(",", nos.Select(Function(x) "?")) & ")"
        Dim sql As String
        If sender Is cmdpr2 Then
            sql = "select f.C01 as 商品代碼,max(g.C01) as 商品名稱,sum(f.C02) as 數量,sum(f.C04) as 金額 from TBB011L f left join TBA011 g on f.C01=g.A01" &
                " where f.A01" & inList & " group by f.C01 order by f.C01"
        Else
            sql = "select a.A01 as 報價單號,a.C53 as 日期,a.C49 as 訂購人,f.C01 as 商品代碼,g.C01 as 商品名稱,f.C02 as 數量,f.C03 as 單價,f.C04 as 金額" &
                " from (TBB009L a inner join TBB011L f on a.A01=f.A01 and a.A02=f.A02) left join TBA011 g on f.C01=g.A01 where a.C48='Y' and a.A01" & inList & " order by a.A01,f.A03"
        End If
        Try
            Dim dt As DataTable = SqlP_Table(AdoConn1, sql, nos)
            If dt.Rows.Count = 0 Then MsgBox_fw(fw("查無資料"), MsgBoxStyle.OkOnly, "") Else pub_DtToExcel(dt, "《 " & CType(sender, Button).Text & " 》")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub
#End Region
End Class
