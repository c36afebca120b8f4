Partial Public Class frmCustOrderOpen

    ''' <summary>A grid value that doesn't fit its column is dropped without the grid's own error box.</summary>
    Private Sub Grids_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError, DataGridView3.DataError
        e.ThrowException = False
    End Sub

End Class
