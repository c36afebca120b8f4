' Sets up the print screen for a foreign purchase order as it opens and closes it. Load joins the
' format and mail handlers, fills the print-kind, price, order and format lists, sets the dates to
' the current month, and reads the supplier's mail address when gHelp asked to send mail.
Partial Public Class frmPurchasePrnEn

    ''' <summary>
    ''' As frmPurchasePrn's Load, for the foreign purchase order (format setting C797); joins the
    ''' mail and format handlers.
    ''' </summary>
    Private Sub frmPurchasePrnEn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        SetFontSize(Me)
        AddHandler ComboC797.SelectionChangeCommitted, AddressOf ComboC797_SelectionChangeCommitted
        AddHandler LinkLabelC797.LinkClicked, AddressOf LinkLabelC797_LinkClicked
        AddHandler btnSendMail.Click, AddressOf btnSendMail_Click
        AddHandler lkMailSet.LinkClicked, AddressOf lkMailSet_LinkClicked
        ComboListsNotDB(ComboprnType, New String() {"1", "2"}, New String() {fw("依單號"), fw("依日期區間")})
        ComboListsNotDB(ComboAmtType, New String() {"1", "2", "3"}, New String() {fw("採購單價"), fw("進貨價"), fw("不列印單價")})
        ComboListsNotDB(ComboOrder, New String() {"1", "2", "3", "4"}, New String() {fw("依輸入順序"), fw("依商品代碼"), fw("依規格排序"), fw("依商品名稱")})
        ComboListsNotDB(ComboC797, New String() {"A", "B"}, New String() {fw("自訂格式"), fw("內建格式")})
        ' Any setting other than "A" falls back to the built-in format "B".
        ComboC797.SelectedValue = IIf(PuC797 = "A", "A", "B")
        showLable(True)
        ' The range runs from day 01 of the current month to today.
        txtD1.Text = FormatDay(Cdays(), "yyyy/MM/01")
        txtD2.Text = Cdays()
        TxtNo.BackColor = LockColor : txtD1.BackColor = SelectColor : txtD2.BackColor = SelectColor
        ' With no order number only printing by date range is possible, so the kind is fixed to
        ' "2".
        If TxtNo.Text.Trim = "" Then
            ComboprnType.SelectedValue = "2" : ComboprnType.Enabled = False
        End If
        ' gHelp sets mybolSendMail and strC02 before ShowDialog raises Load; the address is the
        ' supplier's C20 in TBA006.
        If mybolSendMail AndAlso strC02 <> "" Then
            strMail = SqlValueP(AdoConn1, "select C20 from TBA006 where A01=?", strC02).Trim
            txtMail.Text = strMail
        End If
        pri_SET_SIZE()
        ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub frmPurchasePrnEn_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
