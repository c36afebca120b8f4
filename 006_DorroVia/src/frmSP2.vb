' Runs a modal setup panel that hands the caller's database connections and user identity to
' shared module-level variables, then lets the user open other item and phrase tools from its
' buttons. gHelp must be the entry point: it fills the shared state that the load handler and the
' button handlers read, then blocks in ShowDialog until the form closes. The Button1, Button11 and
' Button12 handlers open their tools non-modally and post a guidance message to the owning
' frmAutoSetting. The ButtonINV1 and ButtonINV3 handlers pass the same flag string to report forms
' in EZRpWork.
Imports System
Imports System.Data
Imports System.Drawing.Printing
Imports MessagingToolkit.QRCode.Codec
Imports BarcodeLib

Public Class frmSP2
    Public BOL1 As Boolean
    Dim flg1 As Boolean = False
    ''' <summary>
    ''' Second database object from gHelp, replaced on every gHelp call.
    ''' </summary>
    Dim AdoSer As EZTSlogic.ClassMSDB = Nothing


    ''' <summary>
    ''' Copies every argument into shared state before ShowDialog, because the handlers read those
    ''' globals rather than parameters. Returns True once the dialog closes and False only if
    ''' ShowDialog throws.
    ''' </summary>
    Public Function gHelp(ByRef DB As EZTSlogic.ClassDB, ByRef DB1 As EZTSlogic.ClassMSDB, ByRef PubDBType1 As String, ByRef refmessage As String, ByRef PubMSCompUser1 As String, myid As String, myid_str As String, Pub_comppu_user1 As Boolean) As Boolean
        AdoConn1 = DB
        AdoSer = DB1
        PubDBType = PubDBType1
        PubMSCompUser = PubMSCompUser1
        ' An empty company user falls back to ini_rw for the frmgov2/PubMSCompUser entry.
        If PubMSCompUser = "" Then ini_rw("frmgov2", "PubMSCompUser", PubMSCompUser, False, False)

        PubMyID = myid
        pin_a04_string = myid_str
        Pub_comppu_user = Pub_comppu_user1
        Try
            Me.ShowDialog()
            gHelp = True
        Catch ex As System.Exception

            gHelp = False
        End Try
    End Function

    ''' <summary>
    ''' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
    ''' </summary>
    Private Sub frmMainprnInvtry_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub


    Private Sub frmMainprnInvtry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtA01 As New DataTable
        ' When titletype is set, the form name is prefixed in brackets, e.g. "[frmSP2]" before the
        ' existing caption.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Try
            Me.Icon = AppFromIcon()
            SetFontSize(Me)
            If PubLoginID.Trim = "" Then
            End If
            GET_DATA()
        Catch ex As System.Exception
            ' Any load failure is reported and the dialog closes, so gHelp still returns normally.
            ShowMsg(Me, ex, Err)
            Me.Close()
        Finally
            dtA01.Dispose()
        End Try
        ' Sits outside the Try, so the font is applied even when loading failed.
        ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub btnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub SHOW_BUTTON(ByVal BOL1 As Boolean)
        ButtonINV4.Visible = BOL1


    End Sub

    Private Sub GET_DATA()
        Dim dt1 As New DataTable, strsql As String

        strsql = "select a.* from ralsalioTooL.dbo.CustomerChackListM a where A04='" & PubMyID & "'"

        dt1.Dispose()
    End Sub

    Private Sub ButtonINV2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frmINV1 As New frmInvtryChangeSpin
        frmINV1.ShowDialog()
    End Sub

    Private Sub lkTrack_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub


    Private Sub ButtonINV1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim FRM1 As New EZRpWork.frmItemAddshopee2_V2
        Dim strarg As String = "", strarg2 As String = "", blret As Boolean
        ' The argument is the trimmed login ID followed by five flags, each converted by
        ' fun_truefalse01 and joined with "/a".
        strarg = PubLoginID.Trim & "/a" & fun_truefalse01(pub_size_color) & "/a"
        strarg &= fun_truefalse01(Pub_USE_XYZ012) & "/a"
        strarg &= fun_truefalse01(Pub_USE_XYZ013) & "/a"
        strarg &= fun_truefalse01(XYZ013_SHOWMSG) & "/a"
        strarg &= fun_truefalse01(XYZ012_SHOWMSG)
        blret = FRM1.gHelp_EZ(AdoConn1, strarg, strarg2)
        ' Err.Description holds whatever error was last recorded, so the message reflects
        ' gHelp_EZ's failure only if it set Err.
        If blret = False Then MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        FRM1.Close()
        FRM1.Dispose()
        FRM1 = Nothing
    End Sub

    Private Sub ButtonINV3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Builds the same argument string as ButtonINV1 and disposes the child the same way.
        Dim FRM1 As New EZRpWork.frmCustOrderInput_API_V2
        Dim strarg As String = "", strarg2 As String = "", blret As Boolean
        strarg = PubLoginID.Trim & "/a" & fun_truefalse01(pub_size_color) & "/a"
        strarg &= fun_truefalse01(Pub_USE_XYZ012) & "/a"
        strarg &= fun_truefalse01(Pub_USE_XYZ013) & "/a"
        strarg &= fun_truefalse01(XYZ013_SHOWMSG) & "/a"
        strarg &= fun_truefalse01(XYZ012_SHOWMSG)
        blret = FRM1.gHelp_EZ(AdoConn1, strarg, strarg2)
        If blret = False Then MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        FRM1.Close()
        FRM1.Dispose()
        FRM1 = Nothing


    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim frmSP1 As New frmPhraseAll
        ' Setting Owner ties the non-modal child to this form, so it stays above this form and
        ' closes with it.
        frmSP1.Owner = Me
        frmSP1.lblAcc.Text = "0"
        frmSP1.StartPosition = FormStartPosition.CenterScreen
        frmSP1.Show()
        ' The cast requires this form's Owner to be a frmAutoSetting; any other owner throws
        ' InvalidCastException, and no owner gives a NullReferenceException.
        CType(Owner, frmAutoSetting).show_leftmsg(True, fw("請按上方【新增 修改】" & strNewLine2 & "直接輸入分類" & strNewLine2 & "或點擊右上角【教學】"), "EzTooL Msg")
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim frmSP1 As New frmItemInput2
        frmSP1.Owner = Me
        frmSP1.StartPosition = FormStartPosition.CenterScreen
        frmSP1.Show()
        CType(Owner, frmAutoSetting).show_leftmsg(True, fw("請按右上方【匯入教學】" & strNewLine2 & "按教學將商品匯入"), "EzTooL Msg")
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Opens pubhttpMain plus "EZfaq.aspx?VID=C" through Fun_Days.GetWeb.
        Fun_Days.GetWeb(pubhttpMain & "EZfaq.aspx?VID=C", False)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Same open-and-notify pattern as Button11, and it carries the same Owner requirement.
        Dim frmSP5 As New frmItemAdd
        frmSP5.Owner = Me
        frmSP5.StartPosition = FormStartPosition.CenterScreen
        frmSP5.Show()
        CType(Owner, frmAutoSetting).show_leftmsg(True, fw("請按右上方【使用說明】" & strNewLine2 & "按教學批次建立商品"), "EzTooL Msg")
    End Sub
End Class
