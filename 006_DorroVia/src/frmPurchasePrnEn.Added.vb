Partial Public Class frmPurchasePrnEn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the print screen modally on one foreign purchase order, as frmPurchasePrn.gHelp does.
    ''' </summary>
    Public Function gHelp(ByVal frmPrnNo As String, Optional ByVal C02 As String = "", Optional ByVal bolSendMail As Boolean = False) As Boolean
        TxtNo.Text = frmPrnNo
        strC02 = C02
        mybolSendMail = bolSendMail
        Me.ShowDialog()
        Return EXEC1
    End Function
End Class
