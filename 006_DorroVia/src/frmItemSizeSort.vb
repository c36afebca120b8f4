''' <summary>
''' 排序設定 of the sizes: each size (TBA011 C43) with its sort number (C46), which the item lists put in place of the size
''' in the item's code and name to sort the sizes of one item (frmItemMain o1/o2, the item query's s1/s2); the numbers
''' changed are written to every item of that size on 確定.
''' </summary>
Public Class frmItemSizeSort
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmItemSizeSort_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowRows(SqlTableP(AdoConn1, "select C43 as 規格," & Ft_IIF_Isnull("max(C46)", "0") & " as 排序 from TBA011 where " & Ft_IIF_Isnull("C43", "''") & "<>'' group by C43 order by 2,1"))
        Rows.AcceptChanges()
        DataGridView1.Columns("CK").Visible = False
        DataGridView1.Columns("排序").ReadOnly = False
    End Sub

    Private Sub frmItemSizeSort_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Not lReturn Then Exit Sub
        Try
            For Each r As DataRow In Rows.Select("", "", DataViewRowState.ModifiedCurrent)
                SqlExecP(AdoConn1, "update TBA011 set C46=? where C43=?", CDBL_X(r("排序")), r("規格") & "")
            Next
        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub
End Class
