' Writes an exported 多元折扣 sheet into a scratch workbook, calls ReadSheet on it, then checks the
' form's private Lines table and Errs list.
Imports Xunit
Imports DorroVia

' The 多元折扣 import frmItemInput6: the sheet that its export (frmCostFeedback5DataOut) writes is read from row 3, one line a promotion item.
Public Class FrmItemInput6Tests
    <Fact>
    Public Sub Exported_promotion_sheet_is_read_back_and_a_bad_date_is_refused()
        WithSheet(
            Sub(ws As Object)
                ws.Range("A1").Value = "《 多元折扣 》"
                ' The header goes to Excel row 2 and the three data rows to rows 3 to 5, since row
                ' y of the array is written at row y + 2.
                Dim rows As String()() = {New String() {"代碼", "名稱", "起日", "迄日", "失效", "類別代號", "項目代號", "組數"},
                                          New String() {"P01", "Summer", "2026/07/01", "2026/07/31", "y", "A", "I001", ""},
                                          New String() {"P01", "Summer", "2026/07/01", "2026/07/31", "y", "B", "K1", "2"},
                                          New String() {"P02", "Bad", "2026/13/45", "", "", "", "", ""}}
                For y As Integer = 0 To rows.Length - 1
                    For x As Integer = 0 To rows(y).Length - 1
                        ws.Cells(y + 2, x + 1).Value = rows(y)(x)
                    Next
                Next
            End Sub,
            Sub(file As String)
                Using f As New frmItemInput6
                    ' ReadSheet returns False because row 5's start date is not a date; the two
                    ' good rows still reach Lines, and the error begins with the row number and
                    ' the code.
                    Assert.False(f.ReadSheet(file))
                    Dim dt As DataTable = Field(f, "Lines")
                    Assert.Equal(2, dt.Rows.Count)
                    ' The lowercase y given for 失效 comes back as Y, and the blank 組數 as 0.
                    Assert.Equal({"P01", "Summer", "2026/07/01", "2026/07/31", "Y", "A", "I001", "0"}, dt.Rows(0).ItemArray.Select(Function(v) v & "").ToArray)
                    Assert.Equal({"B", "K1", "2"}, {dt.Rows(1)("B01") & "", dt.Rows(1)("B02") & "", dt.Rows(1)("B03") & ""})
                    Assert.StartsWith("5 P02", CType(Field(f, "Errs"), List(Of String))(0))
                End Using
            End Sub)
    End Sub
End Class
