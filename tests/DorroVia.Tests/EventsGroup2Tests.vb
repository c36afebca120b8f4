Imports Xunit
Imports DorroVia

' Handlers written for events group 2 (issue 8), run through the forms' own controls and tables; no database is needed.
Public Class EventsGroup2Tests
    Private Shared Function Ctl(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public

    Private Shared Function Field(ByVal f As Object, ByVal name As String) As Object
        Return f.GetType().GetField(name, Flags).GetValue(f)
    End Function

    <Fact>
    Public Sub Order_shipping_ticks_only_orders_that_can_ship_up_to_the_limit()
        Using f As New frmCustOrderIn2
            Dim dt As DataTable = Field(f, "mydt")
            dt.Columns.Add("CK", GetType(Integer)) : dt.Columns.Add("C14") : dt.Columns.Add("intState")
            dt.Rows.Add(0, "1.待出貨", "1") : dt.Rows.Add(0, "3.已出貨", "1") : dt.Rows.Add(0, "1.待出貨", "2") : dt.Rows.Add(0, "1.待出貨", "1")
            Ctl(Of LinkLabel)(f, "LinkLabel7").Tag = "B"
            Ctl(Of TextBox)(f, "TxtMaxQty").Text = "99"
            Dim ck As CheckBox = Ctl(Of CheckBox)(f, "CheckBox1")
            ck.Checked = True
            Assert.Equal({1, 0, 0, 1}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("CK"))).ToArray)
            ck.Checked = False
            Ctl(Of LinkLabel)(f, "LinkLabel7").Tag = "A"
            Ctl(Of TextBox)(f, "TxtMaxQty").Text = "2"
            ck.Checked = True
            Assert.Equal({1, 1, 0, 0}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("CK"))).ToArray)
        End Using
    End Sub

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
    Public Sub Item_console_takes_a_day_range_and_closes_its_box()
        Using f As New frmItemMain
            Ctl(Of TextBox)(f, "txtD1").Text = "7"
            Ctl(Of TextBox)(f, "txtD2").Text = "30"
            f.GetType().GetMethod("btnOut2_Click", Flags).Invoke(f, New Object() {Nothing, EventArgs.Empty})
            Assert.Contains("7~30", Ctl(Of LinkLabel)(f, "LinkLabelDAY").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Batch_item_change_ticks_every_row()
        Using f As New frmItemAddBatch_EZ
            f.mydt.Columns.Add("CK", GetType(Integer)) : f.mydt.Columns.Add("A01")
            f.mydt.Rows.Add(0, "P1") : f.mydt.Rows.Add(0, "P2")
            Ctl(Of CheckBox)(f, "CheckBox1").Checked = True
            Assert.True(f.mydt.Rows.Cast(Of DataRow).All(Function(r) CInt(r("CK")) = 1))
        End Using
    End Sub
End Class
