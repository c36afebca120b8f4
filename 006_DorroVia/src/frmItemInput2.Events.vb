Partial Public Class frmItemInput2

    ''' <summary>The import's own column settings (TBA129 of my_str_tbname), as the customer import opens them.</summary>
    Private Sub LinkLabOption_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabOption.LinkClicked
        Dim frm As New frmCustOrderSet With {.Owner = Me}
        frm.gHelp(my_str_tbname, Me.Name, "")
    End Sub

    ''' <summary>重新匯入: clears what was read, so another sheet can be read.</summary>
    Private Sub btnAgain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgain.Click
        dtP.Clear() : dtI.Clear() : List2.Items.Clear() : List3.Items.Clear()
        Y = 0
        lblErr.Text = "0" : lblRt.Text = "0" : lblCount2.Text = "0"
        btnAdd.Visible = False : btnAgain.Visible = False
    End Sub

End Class
