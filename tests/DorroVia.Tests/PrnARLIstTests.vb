Imports Xunit
Imports DorroVia

' The receivables list prnARLIst: the overdue-only dates; run through the form's own controls, no database is needed.
Public Class PrnARLIstTests
    <Fact>
    Public Sub Receivables_overdue_only_unbinds_the_dates_and_unticking_restores_this_month()
        Using f As New prnARLIst
            Dim ck As CheckBox = Ctl(Of CheckBox)(f, "CheckBox1"), d1 As TextBox = Ctl(Of TextBox)(f, "TxtDay1"), d2 As TextBox = Ctl(Of TextBox)(f, "TxtDay2")
            ck.Checked = True
            Assert.Equal("1900/01/01", d1.Text)
            Assert.Equal("2199/12/31", d2.Text)
            Assert.True(Ctl(Of RadioButton)(f, "rbC04").Checked)
            ck.Checked = False
            Assert.Equal(Fun_Days.FormatDay(Fun_Days.Cdays(), "yyyy/MM/01"), d1.Text)
            Assert.Equal(Fun_Days.Cdays(), d2.Text)
        End Using
    End Sub
End Class
