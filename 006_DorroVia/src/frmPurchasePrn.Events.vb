Partial Public Class frmPurchasePrn

    ''' <summary>
    ''' Fills the print kind (by number / by dates), price kind, item order and format lists, sets
    ''' the dates to this month, reads the supplier's mail address for sending, joins the list and
    ''' link handlers and lays the form out for printing or mailing.
    ''' </summary>
    Private Sub frmPurchasePrn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        SetFontSize(Me)
        AddHandler ComboprnType.SelectionChangeCommitted, AddressOf ComboprnType_SelectionChangeCommitted
        AddHandler ComboC796.SelectionChangeCommitted, AddressOf ComboC796_SelectionChangeCommitted
        AddHandler LinkLabelC796.LinkClicked, AddressOf LinkLabelC796_LinkClicked
        AddHandler LKC02.LinkClicked, AddressOf LKC02_LinkClicked
        AddHandler txtD1.DoubleClick, AddressOf TxtDay1_DoubleClick
        AddHandler txtD2.DoubleClick, AddressOf TxtDay2_DoubleClick
        ComboListsNotDB(ComboprnType, New String() {"1", "2"}, New String() {fw("依單號"), fw("依日期區間")})
        ComboListsNotDB(ComboAmtType, New String() {"1", "2", "3"}, New String() {fw("採購單價"), fw("進貨價"), fw("不列印單價")})
        ComboListsNotDB(ComboOrder, New String() {"1", "2", "3", "4"}, New String() {fw("依輸入順序"), fw("依商品代碼"), fw("依規格排序"), fw("依商品名稱")})
        ComboListsNotDB(ComboC796, New String() {"A", "B"}, New String() {fw("自訂格式"), fw("內建格式")})
        ComboC796.SelectedValue = IIf(PuC796 = "A", "A", "B")
        showLable(True)
        txtD1.Text = FormatDay(Cdays(), "yyyy/MM/01")
        txtD2.Text = Cdays()
        TxtNo.BackColor = LockColor : txtD1.BackColor = SelectColor : txtD2.BackColor = SelectColor
        If TxtNo.Text.Trim = "" Then
            ComboprnType.SelectedValue = "2" : ComboprnType.Enabled = False
        End If
        If bolSendMail1 AndAlso strC02 <> "" Then
            strMail = SqlValueP(AdoConn1, "select C20 from TBA006 where A01=?", strC02).Trim
            txtMail.Text = strMail
        End If
        pri_SET_SIZE()
        ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub frmPurchasePrn_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
