' Runs frmAPAdPay through the pri_Pick method declared on frmBalancePickList, feeding it a
' DataTable in place of a query. pri_Pick shows the form and returns only after the form closes.
' So the user's part is done in a Shown handler that ticks rows and presses the buttons. The
' picked rows come back in pri_Pick's String() argument through the args array.
Imports Xunit
Imports DorroVia

' The 預付貨款 picker frmAPAdPay: the ticked prepayments come back as the rows frmAPToReverseAll adds; no database is needed.
Public Class FrmAPAdPayTests
    <Fact>
    Public Sub Prepayment_picker_returns_the_ticked_documents()
        Using f As New frmAPAdPay
            Dim dt As DataTable = Lines("A01", "C01", "C09", "C02N", "C02")
            dt.Rows.Add("P1", "2026/11/01", "600", "Sup", "S1")
            dt.Rows.Add("P2", "2026/11/02", "700", "Sup", "S1")
            AddHandler f.Shown, Sub()
                                    ' Lines creates no CK column, so the form must add the tick
                                    ' column before Shown; only the second row, P2, is ticked.
                                    dt.Rows(1)("CK") = True
                                    Ctl(Of Button)(f, "ButtonOK").PerformClick()
                                End Sub
            Dim args() As Object = {Nothing, dt}
            ' pri_Pick is looked up by its exact parameters, a ByRef String() followed by a
            ' DataTable, so a member of the same name with other parameters is not chosen.
            Dim pick = GetType(frmBalancePickList).GetMethod("pri_Pick", Flags, Nothing, {GetType(String()).MakeByRefType(), GetType(DataTable)}, Nothing)
            Assert.True(CBool(pick.Invoke(f, args)))
            ' Each picked row comes back as its five columns in table order, joined by "|~|".
            Assert.Equal({"P2|~|2026/11/02|~|700|~|Sup|~|S1"}, CType(args(0), String()))
        End Using
    End Sub

    <Fact>
    Public Sub Shown_picker_keeps_its_titles_and_only_the_tick_can_be_changed_and_ok_without_a_tick_asks_for_one()
        Using f As New frmAPAdPay, closer As New DialogCloser
            Dim dt As DataTable = Lines("A01", "C01", "C09", "C02N", "C02")
            dt.Rows.Add("P1", "2026/11/01", "600", "Sup", "S1")
            Dim titles() As String = Nothing, editable() As String = Nothing
            AddHandler f.Shown, Sub()
                                    Dim g As DataGridView = Ctl(Of DataGridView)(f, "DataGridView1")
                                    titles = g.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray
                                    editable = g.Columns.Cast(Of DataGridViewColumn).Where(Function(c) Not c.ReadOnly).Select(Function(c) c.Name).ToArray
                                    ' OK is pressed with nothing ticked, which shows "請先勾選資料".
                                    ' cmdClose then closes the form, so pri_Pick returns False.
                                    Ctl(Of Button)(f, "ButtonOK").PerformClick()
                                    Ctl(Of Button)(f, "cmdClose").PerformClick()
                                End Sub
            Dim args() As Object = {Nothing, dt}
            Dim pick = GetType(frmBalancePickList).GetMethod("pri_Pick", Flags, Nothing, {GetType(String()).MakeByRefType(), GetType(DataTable)}, Nothing)
            Assert.False(CBool(pick.Invoke(f, args)))
            Assert.Equal({"選取", "單號", "日期", "可折抵金額", "名稱", "代號"}, titles)
            Assert.Equal({"CK"}, editable)
            Assert.Contains("請先勾選資料", closer.Seen)
        End Using
    End Sub
End Class
