Partial Public Class prnDaySaleSumX
    Inherits System.Windows.Forms.Form

    ''' <summary>The day's sums of book A02 in the times TxtC04L..TxtC04R (sumHand5).</summary>
    Private Sub PrintSql(ByRef DB As EZTSlogic.ClassDB, ByVal day As String, ByVal A02 As String)
        pub_PrintSql_sumHand5(DB, A02, day, day, ComboWarehouse.SelectedValue & "", TxtC04L.Text, TxtC04R.Text)
    End Sub
End Class
