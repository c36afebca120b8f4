Public Class prnCusomerAddress
    Public SQLstring_main As String = ""

    Private Sub prnCusomerAddress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("顧客地址列印")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    ''' <summary>確定 prints one label for each customer shown (TBA037 rows): post code and address, name and mobile.</summary>
    Protected Overrides Function Confirmed(ByVal a1 As Object) As Boolean
        Return PrintLabels(CType(a1, DataTable), "C31 C15", "C02", "C08")
    End Function

End Class
