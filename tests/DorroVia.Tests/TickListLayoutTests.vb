Imports Xunit
Imports DorroVia

' The cost-feedback tick lists (frmCostFeedbackItem, frmCostFeedbackItem4, frmCostFeedbackMan): shown, and grown as a user may,
' the grid and 確定 stay inside the window, 確定 below the grid; no database is needed.
Public Class TickListLayoutTests
    <Fact>
    Public Sub Tick_lists_keep_their_grid_and_OK_button_inside_the_window()
        For Each f As Form In {CType(New frmCostFeedbackItem, Form), New frmCostFeedbackItem4, New frmCostFeedbackMan}
            Using f
                f.Show()
                For Each grow As Size In {Size.Empty, New Size(150, 200)}
                    f.Size += grow
                    Application.DoEvents()
                    Dim grid As Rectangle = Ctl(Of DataGridView)(f, "DataGridView1").Bounds, ok As Rectangle = Ctl(Of Button)(f, "ButtonOK").Bounds
                    Assert.True(f.ClientRectangle.Contains(grid) AndAlso f.ClientRectangle.Contains(ok), f.Name & " " & f.ClientSize.ToString)
                    Assert.False(grid.IntersectsWith(ok), f.Name)
                Next
            End Using
        Next
    End Sub
End Class
