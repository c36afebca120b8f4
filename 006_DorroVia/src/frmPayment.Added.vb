Partial Public Class frmPayment
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the payment request modally on one document, as frmPurchase.gHelp does; True when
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

    ''' <summary>
    ''' Opened from a document (its kind, number and warehouse) for the requests noted against it.
    ''' </summary>
    Public Function gHelp_備註來源(ByVal byType As String, ByVal byA01 As String, ByVal byWh As String, Optional ByVal leNew_add As Boolean = False, Optional ByVal re_addNo As String = "", Optional ByVal leNew_add_Close As Boolean = False) As Boolean
        my備註來源類型 = byType
        my備註來源單號 = byA01
        my備註來源倉庫 = byWh
        my備註來源_leNew_add = leNew_add
        my備註來源_re_addNo = re_addNo
        my備註來源_leNew_add_Close = leNew_add_Close
        Return gHelp("")
    End Function
End Class
