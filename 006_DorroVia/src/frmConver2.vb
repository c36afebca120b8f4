''' <summary>留言版: the messages this system (PubMyID) leaves the vendor, kept on the vendor's server (cardhome.dbo.留言版: 系統ID, 留言內容,
''' 留言時間, 回應 Y when answered, 回應內容, 回應時間, 已讀). 留言 (PanelS1) sends one, 回應 (PanelS2) lists the answered ones, 紀錄 (PanelS3)
''' all of them. The columns other than 系統ID, 回應, 回應時間 and 已讀 (which frmMain reads and sets) are named here.</summary>
Public Class frmConver2
    Private Sub frmConver2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        ButtonS1.Appearance = Appearance.Button : ButtonS2.Appearance = Appearance.Button : ButtonS3.Appearance = Appearance.Button
    End Sub

    Private Sub ButtonS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonS1.CheckedChanged, ButtonS2.CheckedChanged, ButtonS3.CheckedChanged
        If CType(sender, RadioButton).Checked Then DIMSUB(Me, CType(sender, RadioButton))
        If Not Visible OrElse Not CType(sender, RadioButton).Checked OrElse sender Is ButtonS1 Then Exit Sub
        Dim dt As New DataTable, msg As String = ""
        If pub_留言版(If(sender Is ButtonS2, " and 回應='Y'", ""), dt, msg) Then
            CType(If(sender Is ButtonS2, DataGridView2, DataGridView3), DataGridView).DataSource = dt
        Else
            MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    Private Sub frmConver2_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If ButtonS2.Checked Then ButtonS_CheckedChanged(ButtonS2, e)
        If ButtonS3.Checked Then ButtonS_CheckedChanged(ButtonS3, e)
    End Sub

    Private Sub ButtonSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSend.Click
        If TextMsg.Text.Trim = "" Then Exit Sub
        Dim msg As String = ""
        If pub_留言(TextMsg.Text.Trim, msg) Then
            MsgBox_fw(fw("留言已送出"), MsgBoxStyle.OkOnly, "") : TextMsg.Text = ""
        Else
            MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    ''' <summary>Leaves the vendor message text from this system; False with the reason in msg when its server can't be reached.</summary>
    Friend Shared Function pub_留言(ByVal text As String, ByRef msg As String) As Boolean
        Return pri_Server("insert into cardhome.dbo.留言版 (系統ID,留言內容,留言時間,回應,已讀) values (@p0,@p1,@p2,'N','N')", Nothing, msg, PubMyID, text, FormatDay(Now, "yyyy/MM/dd HH:mm:ss"))
    End Function

    ''' <summary>This system's messages (with the condition where) into dt, newest first.</summary>
    Private Shared Function pub_留言版(ByVal where As String, ByVal dt As DataTable, ByRef msg As String) As Boolean
        Return pri_Server("select 留言時間,留言內容,回應時間,回應內容 from cardhome.dbo.留言版 where 系統ID=@p0" & where & " order by 留言時間 desc", dt, msg, PubMyID)
    End Function

    ''' <summary>Runs sql (values as @p0, @p1, ...) on the vendor's server through OpenDB: the rows into dt when one is given.</summary>
    Private Shared Function pri_Server(ByVal sql As String, ByVal dt As DataTable, ByRef msg As String, ByVal ParamArray values() As Object) As Boolean
        Dim db As ClassMSDB = Nothing
        Try
            If Not OpenDB(db, msg) Then Return False
            db.objCmd.CommandText = sql
            For i As Integer = 0 To values.Length - 1
                db.objCmd.Parameters.AddWithValue("@p" & i, values(i) & "")
            Next
            If dt Is Nothing Then
                db.objCmd.ExecuteNonQuery()
            Else
                db.objAdapt.SelectCommand = db.objCmd
                db.objAdapt.Fill(dt)
            End If
            Return True
        Catch ex As Exception
            msg = ex.Message
            Return False
        Finally
            If db IsNot Nothing Then db.Close()
        End Try
    End Function
End Class
