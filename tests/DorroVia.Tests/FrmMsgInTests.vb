Imports Xunit
Imports DorroVia

' The SMS window frmMsgIn (群發簡訊 of frmCustMain, the phone links of frmCusomer): its recipients and the message check
' that comes before the SMS host; no database is needed.
Public Class FrmMsgInTests
    <Fact>
    Public Sub Group_list_phones_are_the_recipients_and_a_bad_message_stops_before_the_host()
        Using f As New frmMsgIn, closer As New DialogCloser
            Dim dt As DataTable = Lines("DL", "A01", "A02")
            dt.Rows.Add("", "0912-345-678", "王小明") : dt.Rows.Add("", "0922 000 111", "陳大文") : dt.Rows.Add("", "0912345678", "王小明")
            f.DataGridView1.DataSource = dt
            f.TxtC08.Text = "0933000000"
            Dim phones = CType(f.GetType().GetMethod("Phones", Flags).Invoke(f, Nothing), List(Of String))
            Assert.Equal({"0912345678", "0922000111"}, phones.ToArray)
            f.TxtMsg.Text = "週年慶&優惠"
            ' another screen's timer (the POS's TimerCH) that runs in the DoEvents before the box and passes a Catch
            Using other As New Timer With {.Interval = 1}
                AddHandler other.Tick, Sub()
                                           Try : Throw New InvalidOperationException : Catch : End Try
                                       End Sub
                other.Start() : Threading.Thread.Sleep(20)
                Handler(f, "ButtonSend_Click", EventArgs.Empty)
            End Using
            Assert.Equal({"簡訊內容中，不可有這些符號 ',& 符號"}, closer.Seen.ToArray)
        End Using
    End Sub
End Class
