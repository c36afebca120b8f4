Partial Public Class frmTransferMaster
    ''' <summary>
    ''' Opens the transfer whose number is ByReceivedID, as the transfer lists call it.
    ''' </summary>
    Public Function gHelp(ByVal ByReceivedID As String, Optional ByVal bolEdit As Boolean = False, Optional ByVal boldel As Boolean = False, Optional ByVal byType As String = "A", Optional ByVal byA01In As String = "") As Boolean
        TxtA01.Text = ByReceivedID
        Me.ShowDialog()
        Return True
    End Function
End Class
