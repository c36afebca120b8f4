Imports Xunit
Imports DorroVia

' The mail screen frmSMailMsg: the attachment name; run through the form's own controls, no database is needed.
Public Class FrmSMailMsgTests
    <Fact>
    Public Sub Mail_attachment_name_drops_what_a_file_name_refuses()
        Using f As New frmSMailMsg
            Dim t As TextBox = Ctl(Of TextBox)(f, "txtFname")
            t.Text = "report/2024"
            Assert.Equal("report2024", t.Text)
        End Using
    End Sub
End Class
