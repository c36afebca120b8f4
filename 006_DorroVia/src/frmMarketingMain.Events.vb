' A marketing-settings screen. On load it fills each combo with fixed value/text pairs, selects
' the current value from the matching PuC* global, and runs the dependent SelectionChangeCommitted
' handlers so that visibility and enabling match the loaded values. ButtonClose_Click writes most
' settings back through SaveOpt, which writes only changed values and updates the PuC* global
' passed ByRef. C957, C751 and C161 are saved as soon as they change, and C726-C728 are saved
' through btnCLOSEM. Four radio buttons stack the sections so that one panel is open at a time,
' and other buttons open related screens or build customer lists for labels, mail and SMS.
Partial Public Class frmMarketingMain

    ''' <summary>The marketing settings with their lists and stored values (as FrmOption, frmMainSalesOff and frmItemWHALL list
    ''' them), the controls that follow them, and the section gy1 names (1-4) opened.</summary>
    Private Sub frmMarketingMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The designer caption is kept; the form name in brackets is added in front of it only
        ' when titletype is set.
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        Icon = AppFromIcon()
        SetFontSize(Me)
        ' The use array pairs A with 使用 and B with 不使用 for the nine on/off combos below.
        Dim use() As String = {"使用", "不使用"}
        For Each c As ComboBox In {ComboC22, ComboC703, ComboC707, ComboC751, ComboC752, ComboC760, ComboC786, ComboC791, ComboC874}
            Fill(c, {"A", "B"}, use)
        Next
        ' For C140 and C141 the meaning is reversed: A is 關閉 and B is 使用. The C22, C140 and C141
        ' handlers depend on this.
        Fill(ComboC140, {"A", "B"}, {"關閉", "使用"}) : Fill(ComboC141, {"A", "B"}, {"關閉", "使用"})
        Fill(ComboC161, {"A", "B"}, {"儲值號碼自動代入(建議)", "儲值號碼手動輸入"})
        ' C712 and C843 list B first, so the stored value B selects the first text shown.
        Fill(ComboC712, {"B", "A"}, {"計算業績", "不計算業績"})
        Fill(ComboC843, {"B", "A"}, {"不使用", "使用"})
        Fill(ComboC29, {"N", "Y"}, {"不使用", "使用"})
        Fill(ComboC113, {"A", "B"}, {"刷條碼、快速結帳門市", "一般使用"})
        ' Option A of C52 is listed only when Pub_USE_XYZ013 is true; otherwise only B and Z are
        ' offered.
        If Pub_USE_XYZ013 Then Fill(ComboC52, {"A", "B", "Z"}, {"依顧客所持卡片，給予折扣", "依顧客身份，多種售價", "不使用"}) Else Fill(ComboC52, {"B", "Z"}, {"依顧客身份，多種售價", "不使用"})
        Fill(ComboC957, {"A", "B", "C", "D", "E", "F"}, {"消費金額,滿額折扣", "消費數量,滿額折扣", "配組商品", "配組商品分類", "配組任意商品", "配組任意商品分類"})
        ' Value and text are the same number strings: 0-36 for the month combos and 0-60 for the
        ' day combos.
        Dim months() As String = Enumerable.Range(0, 37).Select(Function(i) i.ToString).ToArray, days() As String = Enumerable.Range(0, 61).Select(Function(i) i.ToString).ToArray
        Fill(ComboC726, months, months) : Fill(ComboC804, months, months)
        For Each c As ComboBox In {ComboC727, ComboC728, ComboC805, ComboC806}
            Fill(c, days, days)
        Next
        ' The now and cs arrays must stay in the same order, because now(i) is the stored value
        ' for cs(i); e.g. index 9 pairs PuC140 with ComboC140. Both arrays hold 24 entries.
        Dim now() As String = {PuC22, PuC703, PuC707, PuC751, PuC752, PuC760, PuC786, PuC791, PuC874, PuC140, PuC141, PuC161, PuC712, PuC843, PuC29, PuC113, PuC52, PuC957, PuC726, PuC804, PuC727, PuC728, PuC805, PuC806}
        Dim cs() As ComboBox = {ComboC22, ComboC703, ComboC707, ComboC751, ComboC752, ComboC760, ComboC786, ComboC791, ComboC874, ComboC140, ComboC141, ComboC161, ComboC712, ComboC843,
                                ComboC29, ComboC113, ComboC52, ComboC957, ComboC726, ComboC804, ComboC727, ComboC728, ComboC805, ComboC806}
        For i As Integer = 0 To cs.Length - 1
            ' Trim removes padding from the stored values so they match the list values, and each
            ' combo gets the UnLockColor background.
            cs(i).SelectedValue = now(i).Trim : cs(i).BackColor = UnLockColor
        Next
        TxtC909.Text = PuC909
        ' C29 and C52 can be changed only when the login warehouse is 10010; for any other
        ' warehouse they show their stored value but stay disabled.
        ComboC29.Enabled = (PuWarehouse = "10010") : ComboC52.Enabled = ComboC29.Enabled
        ' The C22 handler calls the C140 and C141 handlers, and the C140 handler calls the C707
        ' handler, so calling C22 first sets all the stored-value and ticket controls in the right
        ' order.
        ComboC22_SelectionChangeCommitted(ComboC22, EventArgs.Empty)
        ' Each of these handlers reads only its own combo's SelectedValue, so they can be called
        ' with a Nothing sender.
        For Each h As Action In {Sub() ComboC29_SelectionChangeCommitted(Nothing, EventArgs.Empty), Sub() ComboC52_SelectionChangeCommitted(Nothing, EventArgs.Empty),
                                 Sub() ComboC703_SelectionChangeCommitted(Nothing, EventArgs.Empty), Sub() ComboC752_SelectionChangeCommitted(Nothing, EventArgs.Empty),
                                 Sub() ComboC760_SelectionChangeCommitted(Nothing, EventArgs.Empty), Sub() ComboC786_SelectionChangeCommitted(Nothing, EventArgs.Empty),
                                 Sub() ComboC791_SelectionChangeCommitted(Nothing, EventArgs.Empty)}
            h()
        Next
        show_tap()
        ' ButtonS1 is checked first so the sections are laid out even when gy1 is not 2, 3 or 4;
        ' checking another button afterwards runs ButtonS_CheckedChanged again with that section
        ' open.
        ButtonS1.Checked = True
        Select Case gy1
            Case "2" : ButtonS2.Checked = True
            Case "3" : ButtonS3.Checked = True
            Case "4" : ButtonS4.Checked = True
        End Select
    End Sub

    Private Sub Fill(ByVal c As ComboBox, ByVal values() As String, ByVal texts() As String)
        ComboListsNotDB(c, values, texts)
    End Sub

    ''' <summary>Writes setting col (TBA001, M: TBA001M, W: the site's TBA001WH) when it differs from the value in use, and takes it.</summary>
    Private Sub SaveOpt(ByVal col As String, ByRef pu As String, ByVal v As Object, Optional ByVal table As String = "")
        ' Appending "" turns a Nothing value into an empty string. An empty or unchanged value
        ' returns without writing, so a second call with the same value writes nothing.
        Dim s As String = Trim(v & "")
        If s = "" OrElse s = pu.Trim Then Exit Sub
        ' Any table value other than M or W, including the default empty string, is written with
        ' UpTBA001.
        Select Case table
            Case "M" : UpTBA001M(col, s, False)
            Case "W" : UpTBA001WH(col, s, False)
            Case Else : UpTBA001(col, s, False)
        End Select
        ' pu is passed ByRef, so the PuC* global given by the caller takes the saved value, and
        ' later comparisons against it see the new value.
        pu = s
    End Sub

    ''' <summary>儲存關閉: every setting of the screen written where it is kept, then the screen closes.</summary>
    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        ' TxtC909 is checked first, so a non-numeric value stops the whole save before any setting
        ' is written.
        If Not IsNumeric(TxtC909.Text) Then MsgBox_fw("積點換算，請輸入數值", MsgBoxStyle.OkOnly, "") : Exit Sub
        ' C726-C728 are not saved here; btnCLOSEM writes them.
        SaveOpt("C22", PuC22, ComboC22.SelectedValue) : SaveOpt("C140", PuC140, ComboC140.SelectedValue) : SaveOpt("C141", PuC141, ComboC141.SelectedValue)
        SaveOpt("C29", PuC29, ComboC29.SelectedValue) : SaveOpt("C52", PuC52, ComboC52.SelectedValue) : SaveOpt("C113", PuC113, ComboC113.SelectedValue)
        SaveOpt("C703", PuC703, ComboC703.SelectedValue) : SaveOpt("C707", PuC707, ComboC707.SelectedValue) : SaveOpt("C712", PuC712, ComboC712.SelectedValue)
        SaveOpt("C751", PuC751, ComboC751.SelectedValue) : SaveOpt("C752", PuC752, ComboC752.SelectedValue) : SaveOpt("C760", PuC760, ComboC760.SelectedValue)
        SaveOpt("C786", PuC786, ComboC786.SelectedValue, "M") : SaveOpt("C791", PuC791, ComboC791.SelectedValue, "M") : SaveOpt("C843", PuC843, ComboC843.SelectedValue, "M")
        SaveOpt("C874", PuC874, ComboC874.SelectedValue, "M") : SaveOpt("C957", PuC957, ComboC957.SelectedValue, "M") : SaveOpt("C909", PuC909, TxtC909.Text.Trim, "M")
        SaveOpt("C161", PuC161, ComboC161.SelectedValue, "W")
        Me.Close()
    End Sub

    Private Sub frmMarketingMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' A form closed after ShowDialog is only hidden, so it is disposed here; this releases it
        ' however it was shown.
        Me.Dispose()
    End Sub

    ''' <summary>回饋金到期通知 (X): the first reminder must come more days ahead than the second, as 積點到期通知 asks; then C726-C728 are kept.</summary>
    Private Sub btnCLOSEM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCLOSEM.Click
        ' When both values are 0, the check is skipped. Otherwise the first value must be strictly
        ' larger than the second: e.g. 30 and 7 pass, while 7 and 7 or 0 and 7 are refused.
        If Not (ComboC727.SelectedValue = "0" And ComboC728.SelectedValue = "0") AndAlso CDBL_X(ComboC727.SelectedValue) <= CDBL_X(ComboC728.SelectedValue) Then
            MsgBox_fw("第1次通知天數必須大於第2次通知天數", MsgBoxStyle.OkOnly, "") : Exit Sub
        End If
        SaveOpt("C726", PuC726, ComboC726.SelectedValue) : SaveOpt("C727", PuC727, ComboC727.SelectedValue) : SaveOpt("C728", PuC728, ComboC728.SelectedValue)
        ' When the check fails, nothing is saved and PanMsgSet stays open.
        PanMsgSet.Visible = False
    End Sub

    ''' <summary>The four sections (折扣活動, 舊顧客再行銷, 顧客好感度維持, 顧客儲值預收) fold open one at a time under their buttons.</summary>
    Private Sub ButtonS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonS1.CheckedChanged, ButtonS2.CheckedChanged, ButtonS3.CheckedChanged, ButtonS4.CheckedChanged
        If Not CType(sender, RadioButton).Checked Then Exit Sub
        ' bs(i) and ps(i) pair each button with its panel by index.
        Dim bs() As RadioButton = {ButtonS1, ButtonS2, ButtonS3, ButtonS4}, ps() As Panel = {PanelS1, PanelS2, PanelS3, PanelS4}
        ' y starts at ButtonS1's top and grows by each button's height, plus the height of the
        ' open panel. For example, with buttons 30 high and PanelS2 open at 200 high, ButtonS3 is
        ' placed at top+260.
        Dim y As Integer = ButtonS1.Top
        For i As Integer = 0 To 3
            bs(i).Left = ButtonS1.Left : bs(i).Top = y : y += bs(i).Height
            ps(i).Visible = bs(i).Checked
            If bs(i).Checked Then ps(i).Left = ButtonS1.Left : ps(i).Top = y : y += ps(i).Height
        Next
    End Sub

    ''' <summary>Stored value (C140) and tickets (C141) need prepayment (C22 "A"); without it both are closed ("A"), tickets also
    ''' without services (C110 "A"), as FrmOption sets.</summary>
    Private Sub ComboC22_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC22.SelectionChangeCommitted
        ' Appending "" protects the comparison when SelectedValue is Nothing.
        ComboC140.Enabled = (ComboC22.SelectedValue & "" = "A")
        ' Tickets also stay locked when PuC110 is A.
        ComboC141.Enabled = ComboC140.Enabled AndAlso PuC110 <> "A"
        ' A disabled combo is forced to A (關閉) so that a locked combo cannot hold 使用; the two
        ' calls below then hide the dependent controls.
        If Not ComboC140.Enabled Then ComboC140.SelectedValue = "A"
        If Not ComboC141.Enabled Then ComboC141.SelectedValue = "A"
        ComboC140_SelectionChangeCommitted(ComboC140, EventArgs.Empty)
        ComboC141_SelectionChangeCommitted(ComboC141, EventArgs.Empty)
    End Sub

    ''' <summary>The stored value's changes, number mode (C161) and reward (C707) apply only with stored value in use (C140 "B").</summary>
    Private Sub ComboC140_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC140.SelectionChangeCommitted
        Dim b As Boolean = (ComboC140.SelectedValue & "" = "B")
        For Each c As Control In {LinkLabelC140A, LinkLabelC140B, ComboC161, lblC707, ComboC707, lblC707c}
            c.Visible = b
        Next
        ' The C707 link depends on ComboC707.Visible, so its handler must run after the visibility
        ' is set above.
        ComboC707_SelectionChangeCommitted(ComboC707, EventArgs.Empty)
    End Sub

    ''' <summary>The tickets' settings, balance changes, deduction (C712), monthly use (C843) and expiry (C874) apply only with tickets in use (C141 "B").</summary>
    Private Sub ComboC141_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC141.SelectionChangeCommitted
        Dim b As Boolean = (ComboC141.SelectedValue & "" = "B")
        For Each c As Control In {LinkLabelC141A, LinkLabelC141B, lblC712, ComboC712, LblC843, ComboC843, LabC874, ComboC874}
            c.Visible = b
        Next
    End Sub

    Private Sub ComboC707_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC707.SelectionChangeCommitted
        ' lkC707 shows only when ComboC707 is visible and set to A, so hiding the stored-value
        ' group hides this link too.
        lkC707.Visible = ComboC707.Visible AndAlso ComboC707.SelectedValue & "" = "A"
    End Sub

    Private Sub ComboC703_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC703.SelectionChangeCommitted
        ' A shows the link that opens frmItemGroup.
        lkC703.Visible = (ComboC703.SelectedValue & "" = "A")
    End Sub

    ''' <summary>配對折扣 (C29 "Y") shows its management.</summary>
    Private Sub ComboC29_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC29.SelectionChangeCommitted
        panItemSet.Visible = (ComboC29.SelectedValue & "" = "Y")
    End Sub

    ''' <summary>Card discounts (C52 "A") or identity prices (C52 "B") show their settings.</summary>
    Private Sub ComboC52_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC52.SelectionChangeCommitted
        panCard.Visible = (ComboC52.SelectedValue & "" = "A")
        panPrice.Visible = (ComboC52.SelectedValue & "" = "B")
    End Sub

    Private Sub ComboC752_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC752.SelectionChangeCommitted
        btnC752.Visible = (ComboC752.SelectedValue & "" = "A")
    End Sub

    Private Sub ComboC760_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC760.SelectionChangeCommitted
        ' btnMsgSet follows btnC760: both are visible only when C760 is A.
        btnC760.Visible = (ComboC760.SelectedValue & "" = "A") : btnMsgSet.Visible = btnC760.Visible
    End Sub

    Private Sub ComboC786_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC786.SelectionChangeCommitted
        Dim b As Boolean = (ComboC786.SelectedValue & "" = "A")
        ' TxtC909 is hidden unless C786 is A, but ButtonClose_Click still requires it to hold a
        ' number.
        For Each c As Control In {btnC786, btnMsgSet_0, LabC909_1, LabC909_2, TxtC909, Label19}
            c.Visible = b
        Next
    End Sub

    Private Sub ComboC791_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC791.SelectionChangeCommitted
        Dim b As Boolean = (ComboC791.SelectedValue & "" = "A")
        ' ComboC957 shows only when C791 is A, and its own handler saves its value at once.
        ButtonC791.Visible = b : ComboC957.Visible = b : LabC957.Visible = b
    End Sub

    ''' <summary>The discount type, identity upgrade and number mode are read by the screens they open and by the sales, so they are kept at once.</summary>
    Private Sub ComboC957_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC957.SelectionChangeCommitted
        ' C957 goes through the M routine both here and in ButtonClose_Click, so the later call
        ' finds the value unchanged and skips it.
        SaveOpt("C957", PuC957, ComboC957.SelectedValue, "M")
    End Sub
    Private Sub ComboC751_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC751.SelectionChangeCommitted
        SaveOpt("C751", PuC751, ComboC751.SelectedValue)
    End Sub
    Private Sub ComboC161_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC161.SelectionChangeCommitted
        ' ButtonClose_Click also passes C161; after this save the value compares equal there and
        ' is skipped.
        SaveOpt("C161", PuC161, ComboC161.SelectedValue, "W")
    End Sub

    ''' <summary>The screens the buttons and links name.</summary>
    Private Sub pri_ShowForm(ByVal f As Form)
        ' Each screen is owned by this form, shown modally and disposed once it closes.
        f.Owner = Me
        f.ShowDialog()
        f.Dispose()
    End Sub
    Private Sub btnCard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCard.Click
        pri_ShowForm(New frmCusomerSales)
    End Sub
    Private Sub btnOther_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOther.Click
        pri_ShowForm(New frmCusomerSalesOff)
    End Sub
    Private Sub btnPHrase_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPHrase.Click
        pri_ShowForm(New frmPhraseAll)
    End Sub
    Private Sub btnItemSet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnItemSet.Click
        pri_ShowForm(New frmItemSet)
    End Sub
    Private Sub btnC752_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnC752.Click
        pri_ShowForm(New frmCostFeedbackPrn)
    End Sub
    Private Sub btnC760_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnC760.Click
        pri_ShowForm(New frmCostFeedback2)
    End Sub
    Private Sub lkC703_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lkC703.LinkClicked
        pri_ShowForm(New frmItemGroup)
    End Sub
    Private Sub lkC707_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lkC707.LinkClicked
        pri_ShowForm(New frmCostFeedback3)
    End Sub
    Private Sub LinkLabelC140A_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelC140A.LinkClicked
        pri_ShowForm(New frmCardAdd)
    End Sub
    Private Sub LinkLabelC140B_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelC140B.LinkClicked
        pri_ShowForm(New frmCardMain)
    End Sub
    Private Sub LinkLabelC141A_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelC141A.LinkClicked
        pri_ShowForm(New frmCardOutOption)
    End Sub
    Private Sub LinkLabelC141B_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelC141B.LinkClicked
        pri_ShowForm(New frmCardQtyEdit)
    End Sub
    Private Sub LinkLabelC22_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelC22.LinkClicked
        frmHelp.gHelp(Me.Name, "", "")
    End Sub
    ''' <summary>久未消費一覽表 and 回客率: the customers' and the stores' analyses; 自動賀卡: the automatic mails.</summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        pri_ShowForm(New frmCustMain)
    End Sub
    Private Sub btnCData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCData.Click
        pri_ShowForm(New frmStoreMain)
    End Sub
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        pri_ShowForm(New frmSMailCard)
    End Sub

    ''' <summary>地址條, 群發Email and 行動電話簡訊 to every customer with an address, a mail address or a mobile number, as the customer screen sends them to its list.</summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click
        ' The list is every TBA037 row whose C15 is not empty, and each row gets a ck column set
        ' to 0.
        Dim dt As DataTable = SqlTableP(AdoConn1, "select 0 as ck,C02,C04,C31,C15,C24,C08 from TBA037 where C15<>''")
        ' An empty list shows a message and the label screen is not opened.
        If dt.Rows.Count = 0 Then MsgBox_fw("名單內的顧客，均無地址。", MsgBoxStyle.OkOnly, "") : Exit Sub
        Dim f As New prnCusomerAddress With {.Owner = Me}
        f.gHelp(dt)
        f.Close()
    End Sub
    Private Sub btnMail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMail.Click
        ' This only checks that at least one row with a C14 value exists; the list itself is
        ' handed to frmSMailSales as SQL text.
        If SqlValueP(AdoConn1, "select top 1 A01 from TBA037 where C14<>''") = "" Then MsgBox_fw("名單內的顧客，均無電子信箱。", MsgBoxStyle.OkOnly, "") : Exit Sub
        Dim f As New frmSMailSales With {.Owner = Me}
        ' Grouping by C14 gives one row for each distinct mail address, with the max of every
        ' other column taken separately.
        f.SQLstring_main = " select '' as DL,'' as state1,max(A01) as A01,max(C02) as Uname,C14 as UMail,max(C08) as UTel,'A' as kind from TBA037 where C14<>'' group by C14"
        f.ShowDialog()
    End Sub
    Private Sub btnTelmsg_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTelmsg.Click
        ' The first part takes C08, and the second takes C09 only where C08 is empty, so a
        ' customer with both numbers is listed under C08 only; the UNION also removes duplicate
        ' rows.
        Dim dt As DataTable = SqlTableP(AdoConn1, "select '' as DL,C08 as A01,C02 as A02,C04 as A03,A01 as A04,C24 as A05 from TBA037 where C08<>''" &
                                        " union select '' as DL,C09 as A01,C02 as A02,C04 as A03,A01 as A04,C24 as A05 from TBA037 where C09<>'' and C08=''")
        If dt.Rows.Count = 0 Then MsgBox_fw("名單內的顧客，均無行動電話。", MsgBoxStyle.OkOnly, "") : Exit Sub
        Dim f As New frmMsgIn With {.Owner = Me}
        f.gHelp(dt)
        f.Close()
    End Sub

End Class
