Imports Xunit
Imports DorroVia

' The start's loaders (SubLoadSysData: load_ini_pu, pub_ini_read_ALL) read back what the screens keep in this computer's ini,
' and nothing else: the machine ID that the lifelong licence check compares (C718) is not taken from the ini, and the fixed
' settings (PuC12) stay as they are while the keys after them are read.
Public Class StartSettingsTests
    <Fact>
    Public Sub Settings_the_screens_keep_in_the_ini_are_read_at_the_start()
        Dim ini As String = IO.Path.Combine(Fun_Days.Apppath, Fun_Days.puMyININame)
        Dim kept() As Byte = If(IO.File.Exists(ini), IO.File.ReadAllBytes(ini), Nothing)
        Dim port As String = Fun_Days.PuC305, clerk As String = Fun_Days.pubPreEmp, machine As String = Fun_Days.PuC718
        Try
            Using o As New FrmOption
                Fun_Days.ComboListsNotDB(o.ComboC12, {"Y", "N"}, {"Y", "N"})
                o.ComboC12.SelectedValue = "N"
                o.GetType().GetMethod("ini_write_ALL", Flags).Invoke(o, Nothing)
            End Using
            Using f As New frmCCardSet
                Fun_Days.ComboListsNotDB(f.ComboC305, {"COM3", "COM7"}, {"COM3", "COM7"})
                f.ComboC305.SelectedValue = "COM7"
                f.GetType().GetMethod("ini_write_ALL", Flags).Invoke(f, Nothing)
            End Using
            Fun_Days.ini_rw("fang", "sPreEmp", "E01", True)
            Fun_Days.ini_rw("FrmOption", "TxtC718", "FORGED", True)
            Fun_Days.PuC305 = "" : Fun_Days.pubPreEmp = ""
            fun_Update.load_ini_pu()
            fun_Update.pub_ini_read_ALL()
            Assert.Equal("COM7", Fun_Days.PuC305)
            Assert.Equal("E01", Fun_Days.pubPreEmp)
            Assert.Equal(machine, Fun_Days.PuC718)
        Finally
            If kept Is Nothing Then IO.File.Delete(ini) Else IO.File.WriteAllBytes(ini, kept)
            Fun_Days.PuC305 = port : Fun_Days.pubPreEmp = clerk : Fun_Days.PuC718 = machine
        End Try
    End Sub

    ' The start empties the shared table of fetched labels and gives it its OrderID column before its first read, which fails
    ' here with no server.
    <Fact>
    Public Sub Start_sets_up_the_label_table_before_reading_the_database()
        Assert.ThrowsAny(Of Exception)(Sub() fun_Update.SubLoadSysData(NoServer(), Nothing, "K1"))
        Assert.True(Fun_Appdef.pub_dt_PDF_印出貨單成功.Columns.Contains("OrderID"))
    End Sub
End Class
