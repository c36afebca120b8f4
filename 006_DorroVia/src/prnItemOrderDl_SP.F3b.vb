Partial Public Class prnItemOrderDl_SP
    Inherits System.Windows.Forms.Form

    Private Sub CreateTemp(ByRef DB As EZTSlogic.ClassDB)
        pub_ItemOrderTemp(DB, Me)
    End Sub
End Class
