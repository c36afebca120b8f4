Imports Xunit
Imports DorroVia

' The mobile carrier scan (frmDSInvBarCode2) the invoice and POS screens issue the invoice with.
Public Class FrmDSInvBarCode2Tests
    <Fact>
    Public Sub Carrier_scan_returns_the_kind_and_number()
        Dim carrier As String = "", kind As String = "", no As String = ""
        OnShown(Of frmDSInvBarCode2)(Sub(f)
                                         Box(f, "TxtA01").Text = "/ABC+123"
                                         Ctl(Of Button)(f, "ButtonOK").PerformClick()
                                     End Sub)
        Using f As New frmDSInvBarCode2
            Assert.True(f.gHelp("W1", carrier, kind, no))
        End Using
        Assert.Equal("3", kind)
        Assert.Equal("/ABC+123", no)
    End Sub
End Class
