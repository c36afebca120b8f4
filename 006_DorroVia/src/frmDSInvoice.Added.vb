Partial Public Class frmDSInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the invoice of one sale modally: myDataFlag "1" issues it. The amounts before tax,
    ''' the tax and the total show in lblC06, lblC07 and lbltotal. le無銷售 opens the no-sale
    ''' invoice menu; ref無銷售開立成功 tells whether such an invoice was issued. True when an
    ''' invoice was issued or voided (GY).
    ''' </summary>
    Public Function gHelp(ByVal by銷售單號 As String, ByVal by客編 As String, ByVal by備註 As String, ByVal byMoney As String, ByVal byTax As String, ByVal byTotal As String, ByVal byDataFlag As String, ByVal byPOS As Boolean, ByVal bySMoney As Double, ByVal byForm As String, ByVal by載具分類 As String, ByVal by載具numeric As String, Optional ByVal le無銷售 As Boolean = False, Optional ByRef ref無銷售開立成功 As Boolean = False) As Boolean
        str銷售單號 = by銷售單號 : str客編 = by客編 : str備註 = by備註
        lblC06.Text = byMoney : lblC07.Text = byTax : lbltotal.Text = byTotal
        myDataFlag = byDataFlag : bPOS = byPOS : douSMoney = bySMoney : mygHelpForm = byForm
        my載具分類 = by載具分類 : my載具numeric = by載具numeric : my無銷售功能開啟 = le無銷售
        GY = False : my無銷售開立成功 = False
        Me.ShowDialog()
        ref無銷售開立成功 = my無銷售開立成功
        Return GY
    End Function
End Class
