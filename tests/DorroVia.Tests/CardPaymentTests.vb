Imports Xunit
Imports DorroVia

' The card and ticket payments of the card terminal (ZalveTo.EDC, which the sale, POS, return and card-settings screens share),
' run through frmDailySale and the card-terminal stand-in (stubs/CardTerminal) with the terminal's port in the program's own settings.
Public Class CardPaymentTests
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic

    <Fact>
    Public Sub Ticket_sale_stores_the_ticket_the_button_names()
        Dim port As String = Fun_Days.PuC342
        Using terminal As New CardTerminal.Terminal(600, 137, 1), f As New frmDailySale
            Try
                Fun_Days.PuC342 = terminal.PortName
                Box(f, "LabelC46").Text = "ZXY00" : Box(f, "TxtC37").Text = "88"
                f.GetType().GetMethod("Button1_Click", Flags).Invoke(f, New Object() {Nothing, EventArgs.Empty})
                ' door_pay's two arguments are passed through this array, so after the call
                ' result(0) is read as the success flag and result(1) as the message the assertion
                ' shows on failure.
                Dim result As Object() = {True, ""}
                f.GetType().GetMethod("door_pay", Flags).Invoke(f, result)
                Assert.True(CBool(result(0)), CStr(result(1)))
                ' The stored card string is split on "|"; field 6 holds the ticket kind ("T3"
                ' here) and field 8 the amount typed into TxtC37 ("88").
                Dim card As String() = Split(Box(f, "TxtC44").Text, "|")
                Assert.Equal("T3", card(6))
                Assert.Equal("88", card(8))
            Finally
                Fun_Days.PuC342 = port
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Card_sale_reply_builds_the_stored_card_string()
        Using terminal As New CardTerminal.Terminal(400, 137, 1), f As New frmDailySale
            ' Callback is bound to this form instance as the EDC's Response delegate, so the
            ' terminal's reply is written into the form's own CCARD_STR field.
            Dim callback = CType([Delegate].CreateDelegate(GetType(ZalveTo.EDC.Response), f, "Callback"), ZalveTo.EDC.Response)
            ' 975 is the amount sent; it comes back as field 8 of a nine-field card string whose
            ' fields 5 and 6 read "1" and "2".
            Call New ZalveTo.EDC(terminal.PortName).銷售一段式連線(975, callback)
            Dim card As String() = Split(CStr(f.GetType().GetField("CCARD_STR", Flags).GetValue(f)), "|")
            Assert.Equal(9, card.Length)
            Assert.Equal("1", card(5))
            Assert.Equal("2", card(6))
            Assert.Equal("975", card(8))
        End Using
    End Sub

    <Fact>
    Public Sub Card_settlement_completes_without_a_message()
        ' The four settlement settings are saved in this order so the Finally can put each back
        ' into the same Fun_Days field.
        Dim saved As String() = {Fun_Days.PuC263, Fun_Days.PuC305, Fun_Days.PuC314, Fun_Days.PuC315}
        Using terminal As New CardTerminal.Terminal(600, 144, 2), f As New frmDailySale, closer As New DialogCloser
            Try
                Fun_Days.PuC263 = "A" : Fun_Days.PuC305 = terminal.PortName : Fun_Days.PuC314 = "B"
                Box(f, "TextBox2").Text = "2026/12/01"
                f.GetType().GetMethod("LinkLabel5_LinkClicked", Flags).Invoke(f, New Object() {Nothing, Nothing})
                ' An empty Seen means the settlement opened no message box or dialog.
                Assert.Empty(closer.Seen)
            Finally
                Fun_Days.PuC263 = saved(0) : Fun_Days.PuC305 = saved(1) : Fun_Days.PuC314 = saved(2) : Fun_Days.PuC315 = saved(3)
            End Try
        End Using
    End Sub

    ' A settlement of 003's or 010's terminal that never reaches it (no such port) fails, even where an earlier refund left code "0".
    <Fact>
    Public Sub Card_settlement_that_reaches_no_terminal_reports_failure()
        Dim saved As String() = {Fun_Days.PuC263, Fun_Days.PuC305, Fun_Days.PuC314, Fun_Days.PuC315}
        Try
            ' No terminal can answer on a port that does not exist; each terminal choice in PuC315
            ' is then tried in turn.
            Fun_Days.PuC263 = "A" : Fun_Days.PuC305 = "/dev/ttyS99" : Fun_Days.PuC314 = "A"
            For Each terminal As String In {"A", "B"}
                Fun_Days.PuC315 = terminal
                Using f As New frmDailySale, closer As New DialogCloser
                    ' The code is preset to "0", so the test shows that this stale value is not
                    ' taken as the settlement's result.
                    f.GetType().GetField("ECRResponseCode", Flags).SetValue(f, "0")
                    Box(f, "TextBox2").Text = "2026/12/01"
                    f.GetType().GetMethod("LinkLabel5_LinkClicked", Flags).Invoke(f, New Object() {Nothing, Nothing})
                    ' Exactly one window is expected, the one that reports the failure.
                    Assert.Single(closer.Seen)
                End Using
            Next
        Finally
            Fun_Days.PuC263 = saved(0) : Fun_Days.PuC305 = saved(1) : Fun_Days.PuC314 = saved(2) : Fun_Days.PuC315 = saved(3)
        End Try
    End Sub
End Class
