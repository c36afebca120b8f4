Imports Xunit
Imports DorroVia

' The customer query frmCusomerQuest2: the birthday range; run through the form's own controls, no database is needed.
Public Class FrmCusomerQuest2Tests
    <Fact>
    Public Sub Customer_query_birthday_start_sets_the_end_of_its_month()
        Using f As New frmCusomerQuest2
            Dim l As MaskedTextBox = Ctl(Of MaskedTextBox)(f, "TxtC04L"), r As MaskedTextBox = Ctl(Of MaskedTextBox)(f, "TxtC04R")
            l.Text = "02/10"
            Assert.Equal("02/29", r.Text)
            l.Text = "04/05"
            Assert.Equal("04/30", r.Text)
        End Using
    End Sub
End Class
