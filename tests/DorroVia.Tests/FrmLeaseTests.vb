Imports Xunit
Imports DorroVia

' The lease screen frmLease: a service line's amount, the lease total, the deposit and the 其他支出 link; run through the form's own controls and lines, no database is needed.
Public Class FrmLeaseTests
    ''' <summary>A lease in edit mode with one service line (the grid's column order: 3 price C02, 4 amount C03, 5 discount C07, 17 quantity C22).</summary>
    Private Shared Function EditedLease(ByVal price As Double, ByVal qty As Double) As frmLease
        Dim f As New frmLease
        f.GetType().GetField("myDataFlag", Flags).SetValue(f, CShort(2))
        Dim dt As DataTable = CType(f.GetType().GetField("mydt2", Flags).GetValue(f), DataTable)
        For Each c As String In {"G1D", "C01", "C01Name", "C02", "C03", "C07", "C09", "C10", "C15", "C15Name", "C17", "C04", "C04Name", "C18", "C19", "C20", "C21", "C22"}
            dt.Columns.Add(c, If({"C02", "C03", "C07", "C22"}.Contains(c), GetType(Double), GetType(String)))
        Next
        Dim r As DataRow = dt.NewRow
        r("C01") = "S01" : r("C02") = price : r("C07") = 100 : r("C22") = qty : r("C03") = price * qty
        dt.Rows.Add(r)
        Return f
    End Function

    <Fact>
    Public Sub Lease_service_quantity_change_reprices_the_line_and_the_lease_total()
        Using f As frmLease = EditedLease(250, 1)
            Dim dt As DataTable = CType(f.GetType().GetField("mydt2", Flags).GetValue(f), DataTable)
            dt.Rows(0)("C22") = 3
            Dim gv As DataGridView = CType(Box(f, "DataGridView1"), DataGridView)
            GetType(DataGridView).GetMethod("OnCellValueChanged", Flags).Invoke(gv, New Object() {New DataGridViewCellEventArgs(17, 0)})
            Assert.Equal(750.0, CDbl(dt.Rows(0)("C03")))
            Assert.Equal(750.0, Fun_App.CDBL_X(Box(f, "TxtC11").Text))
            Assert.Equal(750.0, Fun_App.CDBL_X(Box(f, "TxtC15").Text))
        End Using
    End Sub

    <Fact>
    Public Sub Lease_deposit_link_takes_the_whole_total_then_nothing()
        Using f As frmLease = EditedLease(600, 1)
            Box(f, "TxtC15").Text = "600"
            ClickLink(f, "LinkLabel46")
            Assert.Equal(600.0, Fun_App.CDBL_X(Box(f, "txtC46").Text))
            Assert.Equal(Fun_App.CDBL_X(Box(f, "Txttax3").Text) - 600.0, Fun_App.CDBL_X(Box(f, "txtC46P").Text))
            ClickLink(f, "LinkLabel46")
            Assert.Equal(0.0, Fun_App.CDBL_X(Box(f, "txtC46").Text))
        End Using
    End Sub

    <Fact>
    Public Sub Lease_other_expense_link_opens_the_payment_screen_on_the_lease()
        Dim keep = Fun_Days.AdoConn1
        Fun_Days.AdoConn1 = NoServer()
        Dim source() As String = Nothing, site As String = Nothing
        Try
            Using f As New frmLease
                f.myRS.DataSource = ShownDialog.Rows({"A01", "A02"}, {"L001", "1"})
                Box(f, "TxtA01").Text = "L001"
                ComboLists_dt(CType(Box(f, "ComboC63"), ComboBox), ShownDialog.Rows({"cNo", "cText"}, {"10010", "Main"}))
                CType(Box(f, "ComboC63"), ComboBox).SelectedValue = "10010"
                ' frmOtherDS hands the lease on: the payment screen lists and ties its slips by table and number.
                ShownDialog.OnShown(Of frmPayment)(
                    Sub(p)
                        source = CType(Field(Field(p, "mySlip"), "Source"), String())
                        site = CStr(Field(p, "my備註來源倉庫"))
                        p.Close()
                    End Sub)
                ' The lease is read again after the screen closes, which stops at the absent database.
                Record.Exception(Sub() ClickLink(f, "LinkOterPay"))
            End Using
        Finally
            Fun_Days.AdoConn1 = keep
        End Try
        Assert.Equal({"TBB184", "L001"}, source)
        Assert.Equal("10010", site)
    End Sub
End Class
