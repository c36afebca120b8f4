' Double-clicking either day text box replaces its text with what ShowHelp.SelectDate returns when
' given that box's current text.
Partial Public Class prnMathSaleSumX
    Inherits System.Windows.Forms.Form

#Region "TxtDay1"
    Private Sub TxtDay1_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay1.DoubleClick
        ' The returned value is always written back, even if it matches the old text.
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub
#End Region

#Region "TxtDay2"
    Private Sub TxtDay2_DoubleClick(sender As Object, e As EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub
#End Region

End Class
