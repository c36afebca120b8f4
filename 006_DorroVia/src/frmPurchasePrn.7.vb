' Handles part of a print-or-mail dialog. Committing a ComboC796 choice saves it through
' Fun_App2.UpTBA001M and Fun_Days.PuC796, but only when it has changed. The form is then relaid
' out by pri_SET_SIZE, which also reruns the print-type handler. F8 calls Fun_App.Power_show.
Imports System.Data.SqlClient
Partial Public Class frmPurchasePrn
    Inherits System.Windows.Forms.Form

    Private Sub ComboC796_SelectionChangeCommitted(sender As Object, e As EventArgs)
        ' An unchanged selection skips the save but still relays out the form.
        If Fun_Days.PuC796 <> ComboC796.SelectedValue.ToString.Trim Then
            Fun_App2.UpTBA001M("C796", ComboC796.SelectedValue.ToString.Trim, False)
            Fun_Days.PuC796 = ComboC796.SelectedValue.ToString.Trim
        End If
        pri_SET_SIZE()
    End Sub
    Private Sub pri_SET_SIZE()
        Me.Width = 450
        ' In mail mode, panMail takes panPrn's place and the form is 215 high instead of 275.
        If bolSendMail1 = True Then
            Me.Height = 215
            panMail.Visible = True
            panMail.Location = panPrn.Location
            panPrn.Visible = False
        Else
            Me.Height = 275
            panMail.Visible = False
            panPrn.Visible = True
            ' The link shows only when the combo is visible and its value is not "B".
            If ComboC796.SelectedValue = "B" Then
                LinkLabelC796.Visible = False
            Else
                If ComboC796.Visible = True Then
                    LinkLabelC796.Visible = True
                Else
                    LinkLabelC796.Visible = False
                End If

            End If
        End If

        ' This runs after every layout change, so whatever the print type sets applies to the
        ' panel now showing.
        Call ComboprnType_SelectionChangeCommitted(ComboprnType, System.EventArgs.Empty)
    End Sub
    Private Sub LinkLabelC796_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim frm = New afrmTExcel
        frm.Owner = Me
        frm.gHelp("TBB022")
    End Sub
#Region "其他函式"
    Private Sub frmPurchasePrn_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' Exceptions are passed to ShowMsg instead of escaping the key event.
        Try
            If e.KeyCode = Keys.F8 Then
                Fun_App.Power_show(Me, False, "")
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

#End Region
End Class
