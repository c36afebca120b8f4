''' <summary>
''' 單筆新增 of the customer discounts (TBA011Pr: A01 customer kind TBA011PrTy, A02 code, A03 its scope A 商品類別 / B 商品 /
''' C 服務類別 / D 服務, C03 A 折數 or B 特價, C01 the value): 確定 writes the discount (replacing one of the same kind, code
''' and scope), which the caller then reloads. Opened from an item (frmItemWHALL) the code is that item or its category.
''' </summary>
Public Class frmCusomerSalesOffAdd
    Dim lReturn As Boolean = False
    Private Sub frmCusomerSalesOffAdd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        ComboListsNotDB(ComboC03, New String() {"A", "B"}, New String() {fw("折數"), fw("特價")})
        Try
            ComboLists(ComboA01, "select A01 as cNo,C01 as cText from TBA011PrTy order by A01")
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
        rbA03_CheckedChanged(Nothing, EventArgs.Empty)
    End Sub

    Private Function A03() As String
        Return If(rbA03A.Checked, "A", If(rbA03C.Checked, "C", If(rbA03D.Checked, "D", "B")))
    End Function

    Private Sub rbA03_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbA03A.CheckedChanged, rbA03B.CheckedChanged
        Dim item As frmItemWHALL = TryCast(Owner, frmItemWHALL)
        If item IsNot Nothing Then TxtA02.Text = If(rbA03A.Checked, item.ComboC04.SelectedValue & "", item.TxtA01.Text).Trim
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim msg As String = ChackFun.ChackNumeric(TxtC01.Text, fw("折數/特價"), 12, True)
        If ComboA01.SelectedValue & "" = "" Then msg &= fw("請選擇顧客身份") & vbCrLf
        If TxtA02.Text.Trim = "" Then msg &= fw("請輸入代碼") & vbCrLf
        If msg.Trim <> "" Then MsgBox_fw(msg) : Return
        Try
            Dim keys() As Object = {Trim(ComboA01.SelectedValue & ""), TxtA02.Text.Trim, A03()}
            If SqlP_Exec(AdoConn1, "update TBA011Pr set C01=?,C03=? where A01=? and A02=? and A03=?", CDBL_X(TxtC01.Text), ComboC03.SelectedValue & "", keys(0), keys(1), keys(2)) = 0 Then
                SqlP_Exec(AdoConn1, "insert into TBA011Pr (A01,A02,A03,C01,C02,C03) values (?,?,?,?,'',?)", keys(0), keys(1), keys(2), CDBL_X(TxtC01.Text), ComboC03.SelectedValue & "")
            End If
            lReturn = True
            Close()
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
    End Sub
End Class
