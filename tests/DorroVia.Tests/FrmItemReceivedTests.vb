' Each test puts receipt lines in mydt2 and fees in mydt3 by reflection and sets the mode in
' myDataFlag. It then calls the form's handlers directly or raises a control's own event, and
' reads the results from the line table, the allsum field or the total boxes. In the cases shown,
' the total is the goods from the lines, plus the tax in TxtC13, plus the other fees in TxtC12,
' plus the signed discount in txtC14.
Imports Xunit
Imports DorroVia

' The receipts frmItemReceived and frmItemReceived2: line amounts, tax, discount and totals; run through the forms' own text boxes and tables, no database is needed.
Public Class FrmItemReceivedTests
    ''' <summary>Receipt lines of quantity 1 with the amounts given (column 6 the quantity, 10 the amount, as both forms index them).</summary>
    Private Shared Function ReceiptLines(ByVal ParamArray amounts() As Double) As DataTable
        Dim dt As New DataTable
        ' Twenty Double columns, so positions 6 and 10 exist and take numbers.
        For i As Integer = 0 To 19 : dt.Columns.Add("c" & i, GetType(Double)) : Next
        For Each a As Double In amounts
            ' Each line is quantity 1, so its amount is the value given.
            Dim r As DataRow = dt.NewRow : r(6) = 1 : r(10) = a : dt.Rows.Add(r)
        Next
        Return dt
    End Function

    <Fact>
    Public Sub Item_receipt_line_amount_is_quantity_times_price_and_totals_follow()
        Using f As New frmItemReceived
            Dim dt As DataTable = Field(f, "mydt2")
            For i As Integer = 0 To 25
                ' Columns 4 to 10 are Double, so the quantity (6), price (8) and amount (10) cells
                ' hold numbers; the rest are strings.
                dt.Columns.Add("X" & i, If(i >= 4 AndAlso i <= 10, GetType(Double), GetType(String)))
            Next
            dt.Rows.Add(dt.NewRow)
            dt.Rows(0)(6) = 3 : dt.Rows(0)(8) = 25
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, CShort(2))
            ' Column 6 is the quantity cell, and with myDataFlag 2 the handler reprices the line:
            ' 3 × 25 = 75, which with one line is also allsum.
            f.GetType().GetMethod("DataGridView1_CellValueChanged", Flags).Invoke(f, New Object() {Nothing, New DataGridViewCellEventArgs(6, 0)})
            Assert.Equal(75.0, CDbl(dt.Rows(0)(10)))
            Assert.Equal(75.0, CDbl(Field(f, "allsum")))
            ' cmdZero_Click sets the line amount back to 0.
            f.GetType().GetMethod("cmdZero_Click", Flags).Invoke(f, New Object() {Nothing, EventArgs.Empty})
            Assert.Equal(0.0, CDbl(dt.Rows(0)(10)))
        End Using
    End Sub

    <Fact>
    Public Sub Receipt_discount_typed_gives_the_goods_from_the_lines_and_the_total_with_tax_and_discount()
        Using f As New frmItemReceived
            f.GetType().GetField("mydt2", Flags).SetValue(f, ReceiptLines(100, 50))
            f.myDataFlag = 1
            ' Tax 10 and discount -30 are typed; the totals are recomputed on the discount box's
            ' KeyUp, raised here through Control.OnKeyUp.
            Box(f, "TxtC13").Text = "10" : Box(f, "txtC14").Text = "-30"
            GetType(Control).GetMethod("OnKeyUp", Flags).Invoke(Box(f, "txtC14"), New Object() {New KeyEventArgs(Keys.D0)})
            Assert.Equal(150.0, Fun_App.CDBL_X(Box(f, "TxtC04").Text))
            ' Goods 100 + 50 = 150; total 150 + 10 - 30 = 130.
            Assert.Equal(130.0, Fun_App.CDBL_X(Box(f, "TxtTotal").Text))
        End Using
    End Sub

    <Fact>
    Public Sub Receipt_lines_shown_take_add_with_the_flag_column_editable_and_a_blank_fee_line()
        Using f As New frmItemReceived
            Dim shown As DataTable = Lines("G1D", "G1Image", "C01", "C01Name", "C02", "C03", "C04", "Unit", "C05", "C06", "C07", "C08", "C09", "C10", "Amt", "Qty",
                                           "Loca", "LocaEdit", "批號", "有效日", "GS3", "GS4", "op1", "Flag", "A03", "C12")
            ' One line with code P001 and C04 2; the remaining columns stay null.
            shown.Rows.Add("DL", Nothing, "P001", "Pen", "", "0", "2")
            f.GetType().GetField("mydt2", Flags).SetValue(f, shown)
            f.GetType().GetField("mydt3", Flags).SetValue(f, Lines("G2D", "SC01", "C01", "SC02", "SC08"))
            Run(f, "ShowLines")
            ' After ShowLines and UnLocks the line grid is editable, while its code column 2 is
            ' locked and the quantity column 6 (C04) is open.
            Run(f, "UnLocks")
            Dim g1 = Ctl(Of DataGridView)(f, "DataGridView1"), g2 = Ctl(Of DataGridView)(f, "DataGridView2")
            ' Columns 23 to 25 are bound to Flag, A03 and C12, the last three of the 26 shown.
            Assert.Equal({"Flag", "A03", "C12"}, {g1.Columns(23).DataPropertyName, g1.Columns(24).DataPropertyName, g1.Columns(25).DataPropertyName})
            Assert.False(g1.ReadOnly)
            Assert.True(g1.Columns(2).ReadOnly)
            Assert.False(g1.Columns(6).ReadOnly)
            ' mydt3 has no rows, yet the fee grid shows one, the blank fee line, with its SC01
            ' code column read-only.
            Assert.Equal(1, g2.Rows.Count)
            Assert.Equal("SC01", g2.Columns(1).DataPropertyName)
            Assert.False(g2.ReadOnly)
            Assert.True(g2.Columns(1).ReadOnly)
        End Using
    End Sub

    <Fact>
    Public Sub Receipt_fee_amount_typed_gives_the_other_fees_and_the_total()
        Using f As New frmItemReceived
            f.GetType().GetField("mydt2", Flags).SetValue(f, ReceiptLines(100))
            Dim fees As DataTable = Lines("G2D", "SC01", "C01", "SC02", "SC08")
            fees.Rows.Add("DL", "F1", "Freight", "30", "") : fees.Rows.Add("DL", "F2", "Insurance", "12", "")
            f.GetType().GetField("mydt3", Flags).SetValue(f, fees)
            f.myDataFlag = 2
            ' Column 3 is SC02, the fee amount: fees 30 + 12 = 42 go to TxtC12, and the total is
            ' 100 + 42 = 142.
            Handler(f, "DataGridView2_CellValueChanged", New DataGridViewCellEventArgs(3, 1))
            Assert.Equal(42.0, Fun_App.CDBL_X(Box(f, "TxtC12").Text))
            Assert.Equal(142.0, Fun_App.CDBL_X(Box(f, "TxtTotal").Text))
        End Using
    End Sub

    <Fact>
    Public Sub Receipt_view_line_amount_and_zeroing_keep_the_total()
        Using f As New frmItemReceived2
            Dim dt As DataTable = Field(f, "mydt2")
            ' Thirteen columns here, X0 to X12, with 4 to 10 numeric.
            For i As Integer = 0 To 12
                dt.Columns.Add("X" & i, If(i >= 4 AndAlso i <= 10, GetType(Double), GetType(String)))
            Next
            dt.Rows.Add(dt.NewRow)
            dt.Rows(0)(6) = 4 : dt.Rows(0)(8) = 2.5
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, CShort(2))
            ' Quantity 4 at 2.5 gives allsum 10; zeroing brings it back to 0.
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
            ' With myDataFlag not set, typing the tax leaves the total blank.
            Assert.Equal("", Box(f, "TxtTotal").Text)
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, CShort(2))
            Box(f, "txtC14").Text = "-10"
            ' With myDataFlag 2, each change recomputes: goods 80 + 20 = 100, total 100 + 15 - 10
            ' = 105.
            Box(f, "TxtC13").Text = "15"
            Assert.Equal(100.0, Fun_App.CDBL_X(Box(f, "TxtC04").Text))
            Assert.Equal(105.0, Fun_App.CDBL_X(Box(f, "TxtTotal").Text))
        End Using
    End Sub

    <Fact>
    Public Sub Second_receipt_fees_shown_give_the_other_fees_when_one_changes()
        Using f As New frmItemReceived2
            Dim fees As DataTable = Lines("G2D", "C01", "C01Name", "C02", "C03", "C04", "NC02", "C08")
            fees.Rows.Add("DL", "F1", "Freight", "30", "NTD", "1", "30", "") : fees.Rows.Add("DL", "F2", "Insurance", "12", "NTD", "1", "12", "")
            f.GetType().GetField("mydt2", Flags).SetValue(f, ReceiptLines(100))
            f.GetType().GetField("mydt3", Flags).SetValue(f, fees)
            Run(f, "ShowLines")
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, CShort(2))
            ' Column 6 is NC02 (30 and 12 on the two lines); other fees 42, total 100 + 42 = 142.
            Handler(f, "DataGridView2_CellValueChanged", New DataGridViewCellEventArgs(6, 0))
            Assert.Equal(42.0, Fun_App.CDBL_X(Box(f, "TxtC12").Text))
            Assert.Equal(142.0, Fun_App.CDBL_X(Box(f, "TxtTotal").Text))
        End Using
    End Sub
End Class
