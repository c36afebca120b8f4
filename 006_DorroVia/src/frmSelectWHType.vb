''' <summary>
''' A picker for sites: loading sets its title, icon and font size, and gHelp returns PickCodeNames'
''' result for table TBA106, filling aRet.
''' </summary>
Public Class frmSelectWHType

    Private Sub frmSelectWHType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("選擇據點")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    ''' <summary>The sites (TBA106) picked, "code|@|name" each.</summary>
    Public Overloads Function gHelp(ByRef aRet() As String) As Boolean
        Return PickCodeNames(aRet, "TBA106")
    End Function

End Class
