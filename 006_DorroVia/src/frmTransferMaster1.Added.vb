Partial Public Class frmTransferMaster1
    ''' <summary>
    ''' Opens the transfer request whose number is ByReceivedID, as its list calls it.
    ''' </summary>
    Public Function gHelp(ByVal ByReceivedID As String) As Boolean
        TxtA01.Text = ByReceivedID
        Me.ShowDialog()
        Return True
    End Function
End Class
