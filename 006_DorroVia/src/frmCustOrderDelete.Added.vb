Partial Public Class frmCustOrderDelete
    ''' <summary>up1 rebuilds the totals from the grids, mid1 the tax, down1 the amount due (see pub_SamMoney).</summary>
    Private Sub SamMoney(Optional up1 As Boolean = True, Optional mid1 As Boolean = True, Optional down1 As Boolean = True)
        pub_SamMoney(Me, mydt2, mydt3, up1, mid1, down1, AddressOf custax)
        Fun_App.STKCOLOR(myDataFlag, 2, 3, 4, ItemColINV, DataGridView2, Me)
    End Sub
End Class
