Imports Xunit
Imports DorroVia

' The sale screens frmDailySale, frmDailySalePOSEZ and its seat map frmDailySalePOSEZOpen: goods entry, cash, item price and time limit; run through the forms' own code, no database is needed.
Public Class FrmDailySaleTests
    <Fact>
    Public Sub Sale_goods_entry_switches_between_barcode_and_code()
        Using f As New frmDailySale
            Dim cb As CheckBox = Box(f, "CheckBox2")
            cb.Checked = True
            Assert.Equal("B", cb.Tag)
            cb.Checked = False
            Assert.Equal("A", cb.Tag)
        End Using
    End Sub

    <Fact>
    Public Sub Sale_zero_cash_amount_takes_the_rest_and_clears_the_other()
        Using f As New frmDailySale
            Box(f, "TxtC13").Text = "300" : Box(f, "TxtC25").Text = "200" : Box(f, "TxtC12").Text = "0"
            f.GetType().GetMethod("TxtC12_DoubleClick", Flags).Invoke(f, New Object() {Box(f, "TxtC12"), EventArgs.Empty})
            Assert.Equal(500.0, CDbl(Box(f, "TxtC12").Text))
            Assert.Equal("0", Box(f, "TxtC25").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Sale_new_item_price_resets_the_discount_and_gives_the_amount_and_total()
        Using f As New frmDailySale
            Dim t As New DataTable
            For Each c As String In {"G2D", "G2Image", "C01", "C01Name", "C02", "Unit", "C03", "C04", "C06", "G9", "G10", "C07", "C08", "C10", "C05", "C05Name", "kindid", "staffp", "C11", "C12"}
                t.Columns.Add(c)
            Next
            t.Rows.Add("DL", "", "P1", "Tea", "2", "", "250", "0", "90")
            f.GetType().GetField("mydt3", Flags).SetValue(f, t)
            f.GetType().GetField("myDataFlag", Flags).SetValue(f, 1S)
            Run(f, "DataGridView2_CellValueChanged", Box(f, "DataGridView2"), New DataGridViewCellEventArgs(frmDailySale.ItemColC03, 0))
            Assert.Equal(100.0, CDbl(t.Rows(0)("C06")))
            Assert.Equal(500.0, CDbl(t.Rows(0)("C04")))
            Assert.Equal(500.0, Fun_App.CDBL_X(Box(f, "TxtC10").Text))
        End Using
    End Sub

    <Fact>
    Public Sub Pos_time_limit_runs_from_now_for_the_minutes_keyed()
        Using f As New frmDailySalePOSEZ
            Box(f, "TxtTime").Text = "90"
            Dim start As Date = CDate(Box(f, "LabelT20TIME").Text), ends As Date = CDate(Box(f, "LabelT20TIMEend").Text)
            Assert.Equal(90.0, (ends - start).TotalMinutes)
            Box(f, "TxtTime").Text = ""
            Assert.Equal("", Box(f, "LabelT20TIMEend").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Seat_map_refresh_stops_and_says_why_when_the_seats_cannot_be_read()
        Using f As New frmDailySalePOSEZOpen
            Run(f, "Timer2_Tick", f, EventArgs.Empty)
            Dim timer2 As Timer = CType(f.GetType().GetField("_Timer2", Flags).GetValue(f), Timer)
            Assert.False(timer2.Enabled)
            Assert.NotEqual("讀取資料中........", Box(f, "LabLoadmsg").Text)
        End Using
    End Sub
End Class
