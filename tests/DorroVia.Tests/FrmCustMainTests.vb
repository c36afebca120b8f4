Imports Xunit
Imports DorroVia

' The customer console frmCustMain: the marketing panel of the listed customers opens and closes; run through the form's own controls, no database is needed.
Public Class FrmCustMainTests
    <Fact>
    Public Sub Marketing_panel_opens_under_its_link_and_X_closes_it()
        Using f As New frmCustMain, host As New Form, closer As New DialogCloser
            GetType(Form).GetMethod("OnLoad", Flags).Invoke(f, New Object() {EventArgs.Empty})
            Dim pan As Panel = Ctl(Of Panel)(f, "Panel2")
            host.Controls.Add(pan) : host.Show()
            GetType(LinkLabel).GetMethod("OnLinkClicked", Flags).Invoke(Ctl(Of LinkLabel)(f, "LinkLabCustMsg"), New Object() {New LinkLabelLinkClickedEventArgs(Nothing)})
            Assert.True(pan.Visible)
            CType(pan.Controls.Find("Button13", True)(0), Button).PerformClick()
            Assert.False(pan.Visible)
        End Using
    End Sub
End Class
