Partial Public Class frmBarcode2

    ''' <summary>全部清除: empties the label list and the trademark lookups kept for it.</summary>
    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        tbG.Rows.Clear()
        my_商標1.Clear()
        my_商標2.Clear()
        DataGrid1.Refresh()
        ldg2.Text = "0"
        ldg5.Text = "0"
    End Sub

    ''' <summary>Takes the double-clicked item off the label list, as double-clicking a chosen item in the lists above puts it back.</summary>
    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
        If DataGrid1.CurrentRow Is Nothing OrElse DataGrid1.CurrentRow.Index >= tbG.Rows.Count Then Exit Sub
        tbG.Rows.RemoveAt(DataGrid1.CurrentRow.Index)
        ldg2.Text = tbG.Rows.Count.ToString
        If DataGrid1.CurrentRow Is Nothing Then
            ldg5.Text = "0"
        Else
            ldg5.Text = DataGrid1.CurrentRow.Index + 1
            loadlabal(DataGrid1.CurrentRow.Index)
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ''' <summary>Enter in the document box loads its items, as Enter does in the box beside it.</summary>
    Private Sub TextBoxIN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxIN.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then subin()
    End Sub

End Class
