''' <summary>
''' 持卡折扣設定 (btnCard of frmMainSalesOff): the discount (%) that a customer holding a card of the kind picked (TBA037OFF.A03:
''' A 會員卡, B 貴賓卡, C 儲值卡, as TBA037 C36/C37/C01 name them) gets on each service (A01 'A', A02 the service TBA015) and each
''' item category (A01 'B', A02 the category TBA013), C01 the percentage, which the sale screens apply through offtablecard while
''' 依顧客所持卡片 (PuC52 "A") is set. 存檔 writes the changed rows in one transaction; an emptied value removes the discount.
''' </summary>
Public Class frmCusomerSales
    Dim mydt As New DataTable
    Private Sub frmCusomerSales_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        ComboListsNotDB(ComboA03, New String() {"A", "B", "C"}, New String() {fw("會員卡"), fw("貴賓卡"), fw("儲值卡")})
        ComboA03_SelectionChangeCommitted(ComboA03, EventArgs.Empty)
    End Sub

    Private Sub ComboA03_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboA03.SelectionChangeCommitted
        Try
            mydt = SqlP_Table(AdoConn1, "select 'A' as A01,RTRIM(A01) as 代碼,C01 as 名稱 from TBA015 union all select 'B',RTRIM(A01),C01 from TBA013 order by 1,2")
            mydt.Columns.Add("範圍").SetOrdinal(1)
            mydt.Columns.Add("折扣")
            For Each d As DataRow In mydt.Rows
                d("範圍") = fw(If(d("A01") & "" = "A", "服務", "商品類別"))
            Next
            For Each r As DataRow In SqlP_Table(AdoConn1, "select A01,A02,C01 from TBA037OFF where A03=?", ComboA03.SelectedValue & "").Rows
                For Each d As DataRow In mydt.Select("A01='" & Trim(r("A01") & "") & "' and 代碼='" & Trim(r("A02") & "").Replace("'", "''") & "'")
                    d("折扣") = r("C01")
                Next
            Next
            mydt.AcceptChanges()
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
        DataGridView1.DataSource = mydt
        For Each c As DataGridViewColumn In DataGridView1.Columns
            c.ReadOnly = c.Name <> "折扣"
            c.Visible = c.Name <> "A01"
        Next
    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        DataGridView1.EndEdit()
        end_edit_mydt(mydt)
        Dim changed() As DataRow = mydt.Select("", "", DataViewRowState.ModifiedCurrent)
        If changed.Length = 0 Then Exit Sub
        For Each r As DataRow In changed
            Dim msg As String = If(Trim(r("折扣") & "") = "", "", ChackFun.ChackNumeric(Trim(r("折扣") & ""), fw("折扣"), 6))
            If msg.Trim <> "" Then MsgBox_fw(Trim(r("代碼") & "") & " " & msg) : Exit Sub
        Next
        Try
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            Try
                For Each r As DataRow In changed
                    Dim keys() As Object = {r("A01") & "", Trim(r("代碼") & ""), ComboA03.SelectedValue & ""}
                    SqlP_Exec(AdoConn1, "delete from TBA037OFF where A01=? and A02=? and A03=?", keys)
                    If Trim(r("折扣") & "") <> "" Then SqlP_Exec(AdoConn1, "insert into TBA037OFF (A01,A02,A03,C01) values (?,?,?,?)", keys(0), keys(1), keys(2), CDBL_X(r("折扣")))
                Next
                AdoConn1.objCmd.Transaction.Commit()
            Catch
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            ComboA03_SelectionChangeCommitted(ComboA03, EventArgs.Empty)
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
    End Sub
End Class
