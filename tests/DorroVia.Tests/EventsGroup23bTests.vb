Imports Xunit
Imports DorroVia

' Handlers written late for events groups 2 and 3 (issues 8, 9), run through the forms' own controls and tables; no database is needed.
Public Class EventsGroup23bTests
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public

    Private Shared Function Field(ByVal f As Object, ByVal name As String) As Object
        Return f.GetType().GetField(name, Flags).GetValue(f)
    End Function

    Private Shared Sub Handler(ByVal f As Object, ByVal name As String, ByVal e As EventArgs)
        f.GetType().GetMethod(name, Flags).Invoke(f, New Object() {Nothing, e})
    End Sub

    <Fact>
    Public Sub Order_scanned_for_shipping_is_ticked()
        Using f As New frmCustOrderIn2
            Dim dt As DataTable = Field(f, "mydt")
            dt.Columns.Add("CK", GetType(Integer)) : dt.Columns.Add("A01")
            dt.Rows.Add(0, "O1") : dt.Rows.Add(0, "O2")
            CType(f.Controls.Find("txtB1", True)(0), TextBox).Text = "O2"
            Handler(f, "txtB1_KeyPress", New KeyPressEventArgs(Chr(13)))
            Assert.Equal({0, 1}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("CK"))).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub Receipt_view_line_amount_and_zeroing_keep_the_total()
        Using f As New frmItemReceived2
            Dim dt As DataTable = Field(f, "mydt2")
            For i As Integer = 0 To 12
                dt.Columns.Add("X" & i, If(i >= 4 AndAlso i <= 10, GetType(Double), GetType(String)))
            Next
            dt.Rows.Add(dt.NewRow)
            dt.Rows(0)(6) = 4 : dt.Rows(0)(8) = 2.5
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, CShort(2))
            Handler(f, "DataGridView1_CellValueChanged", New DataGridViewCellEventArgs(6, 0))
            Assert.Equal(10.0, CDbl(Field(f, "allsum")))
            Handler(f, "cmdZero_Click", EventArgs.Empty)
            Assert.Equal(0.0, CDbl(Field(f, "allsum")))
        End Using
    End Sub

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
End Class
