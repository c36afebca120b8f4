Partial Public Class frmAdvanceRec

    ''' <summary>教學: the screen's help, as the other screens' 教學 buttons open it.</summary>
    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

End Class
