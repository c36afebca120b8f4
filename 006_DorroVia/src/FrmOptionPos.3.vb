' Shows the form modally and returns a flag, and on closing restores the saved warehouse value and
' reloads options when it was changed.
Imports System.Data.OleDb
Partial Public Class FrmOptionPos
    Inherits System.Windows.Forms.Form

    Public Function gHelp() As Boolean
        Try
            Me.ShowDialog()
        Catch ex As Exception

        Finally
            Me.Dispose()
        End Try
        ' Read after Dispose, so it holds whatever value was set while the dialog was open.
        Return prleFromOK
    End Function

    Private Sub FrmOption_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Fun_Days.PuWarehouse <> Fun_Days.PuWarehouse_old Then
            Dim kDataTable As New DataTable
            ' The old warehouse is restored before both loads, so they run against the previous
            ' warehouse.
            Fun_Days.PuWarehouse = Fun_Days.PuWarehouse_old
            fun_LoadOption(Fun_Days.AdoConn1, kDataTable)
            fun_LoadStoreOption(Fun_Days.AdoConn1)
        End If
        Me.Dispose()
    End Sub

End Class
