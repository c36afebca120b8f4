Partial Public Class frmPurchasePrn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the print screen modally on one purchase order (C02 its supplier; bolSendMail sends
    ''' it by mail), as frmPurchasePrn1.gHelp does.
    ''' </summary>
    Public Function gHelp(ByVal frmPrnNo As String, Optional ByVal C02 As String = "", Optional ByVal bolSendMail As Boolean = False) As Boolean
        TxtNo.Text = frmPrnNo
        strC02 = C02
        bolSendMail1 = bolSendMail
        Me.ShowDialog()
        Return EXEC1
    End Function


    ''' <summary>The single purchase order TxtNo in the program's own layout (subPrint4): shown when bolShow, else only kept as
    ''' Excel\Purchase_Temp.xls for the mail.</summary>
    Private Sub subPrint(ByVal bolShow As Boolean)
        subPrint4(bolShow)
    End Sub
End Class
