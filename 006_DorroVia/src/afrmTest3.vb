''' <summary>
''' Displays a file from the TEMP folder under Fun_Days.Apppath in an embedded browser as a modal
''' dialog, with print preview and rescaling of controls on resize. gHelp navigates first, then
''' blocks in ShowDialog until the form closes, and returns False if either step throws.
''' </summary>
Public Class afrmTest3
  Private PrevResizeX As Long = 0 '改變大小時原來之寬度
  Private PrevResizeY As Long = 0 '改變大小時原來之高度

  Private my檔名 As String = ""

  Public Function gHelp(ByVal str檔名 As String) As Boolean
    Try
      Dim str檔名1 As String = Fun_Days.Apppath + "\TEMP\" + (str檔名.Trim)
      WebBrowser1.Navigate(New Uri(str檔名1))
      Me.ShowDialog()
    Catch ex As Exception
      Return False
    End Try

    Return True
  End Function


  Private Sub Button30_Click(sender As System.Object, e As System.EventArgs) Handles Button30.Click
    Me.WebBrowser1.ShowPrintPreviewDialog()
  End Sub

  Private Sub afrmTest3_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

  End Sub


  Private Sub afrmTest3_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize
    If Me.WindowState = FormWindowState.Minimized Then Exit Sub

    ' The first resize that is not minimized only records the starting size, so nothing is
    ' rescaled then.
    If PrevResizeX = 0 Then
      PrevResizeX = Me.Size.Width
      PrevResizeY = Me.Size.Height
      Exit Sub
    End If

    Const nSize As Long = 10
    ' Only a width change of more than 10 from the recorded width triggers a rescale; a change in
    ' height alone is ignored.
    If Math.Abs(PrevResizeX - Me.Size.Width) > nSize Then
      Fun_frmAuto.SubAutoFromX(Me, PrevResizeX, PrevResizeY)
    End If

    Exit Sub

  End Sub


End Class
