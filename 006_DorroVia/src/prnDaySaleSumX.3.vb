' Handles two link clicks on this form: one passes the form's name to frmHelp.gHelp, the other
' resets TxtC04L and TxtC04R to cover a whole day.
Partial Public Class prnDaySaleSumX
    Inherits System.Windows.Forms.Form

   Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
      Call frmHelp.gHelp(Me.Name, "", "")
   End Sub

   Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
      ' The pair spans midnight through the last minute, 00:00 to 23:59.
      TxtC04L.Text = "00:00"
      TxtC04R.Text = "23:59"
   End Sub
End Class
