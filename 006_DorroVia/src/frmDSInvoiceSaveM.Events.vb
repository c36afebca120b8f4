' Stops Timer1 when the form closes and disposes all six of its data tables.
Partial Public Class frmDSInvoiceSaveM

    Private Sub frmDSInvoiceSaveM_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
        mydt.Dispose() : mydt1.Dispose() : mydt2.Dispose()
        tbx.Dispose() : tby.Dispose() : tbz.Dispose()
    End Sub

End Class
