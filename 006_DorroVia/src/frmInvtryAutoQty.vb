''' <summary>
''' 採購建議設定: what the purchase suggestion (frmPurchaseProposal) reads of each item (TBA011): whether it is suggested
''' (C48 Y; N, E, D as the batch item sheet gives them), its reorder point (C37) and its safety stock (C36); the rows
''' changed are saved on 確定.
''' </summary>
Public Class frmInvtryAutoQty
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmInvtryAutoQty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowRows(SqlTableP(AdoConn1, "select A01 as 商品代碼,C01 as 商品名稱,C48 as 採購建議,C37 as 補貨點,C36 as 安全存量 from TBA011 where " & Ft_IIF_Isnull("C27", "''") & "<>'Y' order by A01"))
        Rows.AcceptChanges()
        DataGridView1.Columns("CK").Visible = False
        For Each c As String In {"採購建議", "補貨點", "安全存量"}
            DataGridView1.Columns(c).ReadOnly = False
        Next
    End Sub

    ''' <summary>On 確定 the rows changed are written back to their items.</summary>
    Private Sub frmInvtryAutoQty_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Not lReturn Then Exit Sub
        Try
            For Each r As DataRow In Rows.Select("", "", DataViewRowState.ModifiedCurrent)
                SqlExecP(AdoConn1, "update TBA011 set C48=?,C37=?,C36=? where A01=?", UCase(Trim(r("採購建議") & "")), CDBL_X(r("補貨點")), CDBL_X(r("安全存量")), Trim(r("商品代碼") & ""))
            Next
        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub
End Class
