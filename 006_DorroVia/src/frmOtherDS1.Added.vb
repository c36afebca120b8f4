Partial Public Class frmOtherDS1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the other-income document modally on one number, as frmPayment.gHelp does; True when
    ''' it was confirmed.
    ''' </summary>
    Public Function gHelp(ByVal ByReceivedID As String, Optional ByVal bolEdit As Boolean = True, Optional ByVal ByReceivedIDIn As String = "", Optional ByVal bolDel As Boolean = False) As Boolean
        PrileByReceivedOK = False
        PriByReceivedID = ByReceivedID
        PribolEdit = bolEdit
        myByReceivedIDIn = ByReceivedIDIn
        pribolDEL = bolDel
        Me.ShowDialog()
        Return PrileByReceivedOK
    End Function
End Class
