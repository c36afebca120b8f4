' Opens frmAdvancePayQuest through gHelp, fills its filter boxes in a Shown handler and presses OK
' there. It then checks the aSend array that gHelp fills.
Imports Xunit
Imports DorroVia

' The 預付貨款單查詢 frmAdvancePayQuest: the filters frmAdvancePay reads back; run through the form's own controls, no database is needed.
Public Class FrmAdvancePayQuestTests
    <Fact>
    Public Sub Advance_payment_query_returns_the_date_range_kind_and_keyword()
        ' A window is closed only after 1500 ms, leaving the Shown handler time to fill the boxes
        ' and press OK first.
        Using f As New frmAdvancePayQuest, closer As New DialogCloser(1500)
            AddHandler f.Shown, Sub()
                                    Box(f, "TxtC01L").Text = "2026/11/01" : Box(f, "TxtC01R").Text = "2026/11/30" : Box(f, "txtKW").Text = "K1"
                                    Ctl(Of ComboBox)(f, "ComboC05").SelectedValue = "B"
                                    Ctl(Of Button)(f, "ButtonOK").PerformClick()
                                End Sub
            Dim aKey() As String = Nothing, aSend() As String = Nothing
            Assert.True(f.gHelp("預付貨款單查詢", Nothing, aKey, aSend, "", ""))
            ' aSend holds the two dates, an empty slot, the kind chosen in ComboC05 and the
            ' keyword, in that order.
            Assert.Equal({"2026/11/01", "2026/11/30", "", "B", "K1"}, aSend)
            Assert.Equal("", aKey(1))
        End Using
    End Sub
End Class
