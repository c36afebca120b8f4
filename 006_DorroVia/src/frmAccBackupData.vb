''' <summary>資料備份: 備份 (ButtonRun) backs the Access database up as a zip into the folder chosen (BackUp beside the program at first),
''' the way 資料加速器 (frmDataBackUp) does; TextBox6 shows the file written.</summary>
Public Class frmAccBackupData
    Dim lReturn As Boolean = False
    Private Sub frmAccBackupData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Private Sub ButtonRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRun.Click
        Using d As New FolderBrowserDialog With {.SelectedPath = IO.Path.Combine(Apppath, "BackUp")}
            If d.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim msg As String = "", zip As String = ""
            If frmDataBackUp.pub_備份(d.SelectedPath, zip, msg) Then
                TextBox6.Text = zip : lReturn = True
                MsgBox_fw(fw("備份完成") & strNewLine & zip, MsgBoxStyle.OkOnly, "")
            Else
                MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
            End If
        End Using
    End Sub
End Class
