''' <summary>
''' A modal settings panel. A caller passes database handles and user identifiers to gHelp, which
''' copies them into shared variables and then shows the form. On load the form sets its title, icon
''' and font, loads three remote images into picture boxes and applies a named font. Its buttons
''' open FrmOption or afrmTExcel without blocking and then call show_leftmsg on the owner, so the
''' owner must be a frmAutoSetting or the CType cast throws. The link labels open FAQ pages or a
''' help entry.
''' </summary>
Public Class frmSP3
    Public BOL1 As Boolean
    Dim flg1 As Boolean = False
    Dim AdoSer As EZTSlogic.ClassMSDB = Nothing
    ''' <summary>
    ''' The arguments are copied into shared variables before ShowDialog so the Load handler and the
    ''' buttons can read them. When PubMSCompUser arrives empty, it is passed to ini_rw under the
    ''' key frmgov2. The function returns True once the dialog closes and False if showing it
    ''' throws.
    ''' </summary>
    Public Function gHelp(ByRef DB As EZTSlogic.ClassDB, ByRef DB1 As EZTSlogic.ClassMSDB, ByRef PubDBType1 As String, ByRef refmessage As String, ByRef PubMSCompUser1 As String, ByVal myid As String, ByVal myid_str As String, ByVal Pub_comppu_user1 As Boolean) As Boolean

        AdoConn1 = DB
        AdoSer = DB1
        PubDBType = PubDBType1
        PubMSCompUser = PubMSCompUser1
        If PubMSCompUser = "" Then
            ini_rw("frmgov2", "PubMSCompUser", PubMSCompUser, False, False)
        End If

        PubMyID = myid
        pin_a04_string = myid_str
        Pub_comppu_user = Pub_comppu_user1

        Try
            ' ShowDialog blocks until the form closes, so True only means the dialog ran and
            ' closed, not that the user picked anything.
            Me.ShowDialog()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Once the form is disposed on close, this instance cannot be shown again, so a second gHelp
    ''' call on it would return False; callers need a new frmSP3 each time.
    ''' </summary>
    Private Sub frmMainprnInvtry_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()

    End Sub
    Private Sub frmMainprnInvtry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DT1 As New DataTable   'Datatable

        ' When titletype is set, the form name is put in front of the caption in brackets, for
        ' example "[frmSP3]" followed by the existing text.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text     'Form Name
        Try

            Me.Icon = AppFromIcon()
            SetFontSize(Me)
            If PubLoginID.Trim <> "" Then

            End If

            GET_DATA()

        Catch ex As Exception
            ' A setup error is reported and the form closes, but the Finally block below still
            ' runs first.
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        Finally
            DT1.Dispose()

            Dim imageUrl = "https://images.vendor.example/images/EZ/I/I1.png"
            Dim imageUrl1 = "https://images.vendor.example/images/EZ/I/I2.png"
            Dim imageUrl2 = "https://images.vendor.example/images/EZ/I/I15.png"
            Dim request As Net.WebClient = New Net.WebClient()
            ' All three downloads share one Try with an empty Catch. A failure on any image,
            ' whether from the network or from decoding, skips that image and every later one and
            ' leaves their boxes blank without raising an error.
            Try
                Dim Stream_ As System.IO.Stream = request.OpenRead(imageUrl)
                PictureBox8.Image = Image.FromStream(Stream_)
                Stream_.Dispose()
                Stream_ = request.OpenRead(imageUrl1)
                PictureBox9.Image = Image.FromStream(Stream_)
                Stream_.Dispose()

                Stream_ = request.OpenRead(imageUrl2)
                PictureBox10.Image = Image.FromStream(Stream_)
                Stream_.Dispose()
            Catch ex As Exception
            End Try
        End Try
        ' This runs after the whole Try block, so the named font is applied even when loading
        ' failed.
        ms_ttf(Me, "微軟正黑體")
    End Sub
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click

        Me.Close()

    End Sub
    Private Sub btnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
    ''' <summary>
    ''' The parameter hides the public field BOL1, so only ButtonINV4's visibility changes and the
    ''' field keeps its value.
    ''' </summary>
    Private Sub SHOW_BUTTON(ByVal BOL1 As Boolean)
        ButtonINV4.Visible = BOL1
    End Sub
    Private Sub GET_DATA()
        Dim DT1 As New DataTable
        Dim SQL1 As String

        SQL1 = "select a.* from drabeNia.dbo.CustomerChackListM a where A04='" & PubMyID & "'"
        DT1.Dispose()
    End Sub

    Private Sub ButtonINV2_Click(sender As Object, e As EventArgs)
        Dim frm As New frmInvtryChangeSpin
        frm.ShowDialog()
    End Sub

    Private Sub lkTrack_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub ButtonINV1_Click(sender As Object, e As EventArgs)
        Dim frm As New EZRpWork.frmItemAddshopee2_V2
        Dim Pin_string As String = ""
        Dim refmsg As String = ""
        ' Six fields are joined by "/a": the login ID, then pub_size_color, Pub_USE_XYZ012,
        ' Pub_USE_XYZ013, XYZ013_SHOWMSG and XYZ012_SHOWMSG, each converted by fun_truefalse01.
        ' The last field has no trailing separator, so there are five separators in all.
        Pin_string = PubLoginID.Trim & "/a"
        Pin_string = Pin_string & fun_truefalse01(pub_size_color) & "/a"
        Pin_string = Pin_string & fun_truefalse01(Pub_USE_XYZ012) & "/a"
        Pin_string = Pin_string & fun_truefalse01(Pub_USE_XYZ013) & "/a"
        Pin_string = Pin_string & fun_truefalse01(XYZ013_SHOWMSG) & "/a"

        Pin_string = Pin_string & fun_truefalse01(XYZ012_SHOWMSG)

        ' On failure the message shown comes from Err.Description, not from refmsg.
        If frm.gHelp_EZ(AdoConn1, Pin_string, refmsg) = False Then
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End If
        frm.Close()
        frm.Dispose()
    End Sub
    Private Sub ButtonINV3_Click(sender As Object, e As EventArgs)
        ' Pin_string is built in the same order as in ButtonINV1_Click and is passed to a
        ' different target form.
        Dim frm As New EZRpWork.frmCustOrderInput_API_V2
        Dim Pin_string As String = ""
        Dim refmsg As String = ""
        Pin_string = PubLoginID.Trim & "/a"
        Pin_string = Pin_string & fun_truefalse01(pub_size_color) & "/a"
        Pin_string = Pin_string & fun_truefalse01(Pub_USE_XYZ012) & "/a"
        Pin_string = Pin_string & fun_truefalse01(Pub_USE_XYZ013) & "/a"
        Pin_string = Pin_string & fun_truefalse01(XYZ013_SHOWMSG) & "/a"

        Pin_string = Pin_string & fun_truefalse01(XYZ012_SHOWMSG)
        If frm.gHelp_EZ(AdoConn1, Pin_string, refmsg) = False Then
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End If
        frm.Close()
        frm.Dispose()

    End Sub
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim FrmOption As New FrmOption
        ' Show does not block, so the owner's message appears while the option window is still
        ' open, and the Owner link keeps that window above this one.
        FrmOption.Owner = Me
        FrmOption.auto_index = "E" '說明
        FrmOption.StartPosition = FormStartPosition.CenterScreen
        FrmOption.Show()
        CType(Me.Owner, frmAutoSetting).show_leftmsg(True, fw("請設定上方【第一印表機】、" & _
         strNewLine2 & "【*列印內容設定】"), "DorroVia Msg")

    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim FrmOption As New FrmOption
        FrmOption.Owner = Me
        ' This follows the same flow as Button11_Click; only the auto_index value differs.
        FrmOption.auto_index = "C" '說明
        FrmOption.StartPosition = FormStartPosition.CenterScreen
        FrmOption.Show()
        CType(Me.Owner, frmAutoSetting).show_leftmsg(True, fw("請設定上方【第一印表機】、" & _
         strNewLine2 & "【*列印內容設定】"), "DorroVia Msg")

    End Sub
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' The cid values I1, I2 and I15 match the file names of the three images loaded in the
        ' Load handler.
        GetWeb(pubhttpMain & "EZfaq.aspx?VID=I&cid=I1", False)

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        GetWeb(pubhttpMain & "EZfaq.aspx?VID=I&cid=I2", False)

    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' This opens the help entry whose key is "R-03".
        frmHelp.gHelp("R-03", "", "")

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The template window opens without blocking, and the owner then shows instructions for
        ' uploading the edited file.
        Dim frm As New afrmTExcel
        frm.Owner = Me
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.Show()
        CType(Me.Owner, frmAutoSetting).show_leftmsg(True, fw("請按【上傳格式檔】" & _
                    strNewLine2 & "上傳您編輯好的檔案" & _
                    strNewLine2 & "再按右上方【說明】來設定。"), "DorroVia Msg")
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        GetWeb(pubhttpMain & "EZfaq.aspx?VID=I&cid=I15", False)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim FrmOption As New FrmOption
        FrmOption.Owner = Me
        ' This follows the same flow as Button11_Click and Button12_Click, with auto_index "X".
        FrmOption.auto_index = "X" '說明
        FrmOption.StartPosition = FormStartPosition.CenterScreen
        FrmOption.Show()
        CType(Me.Owner, frmAutoSetting).show_leftmsg(True, fw("請設定上方【第一印表機】、" & _
         strNewLine2 & "【*列印內容設定】"), "DorroVia Msg")

    End Sub
End Class
