' A card is swiped into TxtBackDay by raising Enter through Control.OnKeyPress, first with PuC764
' B and then A, and LabelEmpLoad is checked each time. PuC764 is a shared setting, so it is
' restored in Finally.
Imports Xunit
Imports DorroVia

' The main window frmMain: a card swiped to clock in; run through the form's own controls, no database is needed.
Public Class FrmMainTests
    <Fact>
    Public Sub Card_swiped_on_the_main_window_clocks_in_only_with_employee_cards_in_use()
        Dim keep As String = Fun_Days.PuC764
        Using f As New frmMain
            Dim t As TextBox = CType(f.Controls.Find("TxtBackDay", True)(0), TextBox)
            Dim msg As Control = f.Controls.Find("LabelEmpLoad", True)(0)
            Dim press = Sub() GetType(Control).GetMethod("OnKeyPress", Flags).Invoke(t, New Object() {New KeyPressEventArgs(ChrW(Keys.Return))})
            Try
                Dim before As String = msg.Text
                ' With B the box is cleared and the message is left as it was.
                Fun_Days.PuC764 = "B"
                t.Text = "CARD01" : press()
                Assert.Equal("", t.Text)
                Assert.Equal(before, msg.Text)
                Fun_Days.PuC764 = "A"
                t.Text = "CARD01" : press()
                Assert.Equal("", t.Text)
                ' With A the swipe is attempted, and its failure is reported under 刷卡失敗.
                Assert.StartsWith(Fun_frmAuto.fw("刷卡失敗 原因:"), msg.Text)
            Finally
                Fun_Days.PuC764 = keep
            End Try
        End Using
    End Sub
End Class
