Imports EzTooLCuUp
Imports Xunit

Public Class StartTests
    ' The start's settings as frmToolUp_Load reads them from hiSys.dll ("M" in OPTION 500 is SQL Server,
    ' OPTION 600 the database), then its OpenDB, which ends at Mono's OleDb with the reason.
    <Fact>
    Public Sub StartReadsTheIniAndOpensTheDatabase()
        Dim ini As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(ini, "[OPTION]" & vbCrLf & "500=" & FunPIn("M") & vbCrLf & "600=" & FunPIn("EZDB") & vbCrLf)
        Assert.Equal("M", FunPOut(Ini_Key_get(ini, "OPTION", "500")))
        PubDBType = PubDBMsSqlName
        PuSQL_DBSER = FunPOut(Ini_Key_get(ini, "OPTION", "600"))
        Dim CNN1 As ClassDB = Nothing, msg As String = ""
        Assert.False(OpenDB(CNN1, msg, ""))
        Assert.Equal("OleDb is not implemented.", msg)
        Assert.Contains(";Database=EZDB;", AdoConn1_ConnStr)
        IO.File.Delete(ini)
    End Sub

    ' The main program starts this updater as DorroViaCuUp.exe from its own folder (Fun_Days.prvfunLoadExe).
    <Fact>
    Public Sub ProgramIsNamedAsTheMainProgramStartsIt()
        Assert.Equal("DorroViaCuUp.exe", IO.Path.GetFileName(GetType(frmToolUp).Assembly.Location))
    End Sub
End Class
