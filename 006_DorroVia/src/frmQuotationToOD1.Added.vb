' Routes grid loading, totals and the two fee postings to the shared pub_錢包對帳_* helpers, passing
' in this form's own grid, table, label and account boxes.
Partial Public Class frmQuotationToOD1
    Inherits System.Windows.Forms.Form

    Private Function ShowGrid(ByRef rErr As String, Optional ByVal bolAll As Boolean = True) As Boolean
        Return pub_錢包對帳_ShowGrid(DataGridView1, mydt, rErr)
    End Function
    ''' <summary>
    ''' False selects the expense side with the left account box; pri_收入費用 passes True with the
    ''' right one.
    ''' </summary>
    Private Function pri_支出費用(ByRef leOthOK As Boolean, ByRef dec As Decimal, ByVal sb As System.Text.StringBuilder, ByRef rErr As String, ByVal row As DataRow) As Boolean
        Return pub_錢包對帳_費用(False, TxtSujectL.Text.Trim, LabSujectLName.Text, row, leOthOK, dec, sb, rErr)
    End Function
    Private Function pri_收入費用(ByRef leOthOK As Boolean, ByRef dec As Decimal, ByVal sb As System.Text.StringBuilder, ByRef rErr As String, ByVal row As DataRow) As Boolean
        Return pub_錢包對帳_費用(True, TxtSujectR.Text.Trim, LabSujectRName.Text, row, leOthOK, dec, sb, rErr)
    End Function

    Private Sub pri_sum()
        pub_錢包對帳_Sum(mydt, lblSumM)
    End Sub
End Class
