Imports Xunit
Imports DorroVia

' Handlers written for frmCustOrder (events group 1, issue 7), run through the form's own controls; no database is needed.
Public Class EventsGroup1CustOrderTests
    <Fact>
    Public Sub Order_discount_left_positive_turns_negative_and_lowers_the_total()
        Using f As New frmCustOrder
            Dim c35 As TextBox = CType(f.Controls.Find("TxtC35", True)(0), TextBox)
            c35.Text = "30"
            GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c35, New Object() {EventArgs.Empty})
            Assert.Equal("-30", c35.Text)
            Assert.Equal(-30.0, Fun_App.CDBL_X(CType(f.Controls.Find("TxtC15", True)(0), TextBox).Text))
        End Using
    End Sub
End Class
