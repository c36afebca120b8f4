''' <summary>資料加速器: 執行 (ButtonRun) first backs up the Access database (hieasy.mdf beside the program, with hiSys.ini) as a zip in
''' BackUp (its path shown in TextBox6), then compacts the database in place and counts the 30-day reminder (OPTION 600) from today.</summary>
Public Class frmDataBackUp
    Dim lReturn As Boolean = False
    Public MSG1 As String = ""
    Private Sub frmDataBackUp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        Label1.Text = MSG1
    End Sub

    Private Sub ButtonRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRun.Click
        Dim msg As String = "", zip As String = ""
        Cursor = Cursors.WaitCursor
        Try
            If Not pub_備份(IO.Path.Combine(Apppath, "BackUp"), zip, msg) Then Throw New Exception(msg)
            TextBox6.Text = zip
            If AdoConn1 IsNot Nothing Then AdoConn1.Close()
            Dim ok As Boolean = Compact_MDB_X(IO.Path.Combine(Apppath, "hieasy.mdf"), IO.Path.Combine(Apppath, "BackUp", "hieasy_compact.mdf"), msg)
            If AdoConn1 IsNot Nothing Then AdoConn1.Open("")
            If Not ok Then Throw New Exception(msg)
            Ini_Key_Put(Apppath & "\" & puMyININame, "OPTION", "600", FormatDay(Now, "yyyy/MM/dd"))
            lReturn = True
            MsgBox_fw(fw("資料加速完成"), MsgBoxStyle.OkOnly, "")
        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>Backs the database up as folder\ez&lt;date&gt;_&lt;time&gt;.zip (compacted, with hiSys.ini) through ZipFile; zip gets its path.</summary>
    Friend Shared Function pub_備份(ByVal folder As String, ByRef zip As String, ByRef msg As String) As Boolean
        Dim work As String = IO.Path.Combine(Apppath, "BackUp")
        IO.Directory.CreateDirectory(folder) : IO.Directory.CreateDirectory(work)
        zip = IO.Path.Combine(folder, "ez" & Now.ToString("yyyyMMdd_HHmmss") & ".zip")
        Return ZipFile(IO.Path.Combine(Apppath, "hieasy.mdf"), IO.Path.Combine(work, "hieasy.mdf"), IO.Path.Combine(work, "hieasy_final.mdf"), zip, msg, True, True)
    End Function
End Class
