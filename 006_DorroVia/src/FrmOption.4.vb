' Button2 clears prleFromOK before closing the form, so closing code sees False.
Partial Public Class FrmOption
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        prleFromOK = False
        Me.Close()
    End Sub

End Class
