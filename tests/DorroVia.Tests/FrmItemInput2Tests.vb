' Fills a scratch sheet, then has the import's private pri_ReadSheet read it into dtP, whose
' columns the test adds first: Y for the Excel row number, A to K for the cells, and Havedata.
Imports Xunit
Imports DorroVia

' The item import frmItemInput2: which rows of an item sheet it reads; run through the form's own code, no database is needed.
Public Class FrmItemInput2Tests
    <Fact>
    Public Sub Item_sheet_is_read_from_row_3_up_to_the_first_row_without_code_and_name()
        ' Rows 1 and 2 are headers and are skipped; row 3 has a code and a name, row 4 only a
        ' name, and row 5 neither, so reading stops there and row 6's P009 is never read.
        WithSheet(
            Sub(ws As Object)
                ws.Range("A1").Value = "A" : ws.Range("B2").Value = "B"
                ws.Range("A3").Value = "P001" : ws.Range("B3").Value = "Pen" : ws.Range("F3").Value = "5" : ws.Range("K3").Value = "note"
                ws.Range("B4").Value = "Cup"
                ws.Range("A6").Value = "P009"
            End Sub,
            Sub(file As String)
                Using f As New frmItemInput2
                    Dim dtP As DataTable = f.GetType().GetField("dtP", Flags).GetValue(f)
                    For Each c As String In {"Y", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "Havedata"}
                        dtP.Columns.Add(c, GetType(String))
                    Next
                    f.GetType().GetMethod("pri_ReadSheet", Flags).Invoke(f, New Object() {file})
                    Assert.Equal(2, dtP.Rows.Count)
                    Assert.Equal({"3", "P001", "Pen", "5", "note"}, {dtP.Rows(0)("Y"), dtP.Rows(0)("A"), dtP.Rows(0)("B"), dtP.Rows(0)("F"), dtP.Rows(0)("K")})
                    Assert.Equal({"4", "", "Cup"}, {dtP.Rows(1)("Y"), dtP.Rows(1)("A"), dtP.Rows(1)("B")})
                End Using
            End Sub)
    End Sub
End Class
