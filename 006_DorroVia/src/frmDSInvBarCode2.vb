Public Class frmDSInvBarCode2
    Dim lReturn As Boolean = False
    Private Sub frmDSInvBarCode2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' Asks for the mobile carrier barcode (手機載具), cCarrier shown first; on 確定 cCarrier and cNo get the scanned code and cKind
    ''' the carrier kind "3" (mobile barcode), which the callers issue the invoice with and write back to the member (TBA037.C59).
    ''' </summary>
    Public Function gHelp(ByVal cWh As String, ByRef cCarrier As String, ByRef cKind As String, ByRef cNo As String) As Boolean
        TxtA01.Text = cCarrier
        ShowDialog()
        If lReturn Then
            cCarrier = TxtA01.Text.Trim
            cKind = "3"
            cNo = cCarrier
        End If
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
