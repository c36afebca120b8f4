Imports Xunit
Imports DorroVia

' The return-of-sale screen frmReturnSale: its discount; run through the form's own controls, no database is needed.
Public Class FrmReturnSaleTests
    <Fact>
    Public Sub Return_discount_is_kept_negative_and_taken_off_the_total()
        Using f As New frmReturnSale
            Dim c35 As Control = f.Controls.Find("TxtC35", True)(0)
            c35.Text = "5"
            f.GetType().GetMethod("TxtC35_KeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, New Object() {c35, New KeyEventArgs(Keys.D5)})
            Assert.Equal("-5", c35.Text)
            Assert.Equal(-5.0, CDbl(f.Controls.Find("TxtC15", True)(0).Text))
        End Using
    End Sub

    ' Before the first return exists every field is blank; the totals then count as 0 and the tax is worked out on them.
    <Fact>
    Public Sub Blank_return_counts_its_totals_as_zero()
        Using f As New frmReturnSale
            Fun_App.pub_ShowRecord(f, Nothing)
            Run(f, "SamMoney", False, True, False)
            Assert.Equal("0", Box(f, "TxtC15").Text)
            Assert.Equal("0", Box(f, "TxtC14").Text)
        End Using
    End Sub
End Class
