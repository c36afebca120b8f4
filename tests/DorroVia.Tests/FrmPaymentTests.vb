Imports Xunit
Imports DorroVia

' The other-expense slip frmPayment: a new slip typed, checked and saved up to the database; run through the form shown and its own buttons.
Public Class FrmPaymentTests
    <Fact>
    Public Sub New_slip_totals_its_lines_and_refuses_to_save_without_a_supplier()
        Using f As New frmPayment, closer As New DialogCloser
            ' Loading joins the slip screens' shared handlers (the list itself can't be read here).
            f.Show()
            Dim bar As ToolStrip = Ctl(Of ToolStrip)(f, "ToolStrip1")
            bar.Items("cmdAdd").PerformClick()
            Assert.Equal(Fun_Days.Cdays(), Ctl(Of TextBox)(f, "TxtC01").Text)
            Assert.False(Ctl(Of TextBox)(f, "TxtC03").ReadOnly)
            Assert.True(Ctl(Of TextBox)(f, "TxtC08").ReadOnly)
            Dim dt As DataTable = CType(Field(f, "mydt2"), DataTable)
            Assert.Equal(1, dt.Rows.Count)
            dt.Rows(0)("C07") = "6101" : dt.Rows(0)("C03") = 120 : dt.Rows(0)("C04") = 3
            dt.Rows.Add("+", "DL", "Fee", "", 25, 2, 0, "6102", "Fee")
            Handler(Field(f, "mySlip"), "DataGridView1_CellValueChanged", New DataGridViewCellEventArgs(5, 0))
            Assert.Equal(360.0, CDbl(dt.Rows(0)("C05")))
            Assert.Equal(410.0, Fun_App.CDBL_X(Ctl(Of TextBox)(f, "TxtC08").Text))
            ' 數量清空, on the bar while the slip is typed: no quantity (C03, as the slips print it), no amount; the price stays.
            Assert.True(bar.Items("cmdZero").Visible)
            bar.Items("cmdZero").PerformClick()
            Assert.Equal(3.0, CDbl(dt.Rows(0)("C04")))
            Assert.Equal(0.0, Fun_App.CDBL_X(Ctl(Of TextBox)(f, "TxtC08").Text))
            ' No supplier: the save is refused before the database, the slip stays open.
            bar.Items("cmdUpdate").PerformClick()
            Assert.Contains(closer.Seen, Function(s) s.Contains("廠商代號"))
            Assert.Equal(1S, CShort(Field(Field(f, "mySlip"), "myDataFlag")))
        End Using
    End Sub

    <Fact>
    Public Sub A_request_typed_on_a_purchase_order_is_saved_as_that_orders()
        Dim keep = Fun_Days.AdoConn1
        Fun_Days.AdoConn1 = NoServer()
        Dim saved As Exception = Nothing, head As DataRow = Nothing
        Try
            ShownDialog.OnShown(Of frmPayment)(
                Sub(f)
                    ' The list keyed on A01 as Load makes it of TBB167's columns, and the site list, as a server would give them.
                    Dim list As DataTable = CType(Field(f, "mydt1"), DataTable)
                    For i As Integer = 0 To 16
                        list.Columns.Add(If(i = 0, "A01", "C" & i.ToString("00")))
                    Next
                    list.PrimaryKey = {list.Columns("A01")}
                    ComboLists_dt(Ctl(Of ComboBox)(f, "ComboC04"), ShownDialog.Rows({"cNo", "cText"}, {"10010", "Main"}))
                    Dim bar As ToolStrip = Ctl(Of ToolStrip)(f, "ToolStrip1")
                    bar.Items("cmdAdd").PerformClick()
                    Ctl(Of TextBox)(f, "TxtC02").Text = "S001"
                    Ctl(Of ComboBox)(f, "ComboC04").SelectedValue = "10010"
                    Dim dt As DataTable = CType(Field(f, "mydt2"), DataTable)
                    dt.Rows(0)("C07") = "6101" : dt.Rows(0)("C03") = 2 : dt.Rows(0)("C04") = 150
                    ' 更新 gets past the new slip's row to the save's own database call.
                    saved = Record.Exception(Sub() bar.Items("cmdUpdate").PerformClick())
                    head = pub_OtherSlipHead(f, list, CType(f.GetType().GetProperty("myRS", FormEvents.Flags).GetValue(f), BindingSource), 1, CType(Field(Field(f, "mySlip"), "Source"), String()))
                    f.Close()
                End Sub)
            Using p As New frmPayment
                p.gHelp_備註來源(Fun_Days.AdoConn1.pu_GAflagType_採購, "P001", "10010", False, "", False)
            End Using
        Finally
            Fun_Days.AdoConn1 = keep
        End Try
        Assert.NotNull(saved)
        Assert.Contains("pub_OtherSlipSave", saved.StackTrace)
        Assert.IsNotType(Of NoNullAllowedException)(saved)
        Assert.Equal({"S001", "TBB022", "P001"}, {head("C02"), head("C05"), head("C06")})
    End Sub
End Class
