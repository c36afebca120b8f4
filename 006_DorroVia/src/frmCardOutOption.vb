''' <summary>
''' 提貨券管理 / voucher plans: the plans (TBA151: code, name, valid days, price, 回數券 W or 提貨券 T) with the lines of the one
''' picked (TBA153: the services it gives, as frmCardOutOptionEasy writes them); 新增 creates one through frmCardOutOptionEasy.
''' </summary>
Public Class frmCardOutOption
    Dim mydt As New DataTable
    Private Sub frmCardOutOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        ShowGrid()
    End Sub

    Private Sub ShowGrid()
        Try
            mydt = SqlP_Table(AdoConn1, "select A01 as 券代號,C01 as 券名稱,C02 as 有效天數,C04 as 販售金額,C09 as 類型,C08 as 排序 from TBA151 order by C08,A01")
            DataGridView1.DataSource = mydt
            ShowLines()
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
    End Sub

    Private Sub ShowLines()
        If DataGridView1.CurrentRow Is Nothing Then DataGridView2.DataSource = Nothing : Exit Sub
        DataGridView2.DataSource = SqlP_Table(AdoConn1, "select a.A03 as 服務代號,c.C01 as 服務名稱,a.A02 as 銷售代號,a.C01 as 單次金額,a.C02 as 次數 from TBA153 a left join TBA015 c on a.A03=c.A01 where a.A01=? order by a.A02",
                                              Trim(CType(DataGridView1.CurrentRow.DataBoundItem, DataRowView)("券代號") & ""))
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Try
            ShowLines()
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim code As String = ""
        Dim f As New frmCardOutOptionEasy
        f.Owner = Me
        If f.gHelp(code) Then ShowGrid()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
