Partial Public Class frmDSInvoice
    ''' <summary>Issues this sale's e-invoice at provider c16 (5 or 6) from the screen (pub_電子發票開立); rNo the invoice number,
    ''' rA01 its record. A failure is shown here, since the callers then only keep the form open.</summary>
    Private Function funInvoice_電子發票(ByVal page1 As Integer, ByVal Whid As String, ByVal c16 As Integer, ByRef rNo As String, Optional ByRef rA01 As String = "") As Boolean
        Dim er As String = ""
        If pub_電子發票開立(AdoConn1, c16, Whid, str銷售單號, txtC01.Text.Trim, txtC12.Text.Trim, TxtC02.Text.Trim, txtC03.Text.Trim, CDBL_X(lblC06.Text),
                           CDBL_X(lblC07.Text), txtC09.Text.Trim, mydt1.Rows, my載具分類, my載具numeric, page1, rNo, rA01, er) Then Return True
        MsgBox_fw(er)
        Return False
    End Function
    Private Function funInvoice_電子發票_光貿(ByVal page1 As Integer, ByVal Whid As String, ByVal c16 As Integer, ByRef rNo As String, Optional ByRef rA01 As String = "") As Boolean
        Return funInvoice_電子發票(page1, Whid, c16, rNo, rA01)
    End Function
End Class
