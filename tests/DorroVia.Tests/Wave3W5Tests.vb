Imports Xunit
Imports DorroVia

' Handlers written for frmCustOrder (events group 1, issue 7), run through the form's own controls; no database is needed.
Public Class Wave3W5Tests
    <Fact>
    Public Sub Deposit_link_takes_the_whole_total_and_gives_it_back()
        Using f As New frmCustOrder
            Dim box = Function(n As String) CType(f.Controls.Find(n, True)(0), TextBox)
            box("TxtC15").Text = "500" : box("Txttax3").Text = "500"
            Dim link As LinkLabel = CType(f.Controls.Find("LinkLabel46", True)(0), LinkLabel)
            Dim click As Reflection.MethodInfo = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            click.Invoke(link, New Object() {New LinkLabelLinkClickedEventArgs(link.Links(0))})
            Assert.Equal(500.0, Fun_App.CDBL_X(box("txtC46").Text))
            Assert.Equal(0.0, Fun_App.CDBL_X(box("txtC46P").Text))
            click.Invoke(link, New Object() {New LinkLabelLinkClickedEventArgs(link.Links(0))})
            Assert.Equal(0.0, Fun_App.CDBL_X(box("txtC46").Text))
            Assert.Equal(500.0, Fun_App.CDBL_X(box("txtC46P").Text))
        End Using
    End Sub
End Class
