' Shows a modal error dialog that offers a set of support tools alongside the message. funMsgbox
' fills in the text and title, picks which recovery controls are visible from the database type
' and the pay-user flags, blocks on ShowDialog, and then returns bolMsg. The link and button
' handlers each open another form or launch an external program, such as remote support, Explorer
' on the app folder, SQL tools, backup and Resource Monitor. Closing the form, either through
' Button1 or any other way, calls Fun_Days.END1.
Imports VB = Microsoft.VisualBasic

Public Class frmMsgErr
    Public bolMsg As Boolean = False
    Private testb1 As Boolean = False
    Private testb2 As Boolean = False
    Private testb3 As Boolean = False
    Private testez1 As String = ""
    Private testez2 As String = ""
    Private testez3 As String = ""
    Private testsys1 As String = ""
    Private testsys2 As String = ""
    Private testsys3 As String = ""

    ''' <summary>
    ''' Returns False only if something throws while preparing or showing the dialog. Otherwise it
    ''' returns whatever bolMsg holds once the dialog closes, which starts as False.
    ''' </summary>
    Public Function funMsgbox(ByVal strMsg As String, Optional ByVal strTit As String = "") As Boolean
        Try
            lblmsg.Text = strMsg
            If strTit <> "" Then
                Me.Text = strTit
            End If
            ' All three conditions use non-short-circuit And, so every flag is read. The backup
            ' button replaces the two SQL links only for a paying Access user. Any other
            ' combination shows the links and hides the button.
            If Fun_Days.PubDBType = "ACCESS" And MLogin.Pub_PayUser_Already And MLogin.Pub_PayUser Then
                Button2.Visible = True
                LinkLabel5.Visible = False
                LinkLabel3.Visible = False
            Else
                Button2.Visible = False
                LinkLabel5.Visible = True
                LinkLabel3.Visible = True
            End If
            ShowDialog()
        Catch ex As Exception
            Return False
        End Try
        Return bolMsg
    End Function

    Private Sub frmMsgShow_Load(sender As Object, e As EventArgs) Handles Me.Load
        Icon = MBastIn.AppFromIcon()
        Fun_frmAuto.SetFontSize(Me)
        TxtA01.Text = Fun_App.get_sysid()
        ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' The download runs only when TV.exe is missing from Apppath. The program is then launched
        ' only if gHelp reports success.
        If Not My.Computer.FileSystem.FileExists(Fun_Days.Apppath & "\TV.exe") Then
            If frmDownTV.gHelp("TV", ".exe", "遠端控管下載中................", "", "", "", True, 0) Then
                Shell("TV ", AppWinStyle.NormalNoFocus)
            End If
        Else
            Shell("TV ", AppWinStyle.NormalNoFocus)
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("explorer.exe", Fun_Days.Apppath)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Fun_Days.END1(False, "", Me)
    End Sub

    Private Sub frmMsgShow_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Button1 and this handler make the same END1 call, so every way of closing the form ends
        ' up there.
        Fun_Days.END1(False, "", Me)
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Passes the shown message and the system ID that Load placed in TxtA01.
        Dim f = New frmConver3
        f.MSG1 = lblmsg.Text
        f.TextBox6.Text = TxtA01.Text
        f.ShowDialog()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim f As New frmDataBackUp
        f.Owner = Me
        f.ShowDialog()
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim LsSQL As ClassMSDB = Nothing
        Dim strMsg As String = ""
        Try
            If Not OpenDB(LsSQL, strMsg) Then
                ' Stores OpenDB's message in Err before raising, so the Catch can pass Err to
                ' ShowMsg.
                Err.Description = strMsg
                Err.Raise(1)
            Else
                frmSQLModeSHOP.gHelp(LsSQL)
            End If
        Catch ex As Exception
            Fun_Days.ShowMsg(Me, ex, Err, "", False)
        Finally
            ' LsSQL stays Nothing if OpenDB never assigned it. Otherwise the connection is closed
            ' even when gHelp throws.
            If LsSQL IsNot Nothing Then
                LsSQL.Close() '關閉資料庫
            End If
        End Try
    End Sub

    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        frmMainSQLup.ShowDialog()
    End Sub

    Private Sub LinkLabel6_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        fun_AnyDesk_Start()
    End Sub

    Private Sub LinkLabel7_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Dim f As New frmAccReductionData
        f.Owner = Me
        f.ShowDialog()
    End Sub

    Private Sub LinkLabel8_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        Process.Start("resmon.exe")
    End Sub
End Class
