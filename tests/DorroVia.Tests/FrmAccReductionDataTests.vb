Imports Xunit
Imports DorroVia

' 資料備份 (frmDataBackUp's backup, which frmAccBackupData runs too) and 資料還原 frmAccReductionData on the Access database file
' beside the program; files only, no database is needed.
Public Class FrmAccReductionDataTests
    Private Const SharedMember As Reflection.BindingFlags = Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public

    <Fact>
    Public Sub Restore_puts_back_the_database_a_backup_zipped()
        Dim keep As String = Fun_Days.Apppath, dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "dorrovia-backup-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Fun_Days.Apppath = dir
        Try
            IO.File.WriteAllText(IO.Path.Combine(dir, "hieasy.mdf"), "v1") : IO.File.WriteAllText(IO.Path.Combine(dir, "hiSys.ini"), "[OPTION]")
            Dim backup() As Object = {IO.Path.Combine(dir, "out"), "", ""}
            Assert.True(CBool(GetType(frmDataBackUp).GetMethod("pub_備份", SharedMember).Invoke(Nothing, backup)), CStr(backup(2)))
            IO.File.WriteAllText(IO.Path.Combine(dir, "hieasy.mdf"), "v2") : IO.File.WriteAllText(IO.Path.Combine(dir, "hiSys.ini"), "[OPTION] changed")
            Dim restore() As Object = {backup(1), ""}
            Assert.True(CBool(GetType(frmAccReductionData).GetMethod("pub_還原", SharedMember).Invoke(Nothing, restore)), CStr(restore(1)))
            Assert.Equal("v1", IO.File.ReadAllText(IO.Path.Combine(dir, "hieasy.mdf")))
            ' The settings file shipped beside the program went into the zip with the database and comes back with it.
            Assert.Equal("[OPTION]", IO.File.ReadAllText(IO.Path.Combine(dir, "hiSys.ini")))
            Assert.Equal("v2", IO.File.ReadAllText(IO.Path.Combine(dir, "BackUp", "hieasy_before.mdf")))
        Finally
            Fun_Days.Apppath = keep
            IO.Directory.Delete(dir, True)
        End Try
    End Sub
End Class
