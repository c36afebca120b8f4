Imports Xunit
Imports DorroVia

' The other-expense slip frmPayment: a new slip typed and checked before it is saved; run through the form's own controls and the handlers it joins on loading, no database is needed.
Public Class FrmPaymentTests
    <Fact>
    Public Sub New_slip_totals_its_lines_and_refuses_to_save_without_a_supplier()
        Using f As New frmPayment, closer As New DialogCloser
            ' Loading joins the slip screens' shared handlers (the list itself can't be read here).
            Handler(f, "frmPayment_Load", EventArgs.Empty)
            Dim slip As Object = Field(f, "mySlip")
            Handler(slip, "cmdAdd_Click", EventArgs.Empty)
            Assert.Equal(Fun_Days.Cdays(), Ctl(Of TextBox)(f, "TxtC01").Text)
            Assert.False(Ctl(Of TextBox)(f, "TxtC03").ReadOnly)
            Assert.True(Ctl(Of TextBox)(f, "TxtC08").ReadOnly)
            Dim dt As DataTable = CType(Field(f, "mydt2"), DataTable)
            Assert.Equal(1, dt.Rows.Count)
            dt.Rows(0)("C07") = "6101" : dt.Rows(0)("C03") = 120 : dt.Rows(0)("C04") = 3
            dt.Rows.Add("+", "DL", "Fee", "", 25, 2, 0, "6102", "Fee")
            Handler(slip, "DataGridView1_CellValueChanged", New DataGridViewCellEventArgs(5, 0))
            Assert.Equal(360.0, CDbl(dt.Rows(0)("C05")))
            Assert.Equal(410.0, Fun_App.CDBL_X(Ctl(Of TextBox)(f, "TxtC08").Text))
            ' 數量清空: no quantity (C03, as the slips print it), no amount; the price stays.
            Handler(slip, "cmdZero_Click", EventArgs.Empty)
            Assert.Equal(3.0, CDbl(dt.Rows(0)("C04")))
            Assert.Equal(0.0, Fun_App.CDBL_X(Ctl(Of TextBox)(f, "TxtC08").Text))
            ' No supplier: the save is refused before the database, the slip stays open.
            Handler(slip, "cmdUpdate_Click", EventArgs.Empty)
            Assert.Contains(closer.Seen, Function(s) s.Contains("廠商代號"))
            Assert.Equal(1S, CShort(Field(slip, "myDataFlag")))
        End Using
    End Sub
End Class
