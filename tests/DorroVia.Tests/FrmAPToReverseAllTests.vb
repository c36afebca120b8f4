' Fills frmAPToReverseAll's grids with DataTables built here, then clicks its links and its
' confirm button as a user would. The links are checked through the SV column, where 'V' marks a
' ticked row; the confirm button is checked through the message DialogCloser records.
Imports Xunit
Imports DorroVia

' The batch payment frmAPToReverseAll: ticking the open purchases; run through the form's own controls, no database is needed.
Public Class FrmAPToReverseAllTests
    <Fact>
    Public Sub Batch_payment_select_all_and_cancel_tick_the_open_purchases()
        Using f As New frmAPToReverseAll
            Dim dt As New DataTable
            For Each c As String In {"SV", "A01", "C01", "defAmt", "Amt", "C02N", "C02"}
                dt.Columns.Add(c)
            Next
            dt.Rows.Add("", "P1", "2026/12/01", "100", "100", "S", "S1")
            dt.Rows.Add("", "P2", "2026/12/02", "50", "50", "S", "S1")
            ' The same table goes into the mydt5 field and the DGV5 grid, so the form's data and
            ' the grid shown are one table.
            GetType(frmAPToReverseAll).GetField("mydt5", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, dt)
            Dim g As DataGridView = Ctl(Of DataGridView)(f, "DGV5")
            g.DataSource = dt
            f.CreateControl()
            ClickLink(f, "LinkLabel6")
            ' Select counts the rows with SV set to 'V': both rows after LinkLabel6 and none after
            ' LinkLabel5.
            Assert.Equal(2, dt.Select("SV='V'").Length)
            ClickLink(f, "LinkLabel5")
            Assert.Equal(0, dt.Select("SV='V'").Length)
        End Using
    End Sub
    <Fact>
    Public Sub Batch_payment_select_all_and_cancel_tick_the_goods_received()
        Using f As New frmAPToReverseAll
            Dim dt As New DataTable
            For Each c As String In {"SV", "A01", "C01", "C16", "C17", "C02N", "Amt", "InAmt", "C02"}
                dt.Columns.Add(c)
            Next
            dt.Rows.Add("", "R1", "2026/12/01", "100", "0", "S", "100", "100", "S1")
            dt.Rows.Add("", "R2", "2026/12/02", "80", "30", "S", "50", "50", "S1")
            GetType(frmAPToReverseAll).GetField("mydt", Flags).SetValue(f, dt)
            Ctl(Of DataGridView)(f, "DGV1").DataSource = dt
            f.CreateControl()
            ' On the goods-received tab LinkLabel1 ticks every row and LinkLabel2 clears them,
            ' which the two counts show.
            ClickLink(f, "LinkLabel1")
            Assert.Equal(2, dt.Select("SV='V'").Length)
            ClickLink(f, "LinkLabel2")
            Assert.Equal(0, dt.Select("SV='V'").Length)
        End Using
    End Sub
    <Fact>
    Public Sub Confirm_payment_is_refused_while_the_payment_does_not_cover_the_ticked_bills()
        Using f As New frmAPToReverseAll, closer As New DialogCloser
            Dim dt As New DataTable
            For Each c As String In {"SV", "A01", "C01", "C16", "C17", "C02N", "Amt", "InAmt", "C02"}
                dt.Columns.Add(c)
            Next
            ' This bill is already ticked and is for 100.
            dt.Rows.Add("V", "R1", "2026/12/01", "100", "0", "S", "100", "100", "S1")
            GetType(frmAPToReverseAll).GetField("mydt", Flags).SetValue(f, dt)
            Ctl(Of TextBox)(f, "TxtC01").Text = Fun_Days.Cdays()
            ' With 60 paid against the ticked 100, the expected message names the 40 still
            ' uncovered (100 − 60).
            Ctl(Of TextBox)(f, "TxtC02").Text = "60"
            Handler(f, "Button1_Click", EventArgs.Empty)
            Assert.Contains(closer.Seen, Function(s) s.Contains("準備付款") AndAlso s.Contains("40"))
        End Using
    End Sub
End Class
