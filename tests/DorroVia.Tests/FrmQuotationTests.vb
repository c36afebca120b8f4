' Calls frmQuotation's TxtC58_KeyUp handler directly on a quote date and a count of valid days,
' checking the expiry date that LabeC58 shows.
Imports Xunit
Imports DorroVia

' The quotation screen frmQuotation: its expiry date; run through the form's own controls, no database is needed.
Public Class FrmQuotationTests
    <Fact>
    Public Sub Quotation_valid_days_give_its_expiry_date()
        Using f As New frmQuotation
            Ctl(Of TextBox)(f, "TxtC53").Text = "2024/01/30"
            Ctl(Of TextBox)(f, "TxtC58").Text = "30"
            ' Thirty days after 2024/01/30 is 2024/02/29, since 2024 is a leap year.
            GetType(frmQuotation).GetMethod("TxtC58_KeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, New Object() {Nothing, New KeyEventArgs(Keys.D0)})
            Assert.Contains("2024/02/29", Ctl(Of Label)(f, "LabeC58").Text)
            ' A count that is not a number leaves no date in 2024 in the label.
            Ctl(Of TextBox)(f, "TxtC58").Text = "x"
            GetType(frmQuotation).GetMethod("TxtC58_KeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, New Object() {Nothing, New KeyEventArgs(Keys.X)})
            Assert.DoesNotContain("2024", Ctl(Of Label)(f, "LabeC58").Text)
        End Using
    End Sub
End Class
