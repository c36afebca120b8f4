Public Class frmHelp
    Private Sub frmHelp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' Opens the help page of the code under Apppath\htm, e.g. "0-2" opens 0-2.htm.
    ''' </summary>
    Public Sub gHelp(ByVal cCode As String, Optional ByVal c2 As String = "", Optional ByVal c3 As String = "")
        Dim cFile As String = Apppath & "\htm\" & cCode & ".htm"
        If System.IO.File.Exists(cFile) Then
            Process.Start(cFile)
        Else
            MsgBox_fw(fw("找不到說明文件：") & cFile, MsgBoxStyle.OkOnly, "")
        End If
    End Sub
End Class
