Imports Xunit
Imports DorroVia

' The below-cost warning the sale, quotation and order saves ask before going on (frmMessage6): a3 is the answer they read.
Public Class FrmMessage6Tests
    <Fact>
    Public Sub Below_cost_warning_goes_on_only_when_confirmed()
        Dim goOn As Boolean = False
        OnShown(Of frmMessage6)(Sub(f) Ctl(Of Button)(f, "cmdOK").PerformClick())
        Using f As New frmMessage6
            f.gHelp("", "有單位售價低於,平均成本請查看後!!" & vbCrLf & "確定繼續交易!!", goOn)
        End Using
        Assert.True(goOn)
        OnShown(Of frmMessage6)(Sub(f) f.Close())
        Using f As New frmMessage6
            f.gHelp("", "確定繼續交易!!", goOn)
        End Using
        Assert.False(goOn)
    End Sub
End Class
