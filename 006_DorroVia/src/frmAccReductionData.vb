''' <summary>資料還原: 還原 (ButtonRun) puts a backup back as the Access database beside the program: a zip of 資料備份 is unpacked there
''' (ZipFileX), a copied hieasy.mdf replaces it; the database it replaces is kept as BackUp\hieasy_before.mdf.</summary>
Public Class frmAccReductionData
    Dim lReturn As Boolean = False
    Public MSG1 As String = ""
    Public show_msg1 As Boolean = False
    Private Sub frmAccReductionData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        Label1.Text = MSG1
    End Sub

    Private Sub ButtonRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRun.Click
        Using d As New OpenFileDialog With {.InitialDirectory = IO.Path.Combine(Apppath, "BackUp"), .Filter = "zip / mdf|*.zip;*.mdf"}
            If d.ShowDialog() <> DialogResult.OK Then Exit Sub
            If MsgBox_fw(fw("還原後，目前的資料將被取代，是否繼續?"), MsgBoxStyle.YesNo, "") <> MsgBoxResult.Yes Then Exit Sub
            Dim msg As String = ""
            If AdoConn1 IsNot Nothing Then AdoConn1.Close()
            Dim ok As Boolean = pub_還原(d.FileName, msg)
            If AdoConn1 IsNot Nothing Then AdoConn1.Open("")
            TextBox6.Text = d.FileName : lReturn = ok
            MsgBox_fw(If(ok, fw("資料還原完成"), msg), MsgBoxStyle.OkOnly, "")
        End Using
    End Sub

    ''' <summary>Puts backup file (a zip or an .mdf) in place of the database; msg says why not.</summary>
    Friend Shared Function pub_還原(ByVal file As String, ByRef msg As String) As Boolean
        Try
            Dim db As String = IO.Path.Combine(Apppath, "hieasy.mdf")
            IO.Directory.CreateDirectory(IO.Path.Combine(Apppath, "BackUp"))
            If IO.File.Exists(db) Then IO.File.Copy(db, IO.Path.Combine(Apppath, "BackUp", "hieasy_before.mdf"), True)
            If file.ToLower.EndsWith(".zip") Then Return ZipFileX(file, "", msg)
            IO.File.Copy(file, db, True)
            Return True
        Catch ex As Exception
            msg = ex.Message
            Return False
        End Try
    End Function
End Class
