' Gives the daily sale form two helpers that clear row selection on its two grids, silently
' ignoring any exception.
Option Strict Off

Partial Public Class frmDailySale
    Inherits System.Windows.Forms.Form

    Private Sub pri_gd2_clearSel() '2017.10.25
        ' Errors are swallowed, so callers continue even if clearing fails.
        Try
            Me.DataGridView2.ClearSelection()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub pri_gd1_clearSel() '2017.10.25
        Try
            Me.DataGridView1.ClearSelection()
        Catch ex As Exception

        End Try
    End Sub
End Class
