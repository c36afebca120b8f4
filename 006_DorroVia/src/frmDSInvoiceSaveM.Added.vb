Partial Public Class frmDSInvoiceSaveM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the stored-value invoice of one sale (its amount bySMoney) modally, as
    ''' frmDSInvoice.gHelp does; True when an invoice was issued (GY).
    ''' </summary>
    Public Function gHelp(ByVal by銷售單號 As String, ByVal by客編 As String, ByVal by備註 As String, ByVal bySMoney As Double, ByVal byDataFlag As String, ByVal byPOS As Boolean, ByVal byForm As String, ByVal by載具分類 As String, ByVal by載具numeric As String) As Boolean
        str銷售單號 = by銷售單號
        douSMoney = bySMoney : myDataFlag = byDataFlag : bPOS = byPOS : mygHelpForm = byForm
        my載具分類 = by載具分類 : my載具numeric = by載具numeric
        GY = False
        Me.ShowDialog()
        Return GY
    End Function
End Class
