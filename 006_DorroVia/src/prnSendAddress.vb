Public Class prnSendAddress
    Public auto_index As String = ""

    Private Sub prnSendAddress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("寄件地址列印")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    ''' <summary>確定 prints one label for each order shown (the orders' table of the send-out screen): the recipient's post code
    ''' and address, name, mobile and phone, and the order number; the caller counts the print when this printed.</summary>
    Protected Overrides Function Confirmed(ByVal a1 As Object) As Boolean
        Return PrintLabels(CType(a1, DataTable), "P3 P4", "P1", "P2 C41", "A01")
    End Function

End Class
