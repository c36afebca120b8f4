Partial Public Class prnMathSaleSumX
    Inherits System.Windows.Forms.Form

    ''' <summary>The sums of book A02 between TxtDay1 and TxtDay2 (sumHand5).</summary>
    Private Sub PrintSql(ByRef DB As EZTSlogic.ClassDB, ByVal A02 As String)
        pub_PrintSql_sumHand5(DB, A02, TxtDay1.Text, TxtDay2.Text, ComboWarehouse.SelectedValue & "")
    End Sub
End Class
