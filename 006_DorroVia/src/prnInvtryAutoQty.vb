''' <summary>
''' 備貨分析表: the items kept under purchase suggestion (TBA011 C48 Y) whose available stock (stock less still to ship plus
''' still to come, the totals TBB005 C01, C03 and C04 keep) is at or below the reorder point (C37), with what brings each up
''' to its safety stock (C36), at least to the reorder point, as the purchase suggestion reckons it.
''' </summary>
Public Class prnInvtryAutoQty
    Private Sub prnInvtryAutoQty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("自動補貨量")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        Try
            DataGridView1.DataSource = AutoQty(SqlTableP(AdoConn1, "select a.A01 as 商品代碼,a.C01 as 商品名稱,a.C37 as 補貨點,a.C36 as 安全存量," &
                Ft_IIF_Isnull("sum(s.C01)", "0") & " as 庫存," & Ft_IIF_Isnull("sum(s.C03)", "0") & " as 訂單未出," & Ft_IIF_Isnull("sum(s.C04)", "0") & " as 採購未到" &
                " from TBA011 a left join TBB005 s on a.A01=s.A01 where a.C48='Y' group by a.A01,a.C01,a.C37,a.C36 order by a.A01"))
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    ''' <summary>The rows of dt that need stock, each with 庫存可用 and 建議補貨量; the others are left out.</summary>
    Friend Shared Function AutoQty(ByVal dt As DataTable) As DataTable
        dt.Columns.Add("庫存可用", GetType(Double)) : dt.Columns.Add("建議補貨量", GetType(Double))
        For Each r As DataRow In dt.Select()
            r("庫存可用") = CDBL_X(r("庫存")) - CDBL_X(r("訂單未出")) + CDBL_X(r("採購未到"))
            r("建議補貨量") = Math.Max(CDBL_X(r("安全存量")), CDBL_X(r("補貨點"))) - CDBL_X(r("庫存可用"))
            If CDBL_X(r("庫存可用")) > CDBL_X(r("補貨點")) OrElse CDBL_X(r("建議補貨量")) <= 0 Then dt.Rows.Remove(r)
        Next
        Return dt
    End Function

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
