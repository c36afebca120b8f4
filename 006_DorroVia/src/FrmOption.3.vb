' Shows the form modally after storing two optional strings, returns prleFromOK after it closes,
' and on closing restores a changed PuWarehouse and reloads options.
Partial Public Class FrmOption
    Inherits System.Windows.Forms.Form

    Public Function gHelp(Optional ByVal by_C06 As String = "", Optional ByVal by_C09 As String = "") As Boolean
        Try
            myC06 = by_C06
            myC09 = by_C09
            ' Blocks until the form closes, so prleFromOK is read afterward.
            Me.ShowDialog()
        Catch ex As Exception

        Finally
            Me.Dispose()
        End Try
        Return prleFromOK
    End Function

    Private Sub FrmOption_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If PuWarehouse <> PuWarehouse_old Then
            Dim MyTable As New DataTable
            ' Restored first so both loads use the earlier value.
            PuWarehouse = PuWarehouse_old
            fun_LoadOption(AdoConn1, MyTable)
            fun_LoadStoreOption(AdoConn1)
        End If
        Me.Dispose()
    End Sub

End Class
