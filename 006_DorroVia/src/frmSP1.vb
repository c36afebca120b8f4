Public Class frmSP1

    Private Sub frmSP1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("商品建立")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        lblAcc.Visible = False
    End Sub

    ''' <summary>
    ''' Starts the product set-up (frmSP2) on DB; strPara is the login and the option flags joined
    ''' by "/a", the login first. A failure leaves its reason in strErr.
    ''' </summary>
    Public Function gHelp_EZ(ByRef DB As EZTSlogic.ClassDB, ByRef strPara As String, ByRef strErr As String) As Boolean
        Dim parts() As String = Split(strPara, "/a")
        Dim f As New frmSP2
        f.Owner = If(Owner, Me)
        Return f.gHelp(DB, Nothing, PubDBType, strErr, PubMSCompUser, parts(0), strPara, False)
    End Function

    Private Sub cmdSP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSP2.Click, cmdSP3.Click
        Dim strErr As String = ""
        Dim ok As Boolean
        If sender Is cmdSP2 Then
            ok = New frmSP2().gHelp(AdoConn1, Nothing, PubDBType, strErr, PubMSCompUser, PubLoginID, PubLoginID, False)
        Else
            ok = New frmSP3().gHelp(AdoConn1, Nothing, PubDBType, strErr, PubMSCompUser, PubLoginID, PubLoginID, False)
        End If
        If Not ok AndAlso strErr <> "" Then MsgBox_fw(strErr, MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
