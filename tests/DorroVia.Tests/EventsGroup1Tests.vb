Imports Xunit
Imports DorroVia

' Handlers joined or written for events group 1 (issue 7), run through the forms' own controls; no database is needed.
Public Class EventsGroup1Tests
    Private Shared Function Ctl(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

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
