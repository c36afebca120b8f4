Partial Public Class frmDSInvoiceSet

    ''' <summary>
    ''' Takes the chosen invoice kind as PuC111, which FormClosed writes out with the other
    ''' settings, and shows the shared invoice-printer options only for kind A, as Load does.
    ''' </summary>
    Private Sub ComboC111_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC111.SelectionChangeCommitted
        PuC111 = Fun_App10.Trim(ComboC111.SelectedValue & "")
        Dim bA As Boolean = (PuC111 = "A")
        ComboC233.Visible = bA
        LabelC233.Visible = bA
        ComboC243.Visible = bA
        ComboC313.Visible = bA
        Lab313.Visible = bA
    End Sub

End Class
