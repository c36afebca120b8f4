Imports Xunit
Imports DorroVia

' The batch item change import frmItemInput9: the sheet that the batch item screen's 匯出修改 writes is read from row 3, in its column order, into the item's own columns.
Public Class FrmItemInput9Tests
    <Fact>
    Public Sub Exported_item_sheet_is_read_from_row_3_with_lost_Y_or_blank_and_a_row_without_name_is_refused()
        WithSheet(
            Sub(ws As Object)
                ws.Range("A1").Value = "不可新增修改" : ws.Range("A2").Value = "商品代碼"
                Dim row3 As String() = {"P001", "Pen", "", "", "", "471", "100", "60", "80", "Y", "N", "y", "N", "5", "12", "note"}
                For Each y As Integer In {3, 5}
                    For i As Integer = 0 To row3.Length - 1
                        ws.Cells(y, i + 1).Value = row3(i)
                    Next
                Next
                ws.Range("A4").Value = "P002" : ws.Range("G4").Value = "1"
                ws.Range("A5").Value = "P003" : ws.Range("L5").Value = "N"
            End Sub,
            Sub(file As String)
                Using f As New frmItemInput9
                    Assert.False(f.ReadSheet(file))
                    Dim dt As DataTable = Field(f, "Lines")
                    Assert.Equal(2, dt.Rows.Count)
                    Assert.Equal({"P001", "Pen", "471", "100", "60", "Y", "12", "5", "note"},
                                 {dt.Rows(0)("A01"), dt.Rows(0)("C01"), dt.Rows(0)("C30"), dt.Rows(0)("C09"), dt.Rows(0)("C05"), dt.Rows(0)("C27"), dt.Rows(0)("C36"), dt.Rows(0)("C37"), dt.Rows(0)("C38")})
                    ' 失效 N is saved blank, as the barcode and label lists read an item in use.
                    Assert.Equal("", dt.Rows(1)("C27"))
                    ' 分類 and 採購單位 go to the item's category C04 and purchase unit C58, the columns the item screen shows.
                    Assert.Equal({"C04", "C58"}, {dt.Columns(2).ColumnName, dt.Columns(4).ColumnName})
                    Assert.StartsWith("4 P002", CType(Field(f, "Errs"), List(Of String))(0))
                End Using
            End Sub)
    End Sub
End Class
