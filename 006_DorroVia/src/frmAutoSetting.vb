''' <summary>
''' Setup wizard whose buttons each open one settings screen in turn. On load, LabelMsg shows the
''' hint asking the user to press the settings in order, visible only when show_msg1 is true.
''' cmd_Click picks the settings form from the clicked button's Name and shows it modally with this
''' wizard as owner. cmdSP_Click passes the open connection AdoConn1 and the server connection
''' AdoSer to a new frmSP2 or frmSP3 through gHelp.
''' </summary>
Public Class frmAutoSetting
    Public show_msg1 As Boolean = False
    Private Sub frmAutoSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        show_leftmsg(show_msg1, fw("請依序按下各項設定。"), "DorroVia Msg")
    End Sub

    Private Sub cmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOption.Click, cmdOptionPos.Click, cmdEmployee.Click, cmdUserStore.Click, cmdPersonal.Click, cmdSalesOff.Click
        Dim f As Form = Nothing
        ' The choice goes by the Name string, so a button renamed without a matching Case leaves f
        ' as Nothing and f.Owner then throws.
        Select Case CType(sender, Button).Name
            Case "cmdOption" : f = New FrmOption
            Case "cmdOptionPos" : f = New FrmOptionPos
            Case "cmdEmployee" : f = New frmEmployee
            Case "cmdUserStore" : f = New frmUserStoreOption2
            Case "cmdPersonal" : f = New frmPersonalInformation
            Case "cmdSalesOff" : f = New frmMainSalesOff
        End Select
        ' Owner keeps the settings form above the wizard; once ShowDialog returns, the form is
        ' closed and disposed here.
        f.Owner = Me
        f.ShowDialog()
        f.Close()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' frmSP2 and frmSP3 take the open connections and report their hints back through
    ''' show_leftmsg, so their owner is this form.
    ''' </summary>
    Private Sub cmdSP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSP2.Click, cmdSP3.Click
        Dim msg As String = ""
        If sender Is cmdSP2 Then
            Dim f As New frmSP2 With {.Owner = Me}
            f.gHelp(AdoConn1, AdoSer, PubDBType, msg, PubMSCompUser, PubMyID, pin_a04_string, Pub_comppu_user)
        Else
            Dim f As New frmSP3 With {.Owner = Me}
            f.gHelp(AdoConn1, AdoSer, PubDBType, msg, PubMSCompUser, PubMyID, pin_a04_string, Pub_comppu_user)
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the hint beside the wizard.
    ''' </summary>
    Public Sub show_leftmsg(ByVal leShow As Boolean, ByVal byMsg As String, ByVal byTitle As String)
        LabelMsg.Visible = leShow
        LabelMsg.Text = byTitle & strNewLine2 & byMsg
    End Sub
End Class
