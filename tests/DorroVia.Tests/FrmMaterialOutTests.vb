' Lines are put into mydt2 by reflection and SamMoney is run; the radio buttons' effect on the
' link text and on their colours is then checked.
Imports Xunit
Imports DorroVia

' The material issue screens frmMaterialOut and frmBOMMaterialOut: the issue total and the usage chosen; run through the forms' own controls, no database is needed.
Public Class FrmMaterialOutTests
    <Fact>
    Public Sub MaterialOut_total_is_the_lines_quantity_times_cost_and_empty_lines_count_nothing()
        Using f As New frmMaterialOut
            Dim dt As DataTable = Lines("C02", "C04", "C05", "C06")
            ' 3 × 2 = 6 and 2 × 10 = 20 give 26; the third line has no C02 code, so its 9 × 9 is
            ' left out.
            dt.Rows.Add("P1", "3", "2", "") : dt.Rows.Add("P2", "2", "10", "") : dt.Rows.Add("", "9", "9", "")
            f.GetType().GetField("mydt2", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(f, dt)
            Run(f, "SamMoney")
            Assert.Equal(26.0, CDbl(Ctl(Of TextBox)(f, "TxtC03").Text))
            Assert.Equal(20.0, CDbl(dt.Rows(1)("C06")))
            ' Checking rb2 copies its text to the LK link.
            Ctl(Of RadioButton)(f, "rb2").Checked = True
            Assert.Equal(Ctl(Of RadioButton)(f, "rb2").Text, Ctl(Of LinkLabel)(f, "LK").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Bom_issue_usage_chosen_is_drawn_dark_red_and_the_others_black()
        Using f As New frmBOMMaterialOut
            Dim rb(2) As RadioButton
            For i As Integer = 0 To 2 : rb(i) = CType(f.Controls.Find("rb" & (i + 1), True)(0), RadioButton) : Next
            ' Only the checked button turns DarkRed; the one checked before goes back to Black.
            rb(1).Checked = True
            Assert.Equal(Color.DarkRed, rb(1).ForeColor)
            Assert.Equal(Color.Black, rb(0).ForeColor)
            rb(2).Checked = True
            Assert.Equal(Color.DarkRed, rb(2).ForeColor)
            Assert.Equal(Color.Black, rb(1).ForeColor)
        End Using
    End Sub
End Class
