' Handles the marketing form's notification-settings panels, tab visibility, e-mail progress text
' and buttons that open related dialogs. The expiry-notice panel validates the two reminder day
' counts before saving, and writes only the settings whose values changed. Panel visibility
' follows each combo's value: "0" hides the detail panel, and opening a panel re-applies this by
' calling the combo's handler directly. A timer turns three loading flags, set elsewhere, into a
' stage label and stops once sending begins.
Imports DorroVia.FUN_APP
Partial Public Class frmMarketingMain
    Inherits System.Windows.Forms.Form

    Private Sub btnCLOSEM_0_Click(sender As System.Object, e As System.EventArgs) Handles btnCLOSEM_0.Click
        ' When both reminders are "0" the ordering check is skipped. Otherwise the first reminder
        ' must be strictly greater than the second: 30 and 7 pass, 7 and 7 are rejected. On
        ' rejection the panel stays open and nothing is saved.
        If ComboC805.SelectedValue = "0" And ComboC806.SelectedValue = "0" Then
        Else
            If CDBL_X(ComboC805.SelectedValue) <= CDBL_X(ComboC806.SelectedValue) Then
                Call MsgBox_fw("第1次通知天數必須大於第2次通知天數", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
        End If
        Dim XV As String
        ' Compares against the cached Pu values so that only changed settings are written.
        ' Updating the cache afterwards keeps a second click from writing the same value again.
        If CINT_X(PuC804) <> CINT_X(ComboC804.SelectedValue) Then
            XV = ComboC804.SelectedValue.ToString.Trim
            Call UpTBA001M("C804", XV, False)
            PuC804 = ComboC804.SelectedValue.ToString.Trim
        End If
        If CINT_X(PuC805) <> CINT_X(ComboC805.SelectedValue) Then
            XV = ComboC805.SelectedValue.ToString.Trim
            Call UpTBA001M("C805", XV, False)
            PuC805 = ComboC805.SelectedValue.ToString.Trim
        End If
        If CINT_X(PuC806) <> CINT_X(ComboC806.SelectedValue) Then
            XV = ComboC806.SelectedValue.ToString.Trim
            Call UpTBA001M("C806", XV, False)
            PuC806 = ComboC806.SelectedValue.ToString.Trim
        End If
        ' Reached only after validation passes, so a rejected entry leaves the panel open for
        ' correction.
        PanMsgSet_0.Visible = False
    End Sub

    Private Sub btnMsgSet_Click(sender As System.Object, e As System.EventArgs) Handles btnMsgSet.Click
        PanMsgSet.Visible = True
        PanMsgSet.Location = New System.Drawing.Point(320, 170)
        ' Calling the handler directly makes Panel1 match the combo's current value when the panel
        ' opens, since SelectionChangeCommitted fires only on user selection.
        Call ComboC726_SelectionChangeCommitted(ComboC726, System.EventArgs.Empty)
    End Sub

    Private Sub btnMsgSet_0_Click(sender As System.Object, e As System.EventArgs) Handles btnMsgSet_0.Click
        PanMsgSet_0.Visible = True
        PanMsgSet_0.Location = New System.Drawing.Point(320, 170)
        ' ComboC804's handler has no Handles clause, so the panel is synced here by an explicit
        ' call.
        Call ComboC804_SelectionChangeCommitted(ComboC804, System.EventArgs.Empty)
    End Sub

    Private Sub ComboC726_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles ComboC726.SelectionChangeCommitted
        If ComboC726.SelectedValue = "0" Then
            Panel1.Visible = False
        Else
            Panel1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' A "0" selection hides the detail panel Panel3 and any other value shows it.
    ''' </summary>
    Private Sub ComboC804_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs)
        If ComboC804.SelectedValue = "0" Then
            Panel3.Visible = False
        Else
            Panel3.Visible = True
        End If
    End Sub

    Private Sub LKStyle_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKStyle.LinkClicked
        Dim OCUSVB As New frmSMails
        OCUSVB.Owner = Me
        Call OCUSVB.gHelp("1", "回饋金到期通知格式設定", True, False, 0)
    End Sub

    Private Sub LKStyle_0_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKStyle_0.LinkClicked
        Dim OCUSVB As New frmSMails
        OCUSVB.Owner = Me
        Call OCUSVB.gHelp("X", "積點到期通知格式設定", True, False, 0)
    End Sub


    Private Sub show_tap()
        If (PuC956 <> "A") Then
            ' Setting Parent to Nothing removes the tab from the TabControl. This method never
            ' re-attaches TabPage3.
            TabPage3.Parent = Nothing
        End If
        If PuC29 = "Y" Then
            TabPage4.Parent = TabControl2
        Else
            TabPage4.Parent = Nothing
        End If

        TabControl2.Refresh()
    End Sub


    ''' <summary>
    ''' Toggles TabPage4 in or out regardless of PuC29, overriding the choice made in show_tap.
    ''' </summary>
    Private Sub Label703_DoubleClick(sender As System.Object, e As System.EventArgs) Handles Label703.DoubleClick
        If TabPage4.Parent Is Nothing Then
            TabPage4.Parent = TabControl2
            TabControl2.Refresh()
        Else
            TabPage4.Parent = Nothing
            TabControl2.Refresh()
        End If
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' The label shows the furthest stage reached. For example, SEND set and LOG not set shows
        ' the reading-send-records text. The timer stops only when all three flags are True.
        If LOAD_EMAIL_SEND = False Then
            Label11.Text = fw("讀取待傳送資料")
        Else
            Label11.Text = fw("讀取寄送記錄")
            If LOAD_EMAIL_LOG = True Then
                Label11.Text = fw("傳送寄送資料")
                If LOAD_EMAIL_TRN = True Then
                    Label11.Text = fw("開始寄送")
                    Timer1.Enabled = False
                End If
            End If
        End If
    End Sub

    Private Sub frmMarketingMain_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.F8 Then Call Power_show(Me, False, "")
    End Sub

    Private Sub ButtonC791_Click(sender As System.Object, e As System.EventArgs) Handles ButtonC791.Click
        ' A and B open frmCostFeedback5 modally. C through F open frmCostFeedback6 with the letter
        ' shifted down by one (C→B … F→E). Any other value does nothing.
        Select Case Trim(ComboC957.SelectedValue)
            Case "A", "B"
                Dim obj As New frmCostFeedback5
                obj.ShowDialog()
                obj.Close()
            Case "C"
                Dim obj As New frmCostFeedback6
                obj.gHelp("B")
                obj.Close()
            Case "D"
                Dim obj As New frmCostFeedback6
                obj.gHelp("C")
                obj.Close()
            Case "E"
                Dim obj As New frmCostFeedback6
                obj.gHelp("D")
                obj.Close()
            Case "F"
                Dim obj As New frmCostFeedback6
                obj.gHelp("E")
                obj.Close()
        End Select


    End Sub

    Private Sub btnC786_Click(sender As System.Object, e As System.EventArgs) Handles btnC786.Click
        ' Owner is set so the modal dialog belongs to this form.
        Dim OCUSVB As New frmCostFeedback3
        OCUSVB.Owner = Me
        Call OCUSVB.ShowDialog()
    End Sub

End Class
