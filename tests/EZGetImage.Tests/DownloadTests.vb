Imports EZGetImage
Imports Microsoft.Win32
Imports Xunit

Public Class DownloadTests
    ' The download that Form1 starts: OpenDB gives up with the server's reason, and Days.Main still
    ' reads the workstation key, stops at the database and ends True, as it does on any failure.
    <Fact>
    Public Sub DownloadReadsTheKeyAndStopsAtTheServers()
        Registry.CurrentUser.CreateSubKey("Software\Ralsalio\EZtool").SetValue("MSKey", "75,69,89")
        Try
            Dim AdoSer As ClassDB = Nothing, msg As String = ""
            puPuServer_SER = "localhost"
            Assert.False(OpenDB(AdoSer, "S", msg))
            Assert.NotEqual("", msg)
            Assert.True(Days.Main(AdoSer, New ClassDB(9), "", False))
            Assert.Equal("KEY", PubMS_SysKEY)
        Finally
            Registry.CurrentUser.OpenSubKey("Software\Ralsalio\EZtool", True).DeleteValue("MSKey")
        End Try
    End Sub
End Class
