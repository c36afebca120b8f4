''' <summary>
''' A picker for customer kinds: loading sets its title, icon and font size, and gHelp returns
''' PickCodeNames' result for table TBA011PrTy, filling aRet.
''' </summary>
Public Class frmSelectCusType

    Private Sub frmSelectCusType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("選擇顧客分類")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    ''' <summary>The customer kinds (TBA011PrTy) picked, "code|@|name" each.</summary>
    Public Overloads Function gHelp(ByRef aRet() As String) As Boolean
        Return PickCodeNames(aRet, "TBA011PrTy")
    End Function

End Class
