Imports Xunit
Imports DorroVia

' The split of a sale's payment across methods (frmDailySaleRec), as the POS reads it back: the amounts in the rows and the
' confirmation in leCheck.
Public Class FrmDailySaleRecTests
    <Fact>
    Public Sub Payment_split_is_confirmed_on_OK_and_put_back_when_closed()
        Dim pay As DataTable = Rows({"A03", "C01", "C02"}, {"00001", "100", "Y"}, {"00002", "0", "N"})
        Dim ok As Boolean = False
        OnShown(Of frmDailySaleRec)(Sub(f)
                                        pay.Rows(0)("C01") = "60" : pay.Rows(1)("C01") = "40"
                                        Ctl(Of Button)(f, "ButtonOK").PerformClick()
                                    End Sub)
        Using f As New frmDailySaleRec
            f.gHelp(pay, False, "100", True, "frmDailySalePOSEZ", ok)
        End Using
        Assert.True(ok)
        Assert.Equal("40", pay.Rows(1)("C01"))
        OnShown(Of frmDailySaleRec)(Sub(f)
                                        pay.Rows(1)("C01") = "10"
                                        f.Close()
                                    End Sub)
        Using f As New frmDailySaleRec
            f.gHelp(pay, False, "100", True, "frmDailySalePOSEZ", ok)
        End Using
        Assert.False(ok)
        Assert.Equal("40", pay.Rows(1)("C01"))
    End Sub
End Class
