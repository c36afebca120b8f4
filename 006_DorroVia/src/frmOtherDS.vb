Public Class frmOtherDS

    ''' <summary>
    ''' Other expense ("0", the payment screen) or other income ("1", frmOtherDS1), opened for the
    ''' current document; the remaining arguments are the callers' filters.
    ''' </summary>
    Public Function gHelp(ByVal byMode As Object, Optional ByVal a2 As Object = Nothing, Optional ByVal a3 As Object = Nothing, Optional ByVal a4 As Object = Nothing _
                          , Optional ByVal a5 As Object = Nothing, Optional ByVal a6 As Object = Nothing, Optional ByVal a7 As Object = Nothing, Optional ByVal a8 As Object = Nothing) As Boolean
        Dim wsP As Form
        If byMode & "" = "1" Then wsP = New frmOtherDS1 Else wsP = New frmPayment
        wsP.Owner = If(Owner, Me)
        wsP.ShowDialog()
        wsP.Dispose()
        Return True
    End Function

    Public Function gHelp_POS(ByVal byMode As String, ByVal bolPos As Boolean, ByVal strTag As String) As Boolean
        Return gHelp(byMode)
    End Function

    ''' <summary>
    ''' Opened from a document's 其他支出 link (its kind or table, number and warehouse): the payment screen on the slips noted
    ''' against that document, a new one tied to it (frmPayment.gHelp_備註來源).
    ''' </summary>
    Public Function gHelp_備註來源(ByVal byType As Object, ByVal byA01 As Object, ByVal byWh As Object) As Boolean
        Dim wsP As New frmPayment
        wsP.Owner = If(Owner, Me)
        gHelp_備註來源 = wsP.gHelp_備註來源(byType & "", byA01 & "", byWh & "")
        wsP.Dispose()
    End Function

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
