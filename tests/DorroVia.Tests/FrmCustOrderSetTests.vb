Imports Xunit
Imports DorroVia

' 自訂格式 of the quotation import (frmQuotationInput's LinkLabOption → frmCustOrderSet): it edits the import's own layout
' (PuC732: start row, then the sheet column of each field), which the import then reads; no database is needed.
Public Class FrmCustOrderSetTests
    <Fact>
    Public Sub Quotation_layout_is_shown_and_saved_in_the_import_s_own_format()
        Dim before As String = PuC732, shown As String = Nothing
        PuC732 = "3," & String.Join(",", Enumerable.Range(0, 26).Select(Function(i) Chr(65 + i)))
        Try
            OnShown(Of frmCustOrderSet)(Sub(f)
                                            Dim rows As DataTable = CType(Ctl(Of DataGridView)(f, "DataGridView1").DataSource, DataTable)
                                            shown = rows.Rows(0)("C03") & "|" & rows.Rows(2)("C02") & "=" & rows.Rows(2)("C03")
                                            rows.Rows(0)("C03") = "4" : rows.Rows(2)("C03") = "x" : rows.Rows(3)("C03") = ""
                                            Ctl(Of Button)(f, "ButtonOK").PerformClick()
                                        End Sub)
            Using q As New frmQuotationInput
                ClickLink(q, "LinkLabOption")
            End Using
            Assert.Equal("3|訂購人=B", shown)
            Assert.Equal({"4", "A", "X", "", "D"}, PuC732.Split(","c).Take(5).ToArray)
            Assert.Equal(27, PuC732.Split(","c).Length)
        Finally
            PuC732 = before
        End Try
    End Sub
End Class
