Imports Xunit
Imports DorroVia

' The pick dialogs, tick lists, the purchase request (請購單) and the sales report menu as they open: every control lies inside its
' window, uncovered, also in a window grown as a user may.
Public Class DialogLayoutTests
    ''' <summary>The names of the visible controls of c (and of their panels) that reach outside c's client area or that a sibling covers.</summary>
    Private Shared Function Misplaced(ByVal c As Control) As IEnumerable(Of String)
        Dim kids As List(Of Control) = c.Controls.Cast(Of Control).Where(Function(x) x.Visible).ToList
        Return kids.Where(Function(x) Not c.ClientRectangle.Contains(x.Bounds) OrElse kids.Any(Function(o) o IsNot x AndAlso o.Bounds.IntersectsWith(x.Bounds))) _
                   .Select(Function(x) x.Name).Concat(kids.SelectMany(AddressOf Misplaced))
    End Function

    Private Shared Sub AssertInside(ByVal f As Form)
        For Each grow As Size In {Size.Empty, New Size(200, 150)}
            f.ClientSize += grow : Application.DoEvents()
            Assert.Equal(f.Name & ":", f.Name & ":" & String.Join(",", Misplaced(f)))
        Next
    End Sub

    <Fact>
    Public Sub Pick_dialogs_show_their_button_row_inside_the_window()
        ' The box that says the purchase request's list can't be read (no database) is closed.
        Using closer As New DialogCloser
            For Each f As Form In New Form() {New frmItemSelectAll, New frmItemSetSelect, New frmItemSeAG, New frmCardOutOptionQuest, New frmDailySaleRec, New frmItemList5,
                                              New frmCusomerQuest, New frmCusomerQuest3, New frmDailySaleSaleCode2, New frmCostFeedbackItem, New frmCostFeedbackItem4,
                                              New frmCostFeedbackMan, New frmPurchase1}
                Using f
                    f.Show()
                    AssertInside(f)
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Sales_report_menu_shows_its_panels_inside_the_window_as_designed_and_as_each_button_opens_one()
        Using f As New frmMainprnSale2
            f.Show()
            AssertInside(f)
            Fun_Days.DIMSUB(f)
            For Each b As RadioButton In {f.ButtonS1, f.ButtonS2, f.ButtonS3, f.ButtonS4}
                b.Checked = True
                AssertInside(f)
            Next
        End Using
    End Sub
End Class
