Imports Xunit
Imports DorroVia

' Handlers written for the receipts frmItemReceived and frmItemReceived2 (issues 7, 9), run through the forms' own text boxes; no database is needed.
Public Class Wave3W2Tests
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public

    ''' <summary>Receipt lines of quantity 1 with the amounts given (column 6 the quantity, 10 the amount, as both forms index them).</summary>
    Private Shared Function Lines(ByVal ParamArray amounts() As Double) As DataTable
        Dim dt As New DataTable
        For i As Integer = 0 To 19 : dt.Columns.Add("c" & i, GetType(Double)) : Next
        For Each a As Double In amounts
            Dim r As DataRow = dt.NewRow : r(6) = 1 : r(10) = a : dt.Rows.Add(r)
        Next
        Return dt
    End Function

    Private Shared Function Box(ByVal f As Form, ByVal name As String) As TextBox
        Return CType(f.Controls.Find(name, True)(0), TextBox)
    End Function

    <Fact>
    Public Sub Receipt_discount_typed_gives_the_goods_from_the_lines_and_the_total_with_tax_and_discount()
        Using f As New frmItemReceived
            f.GetType().GetField("mydt2", Flags).SetValue(f, Lines(100, 50))
            f.myDataFlag = 1
            Box(f, "TxtC13").Text = "10" : Box(f, "txtC14").Text = "-30"
            GetType(Control).GetMethod("OnKeyUp", Flags).Invoke(Box(f, "txtC14"), New Object() {New KeyEventArgs(Keys.D0)})
            Assert.Equal(150.0, Fun_App.CDBL_X(Box(f, "TxtC04").Text))
            Assert.Equal(130.0, Fun_App.CDBL_X(Box(f, "TxtTotal").Text))
        End Using
    End Sub

    <Fact>
    Public Sub Second_receipt_tax_typed_while_editing_joins_the_total_but_not_while_browsing()
        Using f As New frmItemReceived2
            f.GetType().GetField("mydt2", Flags).SetValue(f, Lines(80, 20))
            Box(f, "TxtC13").Text = "5"
            Assert.Equal("", Box(f, "TxtTotal").Text)
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, CShort(2))
            Box(f, "txtC14").Text = "-10"
            Box(f, "TxtC13").Text = "15"
            Assert.Equal(100.0, Fun_App.CDBL_X(Box(f, "TxtC04").Text))
            Assert.Equal(105.0, Fun_App.CDBL_X(Box(f, "TxtTotal").Text))
        End Using
    End Sub
End Class
