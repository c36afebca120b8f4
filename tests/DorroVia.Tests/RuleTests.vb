' Checks the shared helpers one at a time: SQL quoting of text and numbers, today's date, lenient
' number reading, the AES round trip, ini writes and reads, the coded setting format,
' database-specific SQL pieces, Excel column letters, and how two table reads combine. The test
' that changes the shared PubDBType puts it back in Finally.
Imports Xunit
Imports DorroVia

' The rules the program's jobs rest on, through its own modules and libraries.
Public Class RuleTests
    <Fact>
    Public Sub SqlInsert_quotes_text_and_reads_numbers()
        ' Text is trimmed, each single quote becomes a space, and the result is quoted, so "a'b "
        ' gives 'a b'. In number mode anything unreadable gives 0.
        Assert.Equal("'a b'", Fun_Days.SqlInsert("a'b ", False))
        Assert.Equal("'x'", Fun_Days.SqlInsert(" x"))
        Assert.Equal("12.5", Fun_Days.SqlInsert(" 12.5 ", True))
        Assert.Equal("0", Fun_Days.SqlInsert("abc", True))
    End Sub

    <Fact>
    Public Sub Cdays_is_today_as_yyyy_MM_dd()
        Assert.Equal(Now.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture), Fun_Days.Cdays())
    End Sub

    <Fact>
    Public Sub CDBL_X_reads_blank_and_text_as_zero()
        Assert.Equal(0.0, Fun_App.CDBL_X(""))
        Assert.Equal(0.0, Fun_App.CDBL_X(Nothing))
        Assert.Equal(0.0, Fun_App.CDBL_X("abc"))
        Assert.Equal(12.5, Fun_App.CDBL_X(" 12.5 "))
    End Sub

    <Fact>
    Public Sub AES_round_trip_and_bad_cipher()
        Dim aes As New EZTdwAES.CsApp1
        Dim c As String = aes.getAES_Encrypt("0912345678", Fun_Days.pustrAES_IV, Fun_Days.pustrAES_Key)
        Assert.NotEqual("0912345678", c)
        Dim p As String = "", e As String = ""
        ' Decrypt returns success as a Boolean and hands back the plain text and any error message
        ' through its ByRef arguments.
        Assert.True(aes.getAES_Decrypt(c, p, Fun_Days.pustrAES_IV, Fun_Days.pustrAES_Key, e))
        Assert.Equal("0912345678", p)
        Assert.False(aes.getAES_Decrypt("not base64!", p, Fun_Days.pustrAES_IV, Fun_Days.pustrAES_Key, e))
        Assert.NotEqual("", e)
    End Sub

    <Fact>
    Public Sub Ini_settings_are_written_and_read_back()
        Dim v As Object = ""
        Assert.True(Fun_Days.ini_rw("TESTSEC", "k1", "v1", True))
        ' A second write to the same key replaces the first. A read of an absent key returns
        ' False.
        Assert.True(Fun_Days.ini_rw("TESTSEC", "k1", "v2", True))
        Assert.True(Fun_Days.ini_rw("TESTSEC", "k1", v))
        Assert.Equal("v2", v)
        Assert.False(Fun_Days.ini_rw("TESTSEC", "missing", v))
    End Sub

    <Fact>
    Public Sub Coded_setting_round_trip()
        ' Each character becomes its character code, comma separated. Text that isn't such a list
        ' reads back as empty.
        Assert.Equal("65,66", fun_Module1.FunPIn("AB"))
        Assert.Equal("AB", fun_Module1.FunPOut("65,66"))
        Assert.Equal("", fun_Module1.FunPOut("space"))
    End Sub

    <Fact>
    Public Sub Sql_pieces_follow_the_database_type()
        Dim keep As String = Fun_Days.PubDBType
        Try
            Fun_Days.PubDBType = "ACCESS"
            Assert.Equal("IIF(IsNull(d.C01),0,d.C01)", MLogin.Ft_IIF_Isnull("d.C01", "0"))
            Fun_Days.PubDBType = "MSSQL"
            Assert.Equal("isnull(d.C01,0)", MLogin.Ft_IIF_Isnull("d.C01", "0"))
            ' The quote in the pattern becomes a space, as in SqlInsert, and the conjunction
            ' follows a leading space.
            Assert.Equal(" and a.C04 like '%x y%'", MLogin.Ft_Like("and", "a.C04", "x'y"))
        Finally
            Fun_Days.PubDBType = keep
        End Try
    End Sub

    <Fact>
    Public Sub Excel_column_letters()
        ' Column numbers start at 1: 27 is one past Z, so it gives AA.
        Assert.Equal("AA", Fun_Excel.GetExcelCol(27))
        Assert.Equal("N:N", Fun_Excel.gECol(14, 14))
        Assert.Equal(27, Fun_Excel.GetExlColInt("AA"))
    End Sub

    ' frmSqlMain joins two reads with And: the table form answers a Boolean, here False, as no server answers.
    <Fact>
    Public Sub Table_reads_join_with_And()
        Dim dt1 As New DataTable, dt2 As New DataTable
        ' VB's And doesn't short-circuit, so the second read is still tried after the first fails.
        Assert.False(CBool(Fun_Days.Fun_GetData(NoServer(), "select 1 as s1", dt1, False) And Fun_Days.Fun_GetData(NoServer(), "select 1 as s4", dt2, False)))
    End Sub
End Class
