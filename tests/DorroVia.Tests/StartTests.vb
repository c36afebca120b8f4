Imports Xunit
Imports DorroVia

' The start's first downloads (frmDownTV.gHelp) as the start runs them without a network, and the
' card-terminal settings screen (frmCCardSet) that opens without a database.
Public Class StartTests
    ' The "無法上網" box waits for its OK: the download timer, which ticks meanwhile, starts nothing
    ' until the download window is shown, and gHelp ends False after the one box.
    <Fact>
    Public Sub Download_without_a_network_shows_one_box_that_waits_for_its_OK()
        Dim keep As String = Fun_Days.PuServer_SER
        Fun_Days.PuServer_SER = "np:localhost" ' this machine by named pipe, which Mono's SqlClient refuses at once
        Try
            Using closer As New DialogCloser(1500)
                Assert.False(New frmDownTV().gHelp("TV", ".exe", "遠端控管下載中"))
                Assert.Single(closer.Seen)
                Assert.Contains("無法上網", closer.Seen(0))
            End Using
        Finally
            Fun_Days.PuServer_SER = keep
        End Try
    End Sub

    ' The card-terminal settings screen opens when the ini file keeps no port (FrmOption ComboC305).
    <Fact>
    Public Sub Card_terminal_settings_open_without_a_kept_port()
        Using f As New frmCCardSet
            f.Show()
            Assert.True(f.Visible)
        End Using
    End Sub
End Class
