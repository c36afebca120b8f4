Imports Xunit
Imports DorroVia

' Sale screen handlers of events group 2 (issue 8), run through the form's own controls; no database is needed.
Public Class EventsGroup2SaleTests
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic

    Private Shared Function Box(ByVal f As Form, ByVal name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    <Fact>
    Public Sub Sale_goods_entry_switches_between_barcode_and_code()
        Using f As New frmDailySale
            Dim cb As CheckBox = Box(f, "CheckBox2")
            cb.Checked = True
            Assert.Equal("B", cb.Tag)
            cb.Checked = False
            Assert.Equal("A", cb.Tag)
        End Using
    End Sub

    <Fact>
    Public Sub Sale_zero_cash_amount_takes_the_rest_and_clears_the_other()
        Using f As New frmDailySale
            Box(f, "TxtC13").Text = "300" : Box(f, "TxtC25").Text = "200" : Box(f, "TxtC12").Text = "0"
            f.GetType().GetMethod("TxtC12_DoubleClick", Flags).Invoke(f, New Object() {Box(f, "TxtC12"), EventArgs.Empty})
            Assert.Equal(500.0, CDbl(Box(f, "TxtC12").Text))
            Assert.Equal("0", Box(f, "TxtC25").Text)
        End Using
    End Sub
End Class
