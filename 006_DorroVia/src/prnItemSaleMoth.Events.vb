Partial Public Class prnItemSaleMoth

    ''' <summary>列印: subPrn2 records the filters, builds the sheet and reports its own errors.</summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        subPrn2()
    End Sub

End Class
