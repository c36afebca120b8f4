Public Class frmSelectItemType

    Private Sub frmSelectItemType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("選擇商品分類")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    ''' <summary>The categories picked, "code|@|name" each: item categories (TBA013), or service categories (TBA014) when opt is "S".</summary>
    Public Overloads Function gHelp(ByRef aRet() As String, Optional ByVal opt As String = "I") As Boolean
        Return PickCodeNames(aRet, If(opt = "S", "TBA014", "TBA013"))
    End Function

End Class
