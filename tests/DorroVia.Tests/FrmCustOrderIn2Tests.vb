Imports Xunit
Imports DorroVia

' The order shipping list frmCustOrderIn2: which orders are ticked for shipping; run through the form's own controls and table, no database is needed.
Public Class FrmCustOrderIn2Tests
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
End Class
