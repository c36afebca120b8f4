' Passes a caller's DataTable and mode string to the form, shows it modally, and returns False if
' anything throws.
Partial Public Class frmBarcode2
    Inherits System.Windows.Forms.Form

    Public Function gHelp(ByRef refdt As DataTable, Optional cm As String = "A") As Boolean
        Try
            mydtItem = refdt
            cm1 = cm
            ' ShowDialog blocks until the form closes, so both fields must be set first, and True
            ' returns only afterward.
            Me.ShowDialog()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Return False
        End Try
        Return True
    End Function

End Class
