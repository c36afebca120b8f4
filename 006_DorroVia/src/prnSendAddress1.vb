Public Class prnSendAddress1

    Private Sub prnSendAddress1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("寄件地址列印")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    ''' <summary>確定 prints one label for each invoice shown (the invoice list's table): post code and address, the customer,
    ''' the phone and the invoice number.</summary>
    Protected Overrides Function Confirmed(ByVal a1 As Object) As Boolean
        Return PrintLabels(CType(a1, DataTable), "郵遞區號 地址", "客戶", "電話", "發票號碼")
    End Function

End Class
