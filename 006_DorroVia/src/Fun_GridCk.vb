''' <summary>Shift-click ticking in grids whose first column is a tick box.</summary>
Module Fun_GridCk
    Private ReadOnly LastRow As New Dictionary(Of DataGridView, Integer)
    ''' <summary>
    ''' With Shift held, every row between the row clicked before and this one gets value in column
    ''' intCol and the fore colour; without Shift, only this row is remembered as the range start.
    ''' </summary>
    Public Sub GRIDCK_SHIFT(ByVal dgv As DataGridView, ByVal e As DataGridViewCellEventArgs, ByVal intCol As Integer, ByVal value As String, ByVal c As Color)
        Dim last As Integer
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift AndAlso LastRow.TryGetValue(dgv, last) AndAlso last < dgv.Rows.Count Then
            For r As Integer = Math.Min(last, e.RowIndex) To Math.Max(last, e.RowIndex)
                dgv.Rows(r).Cells(intCol).Value = value
                dgv.Rows(r).DefaultCellStyle.ForeColor = c
                dgv.Rows(r).DefaultCellStyle.SelectionForeColor = c
            Next
            dgv.EndEdit()
        End If
        LastRow(dgv) = e.RowIndex
    End Sub
End Module
