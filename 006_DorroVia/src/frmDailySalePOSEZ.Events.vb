Partial Public Class frmDailySalePOSEZ

    ' Handlers as frmDailySale (the same screen with the same grids and columns) has them.

    ' as in frmDailySale.6.vb
    Private Sub DataGridView2_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError
        e.ThrowException = False
    End Sub

    ' as in frmDailySale.8.vb
    Private Sub LinkLabel2_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        '----------------------------
        Dim f As New frmReturnSale
        f.gHelp(TxtA01.Text, False)
        f.Close()
        f.Dispose()
    End Sub

End Class
