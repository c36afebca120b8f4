Imports Xunit
Imports DorroVia

' The marketing console frmMarketingMain: its folding sections; run through the form's own controls, no database is needed.
Public Class FrmMarketingMainTests
    <Fact>
    Public Sub MarketingMain_sections_fold_open_under_their_buttons()
        Using f As New frmMarketingMain
            Dim s3 As RadioButton = Ctl(Of RadioButton)(f, "ButtonS3"), p3 As Panel = Ctl(Of Panel)(f, "PanelS3")
            s3.Checked = True
            Assert.Equal(s3.Top + s3.Height, p3.Top)
            Assert.Equal(p3.Top + p3.Height, Ctl(Of RadioButton)(f, "ButtonS4").Top)
        End Using
    End Sub
End Class
