Imports Xunit
Imports DorroVia

' The item lines of an order and of a repair (frmCustOrder.ItemLinesSql) as the grids read them by position (issues 7, 10); no database is needed.
Public Class Wave3X3Tests
    <Fact>
    Public Sub Item_lines_come_in_the_grid_column_order_sorted_by_line_number()
        Dim sql As String = frmCustOrder.ItemLinesSql("W1")
        Dim head As String = sql.Substring("select ".Length, sql.IndexOf(" from ") - "select ".Length)
        Dim cols As New List(Of String), depth As Integer = 0, start As Integer = 0
        For i As Integer = 0 To head.Length - 1
            If head(i) = "("c Then depth += 1
            If head(i) = ")"c Then depth -= 1
            If head(i) = ","c AndAlso depth = 0 Then cols.Add(head.Substring(start, i - start)) : start = i + 1
        Next
        cols.Add(head.Substring(start))
        Dim name = Function(i As Integer) cols(i).Trim.Split(" "c, "."c).Last
        Assert.Equal({"inv", "pur", "ord", "A03", "C01Name"}, {name(frmCustOrder.ItemColINV), name(frmCustOrder.ItemColPur), name(frmCustOrder.ItemColOrd), name(frmCustOrder.ItemColA03), name(frmCustOrder.ItemColC01Name)})
        Assert.Equal("A03", name(CInt(sql.Split(" "c).Last) - 1))
        Dim repair As String = frmCustOrder.ItemLinesSql("W1", "TBB181")
        Assert.Contains("TBB181GS", repair) : Assert.DoesNotContain("TBB011", repair)
    End Sub
End Class
