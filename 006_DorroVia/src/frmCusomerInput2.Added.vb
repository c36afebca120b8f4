Partial Public Class frmCusomerInput2
    ''' <summary>The key that finds the customer to update (ComboType) matters only when customers are updated.</summary>
    Private Sub ComboBoxkind_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxkind.SelectionChangeCommitted
        ComboType.Enabled = ComboBoxkind.SelectedValue & "" <> "A"
    End Sub
End Class
