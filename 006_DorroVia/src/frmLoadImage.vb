''' <summary>
''' Shows an image file in a modal dialog that is never larger than 1024 by 768. gHelp reads the
''' file, sizes the picture box and form to the image, then calls ShowDialog. The first
''' non-minimized Resize fits the picture box to the form once. A double-click on the picture closes
''' the form, and closing disposes it.
''' </summary>
Public Class frmLoadImage

#Region "圖形參數"
    ''' <summary>
    ''' Zero means the one-time fit in Resize has not yet run.
    ''' </summary>
    Dim PrevResizeX As Long = 0, PrevResizeY As Long = 0
#End Region

    Function gHelp(ByVal cRFileImage As String) As Boolean
        ' A missing file clears the picture and returns True without showing the dialog.
        If Not My.Computer.FileSystem.FileExists(cRFileImage) Then
            PictureBox1.Image = Nothing
            Return True
        End If
        Try
            With PictureBox1
                .Image = Bitmap.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(cRFileImage)))
                ' The 20 and 50 allow for the form's border and title bar. A 1100x600 image gives
                ' 1120 > 1024, so it is stretched into 1004x718. An 800x600 image gives an 820x650
                ' form at normal size.
                If PictureBox1.Image.Width + 20 > 1024 Or PictureBox1.Image.Height + 50 > 768 Then
                    PictureBox1.Width = 1004
                    PictureBox1.Height = 718
                    .SizeMode = PictureBoxSizeMode.StretchImage
                    Me.Width = 1024
                    Me.Height = 768
                Else
                    Me.Width = PictureBox1.Image.Width + 20
                    Me.Height = PictureBox1.Image.Height + 50
                    .SizeMode = PictureBoxSizeMode.Normal
                End If
                ' Blocks until the user closes the dialog, and only then returns True.
                Me.ShowDialog()
            End With
        Catch ex As Exception
            ' A read or decode failure shows a message and still returns True.
            Fun_Days.MsgBox_fw("圖片讀取錯誤!!", MsgBoxStyle.OkOnly, "")
            PictureBox1.Image = Nothing
        End Try
        Return True
    End Function

    Private Sub frmLoadImage_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmLoadImage_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Icon = MBastIn.AppFromIcon()
        Dim mTextName As String = ""
        mTextName = Fun_frmAuto.fw("※※點擊2下關閉")
        Me.Text = IIf(Fun_Days.titletype, "[" + Me.Name + "]", "") & mTextName
        Fun_frmAuto.SetFontSize(Me)
        '==修正字型問題
        Fun_Days.ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub frmLoadImage_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        If Me.WindowState <> FormWindowState.Minimized Then
            ' Later resizes leave the picture box as it is.
            If PrevResizeX = 0 Then
                PrevResizeX = Me.Size.Width
                PrevResizeY = Me.Size.Height
                Me.PictureBox1.Width = Me.Size.Width - 2
                Me.PictureBox1.Height = Me.Size.Height - Me.PictureBox1.Top - 2
                Exit Sub
            End If
        End If
    End Sub

    Private Sub PictureBox1_DoubleClick(sender As System.Object, e As System.EventArgs) Handles PictureBox1.DoubleClick
        Me.Close()
    End Sub


End Class
