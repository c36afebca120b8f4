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
                                    dt.Rows(1)("CK") = True
                                    Ctl(Of Button)(f, "ButtonOK").PerformClick()
                                End Sub
            Dim args() As Object = {Nothing, dt}
            Dim pick = GetType(frmBalancePickList).GetMethod("pri_Pick", Flags, Nothing, {GetType(String()).MakeByRefType(), GetType(DataTable)}, Nothing)
            Assert.True(CBool(pick.Invoke(f, args)))
            Assert.Equal({"P2|~|2026/11/02|~|700|~|Sup|~|S1"}, CType(args(0), String()))
        End Using
    End Sub
End Class
