' Shows the form modally and returns PrNo and PrleOK as left when it closes, after clearing and
' disposing mydt and the form.
Partial Public Class frmARToReverseAll
    Inherits System.Windows.Forms.Form

    Public Function gHelp(ByRef ref產生整批收款單號 As String) As Boolean
        Try
            ' Reset first so a dialog that never sets them yields False and an empty string.
            PrleOK = False
            PrNo = ""
            ShowDialog()
        Catch ex As Exception

        Finally
            Try
                mydt.Clear()
                mydt.Dispose()
                Dispose()
            Catch ex As Exception
            End Try
        End Try
        ref產生整批收款單號 = PrNo
        Return PrleOK
    End Function

End Class
