Public Class frmCardQtyEdit1
    Dim lReturn As Boolean = False
    Private Sub frmCardQtyEdit1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' 轉讓 of frmCardQtyEdit: moves some of the remaining uses (C03) of the customer's ticket row TBB147 (A01 customer, A02
    ''' card, A03 service, A04 sale) to another customer's row of the same card, service and sale (made with the same sale
    ''' date and expiry when it has none), each change logged in TBB148 as 回數券餘額修改 logs it; True when moved.
    ''' </summary>
    Public Function gHelp(ByVal c1 As String, ByVal c2 As String, ByVal c3 As String, ByVal c4 As String, ByVal c5 As String) As Boolean
        TxtA01.Text = c1 : TxtA02.Text = c2 : TxtA03.Text = c3 : TxtA04.Text = c4
        ShowDialog()
        Return lReturn
    End Function

    ''' <summary>新增顧客: the customer screen opens to add one (frmCusomer does so for this owner); the customer saved there is the one
    ''' the uses go to.</summary>
    Private Sub LinkNewCustomer_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkNewCustomer.LinkClicked
        Dim cNo As String = ""
        Dim f As New frmCusomer With {.Owner = Me}
        f.gHelp("", cNo)
        If Trim(cNo & "") <> "" Then TxtTo.Text = cNo.Trim
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim qty As Double = CDBL_X(TxtQty.Text), cTo As String = TxtTo.Text.Trim
        If qty <= 0 Then MsgBox_fw(fw("轉讓次數必須大於 0")) : Return
        If cTo = "" OrElse cTo = TxtA01.Text.Trim Then MsgBox_fw(fw("請輸入轉讓給顧客代碼")) : Return
        Dim DB As EZTSlogic.ClassDB = AdoConn1
        Try
            If SqlP_Get(DB, "select A01 from TBA037 where A01=?", cTo) = "" Then MsgBox_fw(fw("無此顧客代碼")) : Return
            Dim keys() As Object = {TxtA02.Text.Trim, TxtA03.Text.Trim, TxtA04.Text.Trim}
            Dim src As DataTable = SqlP_Table(DB, "select C01,C02,C03 from TBB147 where A01=? and A02=? and A03=? and A04=?", TxtA01.Text.Trim, keys(0), keys(1), keys(2))
            If src.Rows.Count = 0 OrElse CDBL_X(src.Rows(0)("C03")) < qty Then MsgBox_fw(fw("剩餘次數不足")) : Return
            DB.objCmd.Transaction = DB.Cn.BeginTransaction
            Try
                If SqlP_Get(DB, "select A01 from TBB147 where A01=? and A02=? and A03=? and A04=?", cTo, keys(0), keys(1), keys(2)) = "" Then
                    SqlP_Exec(DB, "insert into TBB147 (A01,A02,A03,A04,C01,C02,C03) values (?,?,?,?,?,?,0)", cTo, keys(0), keys(1), keys(2), src.Rows(0)("C01") & "", src.Rows(0)("C02") & "")
                End If
                For Each move As Object() In {New Object() {TxtA01.Text.Trim, -qty}, New Object() {cTo, qty}}
                    SqlP_Exec(DB, "insert into TBB148 (A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11) select ?,A04,?,?,A01,A02,A03,C02,C02,C03,C03+?,?,'' from TBB147 where A01=? and A02=? and A03=? and A04=?",
                              NumberMY(DB, "TBB148", "A01", Cdays, False), Cdays, Format(TimeOfDay, "HH:mm"), move(1), strUserName, move(0), keys(0), keys(1), keys(2))
                    SqlP_Exec(DB, "update TBB147 set C03=C03+? where A01=? and A02=? and A03=? and A04=?", move(1), move(0), keys(0), keys(1), keys(2))
                Next
                DB.objCmd.Transaction.Commit()
            Catch ex As Exception
                DB.objCmd.Transaction.Rollback()
                Throw
            End Try
            lReturn = True
            Close()
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
    End Sub
End Class
