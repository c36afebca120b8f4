Partial Public Class prnAPLIst
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the payables listing modally for one supplier and date range, as prnAPLIstP2.gHelp does.
    ''' </summary>
    Public Function gHelp(ByVal by廠商ID As String, ByVal by廠商名稱 As String, ByVal bysDate As String, ByVal byeDate As String) As Boolean
        my廠商ID = by廠商ID
        my廠商名稱 = by廠商名稱
        mysDate = bysDate
        myeDate = byeDate
        Me.ShowDialog()
        Return True
    End Function
End Class
