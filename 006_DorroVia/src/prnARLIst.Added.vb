Partial Public Class prnARLIst
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the receivables listing modally for one customer and date range, as
    ''' prnARListP2.gHelp does; byPrnType is the print type the list starts on.
    ''' </summary>
    Public Function gHelp(ByVal by顧客ID As String, ByVal by顧客名稱 As String, ByVal bysDate As String, ByVal byeDate As String, Optional ByVal leOverdue As Boolean = False, Optional ByVal byPrnType As String = "1") As Boolean
        my顧客ID = by顧客ID
        my顧客名稱 = by顧客名稱
        mysDate = bysDate
        myeDate = byeDate
        myleOverdue = leOverdue
        myDef_ComboPrnType = byPrnType
        Me.ShowDialog()
        Return True
    End Function
End Class
