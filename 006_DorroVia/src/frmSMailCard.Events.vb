Partial Public Class frmSMailCard

    ''' <summary>
    ''' As frmSMailCardX: the sender account, the test address, the subject choices of every card
    ''' tab (A shows the customer / company name, B leaves it out), the default card images and the
    ''' first tab's saved card.
    ''' </summary>
    Private Sub frmSMailCard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        Icon = AppFromIcon()
        If PuStoreName = "" Then MsgBox_fw(fw("請先至【設定】填寫您的公司名稱"), MsgBoxStyle.OkOnly, "")
        prtxtPhoto = New String(6) {}
        For Each c As ComboBox In {ComboT1, ComboT21, ComboT31, ComboT41, ComboT51, ComboT61}
            ComboListsNotDB(c, {"A", "B"}, {"顧客姓名", "不顯示"})
        Next
        For Each c As ComboBox In {comboT2, ComboT22, ComboT32, ComboT42, ComboT52, ComboT62}
            ComboListsNotDB(c, {"A", "B"}, {"公司名稱", "不顯示"})
        Next
        get_acc()
        txtTestMail.Text = PuStoreMail
        txtC215.Text = PuC215
        ckRemail.Checked = PuC200 = "A" AndAlso (txtEmail.Text <> "" Or txtUPW.Text <> "")
        For Each t As TextBox In {txtEmail, txtUID, txtUPW, txtUSN, txtTestMail, TextBoxCELL, txtC215}
            t.BackColor = UnLockColor
        Next
        LOAD_CARD()
        TabControl1_SelectedIndexChanged(TabControl1, EventArgs.Empty)
        ImeSet(Me, "TextBox", ImeMode.OnHalf, "txtEmail,txtUID,txtUPW,txtTestMail,TextBoxCELL,txtC215", ImeMode.Disable)
    End Sub

    Private Sub btnCLS_Click(sender As Object, e As EventArgs) Handles btnCLS.Click
        Me.Close()
    End Sub

    ''' <summary>Opens the test-send panel (its X, btnBC, closes it again).</summary>
    Private Sub btnSendTest_Click(sender As Object, e As EventArgs) Handles btnSendTest.Click
        panMail.Visible = True
        panMail.BringToFront()
    End Sub

End Class
