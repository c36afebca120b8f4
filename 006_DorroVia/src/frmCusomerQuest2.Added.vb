Partial Public Class frmCusomerQuest2
    ''' <summary>匯出: the customer list as it stands in the grid, to a new Excel file.</summary>
    Private Sub subPrn()
        If DataGridView1.DataSource IsNot tbx Then DataGridView1.DataSource = tbx
        SubGridToExlcel2("", DataGridView1, False, 0)
    End Sub

    ''' <summary>
    ''' The statement that puts the customers the list starts from into TBA037Temp: with products or services chosen (ListBox2),
    ''' those who bought them in the period TxtC33L~R; else, with a sale remark (TBB009_C03) and a period, those whose sales
    ''' carry it; else every customer.
    ''' </summary>
    Private Function FunVipSqlMsg() As String
        Dim ids As String = Nothing
        Dim tb As DataTable = TryCast(ListBox2.DataSource, DataTable)
        If tb IsNot Nothing AndAlso tb.Rows.Count > 0 Then
            ids = subGetCid行銷印出專用(tb, TxtC33L.Text.Trim, TxtC33R.Text.Trim, TBB009_C03.Text)
        ElseIf TBB009_C03.Text.Trim <> "" AndAlso TxtC33L.Text.Trim <> "" AndAlso TxtC33R.Text.Trim <> "" Then
            ids = subGetCid行銷印出專用Not類別(TxtC33L.Text.Trim, TxtC33R.Text.Trim, TBB009_C03.Text)
        End If
        Dim sql As String = "select A01 into " & Ft_TableTemp("TBA037Temp") & " from TBA037"
        If ids IsNot Nothing Then sql &= " where A01 in (" & If(ids = "", "''", ids) & ")"
        Return sql
    End Function
End Class
