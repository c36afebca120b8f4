Imports Xunit
Imports DorroVia

' The item screen frmItem: its cash price and safety stock; run through the form's own controls, no database is needed.
Public Class FrmItemTests
    <Fact>
    Public Sub Item_cash_price_takes_digits_only()
        Using f As New frmItem
            Dim letter As New KeyPressEventArgs("a"c), digit As New KeyPressEventArgs("5"c)
            Handler(f, "TxtC34_KeyPress", letter)
            Handler(f, "TxtC34_KeyPress", digit)
            Assert.True(letter.Handled)
            Assert.False(digit.Handled)
        End Using
    End Sub

    <Fact>
    Public Sub Item_safety_stock_is_typed_by_hand_only_and_zero_when_counted_automatically()
        Using f As New frmItem
            Dim cb As ComboBox = CType(f.Controls.Find("ComboC56", True)(0), ComboBox)
            Dim c36 As TextBox = CType(f.Controls.Find("txtC36", True)(0), TextBox)
            Fun_Days.ComboListsNotDB(cb, {"N", "Y"}, {"auto", "hand"})
            f.CreateControl()
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, CShort(2))
            Dim commit = Sub(v As String)
                             cb.SelectedValue = v
                             f.GetType().GetMethod("ComboC56_SelectionChangeCommitted", Flags).Invoke(f, New Object() {cb, EventArgs.Empty})
                         End Sub
            c36.Text = "12"
            commit("Y")
            Assert.Equal("12", c36.Text) : Assert.False(c36.ReadOnly)
            commit("N")
            Assert.Equal("0", c36.Text) : Assert.True(c36.ReadOnly)
        End Using
    End Sub
End Class
