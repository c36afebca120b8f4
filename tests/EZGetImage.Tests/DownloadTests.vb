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

    ' Form1's start takes the server from hiSys.ini [SERVER] Server= beside the program and, when the
    ' database can't be opened, shows the reason before the window closes.
    <Fact>
    Public Sub StartShowsWhyTheServerCouldNotBeOpened()
        Dim keep As String = Apppath
        Apppath = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        ' this machine by named pipe, which Mono's SqlClient refuses at once
        IO.File.WriteAllText(IO.Path.Combine(Apppath, "hiSys.ini"), "[SERVER]" & vbCrLf & "Server=np:localhost" & vbCrLf)
        Try
            Using closer As New DialogCloser, f As New Form1
                f.Show()
                Dim until As Date = Now.AddSeconds(30)
                Do While Not f.IsDisposed AndAlso Now < until
                    Application.DoEvents()
                Loop
                Assert.True(f.IsDisposed)
                Assert.Equal("np:localhost", puPuServer_SER)
                Assert.Equal("np:localhost", PuServer)
                Assert.Single(closer.Seen)
                Assert.Contains("named pipes", closer.Seen(0))
            End Using
        Finally
            IO.Directory.Delete(Apppath, True) : Apppath = keep
        End Try
    End Sub

    ' An unreadable database name in hiSys.dll OPTION 600 ends the start in its message box, before any server is tried.
    <Fact>
    Public Sub StartShowsWhyTheDatabaseNameCouldNotBeRead()
        Dim keep As String = Apppath
        Apppath = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        IO.File.WriteAllText(IO.Path.Combine(Apppath, puMyINTName_MSSQL), "[OPTION]" & vbCrLf & "600=abc" & vbCrLf)
        Try
            Using closer As New DialogCloser, f As New Form1
                f.Show()
                Dim until As Date = Now.AddSeconds(30)
                Do While Not f.IsDisposed AndAlso Now < until
                    Application.DoEvents()
                Loop
                Assert.True(f.IsDisposed)
                Assert.Single(closer.Seen)
                Assert.Contains("abc", closer.Seen(0))
            End Using
        Finally
            IO.Directory.Delete(Apppath, True) : Apppath = keep
        End Try
    End Sub
End Class
