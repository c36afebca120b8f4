Imports Xunit
Imports DorroVia

' The ticket transfer frmCardQtyEdit1 (轉讓 of frmCardQtyEdit): what it refuses before it reaches the database.
Public Class FrmCardQtyEdit1Tests
    <Fact>
    Public Sub Transfer_needs_a_number_of_uses_and_another_customer()
        Using f As New frmCardQtyEdit1, closer As New DialogCloser
            f.TxtA01.Text = "C001"
            f.TxtQty.Text = "0" : f.TxtTo.Text = "C002"
            Handler(f, "ButtonOK_Click", EventArgs.Empty)
            f.TxtQty.Text = "2" : f.TxtTo.Text = "C001"
            Handler(f, "ButtonOK_Click", EventArgs.Empty)
            Assert.Equal({"轉讓次數必須大於 0", "請輸入轉讓給顧客代碼"}, closer.Seen.ToArray)
            Assert.False(CBool(Field(f, "lReturn")))
        End Using
    End Sub
End Class
