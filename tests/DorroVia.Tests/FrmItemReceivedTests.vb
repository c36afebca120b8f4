Imports Xunit
Imports DorroVia

' The receipts frmItemReceived and frmItemReceived2: line amounts, tax, discount and totals; run through the forms' own text boxes and tables, no database is needed.
Public Class FrmItemReceivedTests
    ''' <summary>Receipt lines of quantity 1 with the amounts given (column 6 the quantity, 10 the amount, as both forms index them).</summary>
    Private Shared Function ReceiptLines(ByVal ParamArray amounts() As Double) As DataTable
        Dim dt As New DataTable
        For i As Integer = 0 To 19 : dt.Columns.Add("c" & i, GetType(Double)) : Next
        For Each a As Double In amounts
            Dim r As DataRow = dt.NewRow : r(6) = 1 : r(10) = a : dt.Rows.Add(r)
        Next
        Return dt
    End Function

    <Fact>
    Public Sub Item_receipt_line_amount_is_quantity_times_price_and_totals_follow()
        Using f As New frmItemReceived
            Dim dt As DataTable = Field(f, "mydt2")
            For i As Integer = 0 To 25
                dt.Columns.Add("X" & i, If(i >= 4 AndAlso i <= 10, GetType(Double), GetType(String)))
            Next
            dt.Rows.Add(dt.NewRow)
            dt.Rows(0)(6) = 3 : dt.Rows(0)(8) = 25
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, CShort(2))
            f.GetType().GetMethod("DataGridView1_CellValueChanged", Flags).Invoke(f, New Object() {Nothing, New DataGridViewCellEventArgs(6, 0)})
            Assert.Equal(75.0, CDbl(dt.Rows(0)(10)))
            Assert.Equal(75.0, CDbl(Field(f, "allsum")))
            f.GetType().GetMethod("cmdZero_Click", Flags).Invoke(f, New Object() {Nothing, EventArgs.Empty})
            Assert.Equal(0.0, CDbl(dt.Rows(0)(10)))
        End Using
    End Sub

    <Fact>
    Public Sub Receipt_discount_typed_gives_the_goods_from_the_lines_and_the_total_with_tax_and_discount()
        Using f As New frmItemReceived
            f.GetType().GetField("mydt2", Flags).SetValue(f, ReceiptLines(100, 50))
            f.myDataFlag = 1
            Box(f, "TxtC13").Text = "10" : Box(f, "txtC14").Text = "-30"
            GetType(Control).GetMethod("OnKeyUp", Flags).Invoke(Box(f, "txtC14"), New Object() {New KeyEventArgs(Keys.D0)})
            Assert.Equal(150.0, Fun_App.CDBL_X(Box(f, "TxtC04").Text))
            Assert.Equal(130.0, Fun_App.CDBL_X(Box(f, "TxtTotal").Text))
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
    Public Sub Second_receipt_tax_typed_while_editing_joins_the_total_but_not_while_browsing()
        Using f As New frmItemReceived2
            f.GetType().GetField("mydt2", Flags).SetValue(f, ReceiptLines(80, 20))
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
