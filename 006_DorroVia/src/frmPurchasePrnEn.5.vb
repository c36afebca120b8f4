' Shows either the mail panel or the print panel depending on mybolSendMail, and keeps
' LinkLabelC797 in step with ComboC797; a committed ComboC797 change is stored through UpTBA001M
' and then the layout is rebuilt.
Partial Public Class frmPurchasePrnEn
    Inherits System.Windows.Forms.Form

    Private Sub pri_SET_SIZE()
        Me.Width = 450
        If mybolSendMail = True Then
            Me.Height = 215
            panMail.Visible = True
            ' The mail panel takes the print panel's place, since only one of them is shown.
            panMail.Location = panPrn.Location
            panPrn.Visible = False
        Else
            Me.Height = 290
            panMail.Visible = False
            panPrn.Visible = True
            ' For "B" the link is hidden; otherwise it appears only while the combo itself is
            ' visible.
            If ComboC797.SelectedValue = "B" Then
                LinkLabelC797.Visible = False
            ElseIf ComboC797.Visible Then
                LinkLabelC797.Visible = True
            Else
                LinkLabelC797.Visible = False
            End If
        End If
        ' Re-runs the print-type handler so whatever it sets matches the new layout.
        ComboprnType_SelectionChangeCommitted(ComboprnType, System.EventArgs.Empty)
    End Sub

    Private Sub LinkLabelC797_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim frm As New afrmTExcel
        frm.Owner = Me
        frm.gHelp("TBB022Q")
    End Sub

    Private Sub ComboC797_SelectionChangeCommitted(sender As Object, e As EventArgs)
        ' Calls UpTBA001M only when the trimmed selection differs from PuC797, then records it so
        ' repeat picks do nothing.
        If PuC797 <> ComboC797.SelectedValue.ToString.Trim Then
            UpTBA001M("C797", ComboC797.SelectedValue.ToString.Trim, False)
            PuC797 = ComboC797.SelectedValue.ToString.Trim
        End If
        pri_SET_SIZE()
    End Sub

    Private Sub frmPurchasePrn_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Try
            If e.KeyCode = Keys.F8 Then
                Call Power_show(Me, False, "")
            End If
        Catch ex As Exception
            ' Exceptions from Power_show go to ShowMsg instead of leaving the key handler.
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

End Class
