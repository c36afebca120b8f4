Imports Xunit
Imports DorroVia

' The 零用金 screen frmPettycash: its lines' amounts and total; run through the form's own controls, no database is needed.
Public Class FrmPettycashTests
    <Fact>
    Public Sub Petty_cash_line_amount_is_quantity_times_price_and_the_total_follows()
        Using f As New frmPettycash
            f.CreateControl()
            Run(f, "pri_Lines", New Object() {Nothing})
            Dim dt As DataTable = Field(f, "mydt2")
            dt.Rows.Add("Taxi", "", 0, 0, 0) : dt.Rows.Add("Stamps", "", 0, 0, 0)
            Dim g As DataGridView = Ctl(Of DataGridView)(f, "DataGridView2")
            g.Rows(0).Cells("C03").Value = 2.0 : g.Rows(0).Cells("C04").Value = 150.0
            g.Rows(1).Cells("C03").Value = 10.0 : g.Rows(1).Cells("C04").Value = 5.0
            Assert.Equal(300.0, dt.Rows(0)("C05"))
            Assert.Equal("350", Box(f, "TxtC11").Text)
        End Using
    End Sub
End Class
