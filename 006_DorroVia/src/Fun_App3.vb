''' <summary>Pictures of a document: chosen, dropped, shown small in a box and large in a window.</summary>
Module Fun_App3
    ''' <summary>Lets the user pick a picture; it is shown in pic and its path put in rPath.</summary>
    Public Sub selectPic(ByVal ofd As OpenFileDialog, ByVal pic As PictureBox, ByRef rPath As String)
        ofd.Filter = "Image|*.jpg;*.jpeg;*.png;*.bmp;*.gif"
        If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub
        load_pic(rPath, pic, ofd.FileName)
    End Sub
    ''' <summary>Shows the picture of path file in a window of its own.</summary>
    Public Sub ShowPigPic(ByVal f As String)
        If Not IO.File.Exists(f) Then Exit Sub
        Dim frm As New Form With {.Text = f, .Icon = AppFromIcon(), .Size = New Size(800, 600), .StartPosition = FormStartPosition.CenterScreen}
        Dim p As New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom}
        load_pic(f, p, f)
        frm.Controls.Add(p)
        frm.ShowDialog()
    End Sub
    ''' <summary>A file dropped on a picture box is shown there; its path comes back in path.</summary>
    Public Sub drop_Pic(ByVal e As DragEventArgs, ByVal pic As PictureBox, ByRef path As String)
        If Not e.Data.GetDataPresent(DataFormats.FileDrop) Then Exit Sub
        path = CType(e.Data.GetData(DataFormats.FileDrop), String())(0)
        load_pic(path, pic, path)
    End Sub
    ''' <summary>Loads file f into pic without keeping the file open; rPath gets f, or "" when there is no such file.</summary>
    Public Sub load_pic(ByRef rPath As String, ByVal pic As PictureBox, ByVal f As String)
        pic.SizeMode = PictureBoxSizeMode.Zoom
        pic.Image = Nothing
        rPath = ""
        If Not IO.File.Exists(f & "") Then Exit Sub
        Using img As Image = Image.FromFile(f)
            pic.Image = New Bitmap(img)
        End Using
        rPath = f
    End Sub
End Module
