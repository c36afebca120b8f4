Imports Xunit
Imports DorroVia

' The goods-receipt import frmItemReceivedInput (the sheet reading that the other sheet imports share, frmSheetInput): which rows
' of the sheet reach the receipt's table, run through the form's own code; no database is needed.
Public Class FrmItemReceivedInputTests
    <Fact>
    Public Sub Sheet_rows_go_to_the_receipt_table_and_a_row_without_a_number_is_refused()
        WithSheet(
            Sub(ws As Object)
                ws.Range("A1").Value = "code" : ws.Range("B1").Value = "qty"
                ws.Range("A2").Value = "P001" : ws.Range("B2").Value = "5" : ws.Range("C2").Value = "12.5" : ws.Range("D2").Value = "L7" : ws.Range("E2").Value = "2027/01/31"
                ws.Range("A3").Value = "P002" : ws.Range("B3").Value = "x"
                ws.Range("B4").Value = "9"
                ws.Range("A5").Value = "P003" : ws.Range("B5").Value = "2"
            End Sub,
            Sub(file As String)
                Using f As New frmItemReceivedInput
                    Assert.False(f.ReadSheet(file))
                    Dim dt As DataTable = Field(f, "Lines")
                    Assert.Equal(2, dt.Rows.Count)
                    Assert.Equal({"P001", "5", "12.5", "L7", "2027/01/31"}, dt.Rows(0).ItemArray)
                    Assert.Equal({"P003", "2", "0"}, {dt.Rows(1)("C01"), dt.Rows(1)("C04"), dt.Rows(1)("C05")})
                    Dim errs As List(Of String) = Field(f, "Errs")
                    Assert.Equal(1, errs.Count)
                    Assert.StartsWith("3 P002", errs(0))
                End Using
            End Sub)
    End Sub
End Class
