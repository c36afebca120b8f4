' Both tests put one line in mydt2 by reflection and read TxtTotal. The first runs SamMoney; the
' second runs the LKC14 link handler, which fills the tax only once myDataFlag is 2.
Imports Xunit
Imports DorroVia

' The goods return frmItemReturn: line amount, total and added tax; run through the form's own controls, no database is needed.
Public Class FrmItemReturnTests
    <Fact>
    Public Sub ItemReturn_line_amount_takes_the_discount_and_the_total_the_tax()
        Using f As New frmItemReturn
            Dim dt As DataTable = Lines("C01", "C03", "C04", "C05", "C06")
            dt.Rows.Add("P1", "2", "50", "80", "")
            f.GetType().GetField("mydt2", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(f, dt)
            Ctl(Of TextBox)(f, "TxtC14").Text = "4"
            ' SamMoney prices the line: 2 × 50 taken at C05 80 per cent gives C06 80, and with tax
            ' 4 the total is 84.
            Run(f, "SamMoney")
            Assert.Equal(80.0, CDbl(dt.Rows(0)("C06")))
            Assert.Equal(84.0, CDbl(Ctl(Of TextBox)(f, "TxtTotal").Text))
        End Using
    End Sub
    <Fact>
    Public Sub ItemReturn_added_tax_is_the_amount_times_the_tax_rate_while_editing_only()
        Using f As New frmItemReturn
            Dim dt As DataTable = Lines("C01", "C03", "C04", "C05", "C06")
            dt.Rows.Add("P1", "10", "100", "100", "")
            f.GetType().GetField("mydt2", Flags).SetValue(f, dt)
            Dim tax As TextBox = Ctl(Of TextBox)(f, "TxtC14")
            tax.Text = "0"
            Handler(f, "LKC14_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
            ' With myDataFlag unset, the link leaves the tax as typed.
            Assert.Equal("0", tax.Text)
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, CShort(2))
            Handler(f, "LKC14_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
            ' 10 × 100 at C05 100 per cent gives 1000; the tax is 1000 times the rate PuC20, and
            ' the total is 1000 plus that tax.
            Assert.Equal(1000 * CDbl(Fun_Days.PuC20), CDbl(tax.Text))
            Assert.Equal(1000 * (1 + CDbl(Fun_Days.PuC20)), CDbl(Ctl(Of TextBox)(f, "TxtTotal").Text))
        End Using
    End Sub
End Class
