Imports Xunit
Imports DorroVia

' Handlers written for events group 4 (issue 10), run through the forms' own controls; no database is needed.
Public Class EventsGroup4Tests
    Private Shared Function Ctl(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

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

    <Fact>
    Public Sub Mail_attachment_name_drops_what_a_file_name_refuses()
        Using f As New frmSMailMsg
            Dim t As TextBox = Ctl(Of TextBox)(f, "txtFname")
            t.Text = "report/2024"
            Assert.Equal("report2024", t.Text)
        End Using
    End Sub
End Class
