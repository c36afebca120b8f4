' Builds the report's temporary data through the shared pub_ItemOrderTemp, then reads its rows
' filtered by the order-state and shortage choices.
Partial Public Class prnItemOrderMoth
    Inherits System.Windows.Forms.Form

    Private Sub CreateTemp(ByRef DB As EZTSlogic.ClassDB)
        pub_ItemOrderTemp(DB, Me)
    End Sub

    Private Function getprndt(ByRef dt As DataTable, ByRef rErr As String) As Boolean
        Return pub_ItemOrderPrnDt(ComboC45.SelectedValue & "", ComboQty.SelectedValue & "", dt, rErr)
    End Function
End Class
