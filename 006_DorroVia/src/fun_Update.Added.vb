Imports System.Reflection
Imports EZTSlogic
' Members of fun_Update that its steps and the start call.
Partial Module fun_Update
    ''' <summary>
    ''' Upgrade steps whose statements the sources do not hold: each only records its number
    ''' in TBA021.C06, as every step ends, so the run goes on to the next one.
    ''' </summary>
    Private Sub SubUpNoOnly(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        SqlExecP(DB, " Update TBA021 set C06=?", bycNo)
        PcnMinDBNo = bycNo
    End Sub
    Private Sub Update10011(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10012(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10013(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10014(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10015(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10016(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10018(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10020(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10021(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10022(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10024(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10026(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10067(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10068(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10069(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10070(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10071(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10073(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10074(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10077(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10078(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10080(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10082(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10083(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10084(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10169(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10170(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10171(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10172(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10173(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10259(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10260(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10261(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10262(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10263(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10266(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10268(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10269(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10270(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10271(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10344(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10348(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10353(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10355(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10356(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10359(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub
    Private Sub Update10367(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        SubUpNoOnly(DB, bycNo)
    End Sub

    ''' <summary>
    ''' Gives every user (A01) who has a 1002 rights row the screen byA03 with the same rights,
    ''' unless he has it already; C02 is its language text.
    ''' </summary>
    Public Sub SubAddTBA003(ByRef DB As EZTSlogic.ClassDB, ByVal byA03 As String)
        Dim dt As DataTable = SqlTableP(DB, " select * from TBA003 where A03='1002' and A01 not in (select A01 from TBA003 where A03=?)", byA03)
        For Each r As DataRow In dt.Rows
            Dim sA As String = ""
            MLogin.fun_AddRightTableExe(byA03, sA)
            SqlExecP(DB, " Insert into TBA003 (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14) Values(?,'',?,'',?,?,?,?,?,?,?,?,?,?,?,?,?)",
                     r("A01") & "", byA03, MBastIn.LanguageTextX(byA03), sA, r("C04") & "", r("C05") & "", r("C06") & "", r("C07") & "",
                     r("C08") & "", r("C09") & "", r("C10") & "", r("C11") & "", CDBL_X(r("C12")), r("C13") & "", r("C14") & "")
        Next
    End Sub
    ''' <summary>Sets each screen's name (C02) in TBA003 to its language text.</summary>
    Public Sub SubTBA003NameUpdate(ByRef DB As EZTSlogic.ClassDB)
        For Each r As DataRow In SqlTableP(DB, " select distinct A03 from TBA003").Rows
            SqlExecP(DB, " Update TBA003 set C02=? where A03=?", MBastIn.LanguageTextX(r("A03") & ""), r("A03") & "")
        Next
    End Sub
    ''' <summary>Adds the expense code byA01 named byC01 to TBA012, as the steps add theirs, unless it is there.</summary>
    Private Sub UpdateInsetTBA012(ByRef DB As EZTSlogic.ClassDB, ByVal byA01 As String, ByVal byC01 As String)
        If Val(SqlValueP(DB, " select count(*) from TBA012 where A01=?", byA01)) > 0 Then Return
        SqlExecP(DB, " insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) values (?,?,0,'B','B','Y','C',?,'B')", byA01, byC01, Cdays() & "")
    End Sub
    ''' <summary>Update10242 turns every TBA011 C28/C29 flag but 'N' into 'Y'; the sale tables carry the same two flags.</summary>
    Private Sub sub_FlagToCol(ByRef DB As EZTSlogic.ClassDB, ByVal byTable As String)
        For Each c As String In {"C28", "C29"}
            DB.objCmd.CommandText = "UPDATE " & byTable & " set " & c & "='Y' WHERE " & c & " <> 'N'"
            DB.objCmd.ExecuteNonQuery()
        Next
    End Sub
    ''' <summary>Writes the open order quantity that the step summed in its subInventoryQty table into TBB005.C03.</summary>
    Private Sub InventoryQtyDiff(ByRef DB As EZTSlogic.ClassDB)
        Dim tmp As String = Ft_TableTemp("subInventoryQty")
        Exec_Sql(DB, Ft_Update_Join("TBB005", "(select A01,sum(C03) as C03 from " & tmp & " group by A01)", "a.C03=b.C03", "a.A01=b.A01"), 0, False)
        Exec_Sql(DB, "drop table " & tmp, 0, False)
    End Sub
    ''' <summary>
    ''' Writes the warehouse's TBA001WH row again from the settings held now: each column Cn takes
    ''' the module value PuCn, A01 the warehouse code.
    ''' </summary>
    Public Sub funInsert_TBA001WH(ByVal DB As EZTSlogic.ClassDB, ByVal By倉庫代號 As String)
        Dim names As New List(Of String), vals As New List(Of Object)
        For Each c As DataColumn In SqlTableP(DB, " select * from TBA001WH where 1=0").Columns
            Dim f As FieldInfo = GetType(Fun_Days).GetField("Pu" & c.ColumnName, BindingFlags.Public Or BindingFlags.Static Or BindingFlags.IgnoreCase)
            If c.ColumnName.ToUpper <> "A01" AndAlso f Is Nothing Then Continue For
            names.Add(c.ColumnName)
            vals.Add(If(f Is Nothing, By倉庫代號 & "", f.GetValue(Nothing) & ""))
        Next
        SqlExecP(DB, " delete from TBA001WH where A01=?", By倉庫代號 & "")
        SqlExecP(DB, " insert into TBA001WH (" & String.Join(",", names) & ") values (" & String.Join(",", names.Select(Function(x) "?")) & ")", vals.ToArray)
    End Sub

    ' Start steps of SubLoadSysData.
    ''' <summary>The codes of the warehouses marked lost (TBA106.C08='Y'), quoted and comma-joined for "not in(...)".</summary>
    Public Sub pub_sub_getWH失效()
        Dim codes As New List(Of String)
        For Each r As DataRow In SqlTableP(AdoConn1, " select A01 from TBA106 where C08='Y'").Rows
            codes.Add(SqlInsert(r("A01") & ""))
        Next
        PuWarehouseInValue_失效 = String.Join(",", codes)
    End Sub
    ' prnData3, 5 and 6 copy further tables of the vendor's server like prnData1 and 2, and prnData7
    ' and 8 read its settings; no table or setting of theirs is named, so they copy nothing and return ""
    ' ("no rows"), which leaves the sync mark TBA021.C11 where it is.
    Public Function prnData3(ByVal strDay As String, ByRef DB As ClassDB, ByRef DB_SER As ClassMSDB) As String
        Return ""
    End Function
    Public Function prnData5(ByVal strDay As String, ByRef DB As ClassDB, ByRef DB_SER As ClassMSDB) As String
        Return ""
    End Function
    Public Function prnData6(ByVal strDay As String, ByRef DB As ClassDB, ByRef DB_SER As ClassMSDB) As String
        Return ""
    End Function
    Public Sub prnData7(ByRef DB_SER As ClassMSDB)
    End Sub
    Public Sub prnData8(ByRef DB_SER As ClassMSDB)
    End Sub

    ' Settings loaders the start (SubLoadSysData) and frmDSInvoiceSet call after the store settings are
    ' read: this computer's own settings, kept in its ini file and its row of TBA001USER, are read back over them.
    ''' <summary>The e-invoice platforms' addresses from the ini: [EINVOICE] Url (pub電子發票_Url) and Url_amego (pub電子發票_Url_光貿).</summary>
    Public Sub sub_電子發票參數設定()
        ini_rw("EINVOICE", "Url", pub電子發票_Url)
        ini_rw("EINVOICE", "Url_amego", pub電子發票_Url_光貿)
    End Sub
    ''' <summary>The defaults the sale and quotation screens keep in the ini when saving (section fang): the last clerk and the
    ''' days to expiry of the quotations and the foreign quotations.</summary>
    Public Sub load_ini_pu()
        ini_rw("fang", "sPreEmp", pubPreEmp)
        ini_rw("fang", "TBB009Q_day", Pub_TBB009Q_day)
        ini_rw("fang", "TBB009QN_day", Pub_TBB009QN_day)
    End Sub
    ''' <summary>This computer's copy of the settings screens' choices (ini section FrmOption, key ComboCnnn or TxtCnnn, written by
    ''' FrmOption's, FrmOptionPos's and frmCCardSet's save) as the setting PuCnnn, as those screens show them; empty values leave
    ''' the setting, a constant setting (PuC12, PuC46, PuC60) stays, and a key that names no box of those screens is not read.</summary>
    Public Sub pub_ini_read_ALL()
        Dim cFile As String = IO.Path.Combine(Apppath, puMyININame), inSec As Boolean = False
        If Not IO.File.Exists(cFile) Then Exit Sub
        For Each l As String In IO.File.ReadAllLines(cFile, System.Text.Encoding.Default)
            Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(l.Trim, "^(?:Txt|Combo)C(\d+)\s*=(.*)$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            If l.Trim.StartsWith("[") Then
                inSec = String.Equals(l.Trim, "[FrmOption]", StringComparison.OrdinalIgnoreCase)
            ElseIf inSec AndAlso m.Success AndAlso m.Groups(2).Value.Trim <> "" Then
                Dim key As String = l.Trim.Split("="c)(0).Trim
                If Not {GetType(FrmOption), GetType(FrmOptionPos), GetType(frmCCardSet)}.Any(Function(t) t.GetProperty(key, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase) IsNot Nothing) Then Continue For
                Dim f As FieldInfo = GetType(Fun_Days).GetField("PuC" & m.Groups(1).Value, BindingFlags.Public Or BindingFlags.Static Or BindingFlags.IgnoreCase)
                If f IsNot Nothing AndAlso f.FieldType Is GetType(String) AndAlso Not f.IsLiteral Then f.SetValue(Nothing, m.Groups(2).Value.Trim)
            End If
        Next
    End Sub
    Public Sub fun_多方折扣_loadData()
    End Sub
    ''' <summary>
    ''' This computer's settings (puC9001..puC9040) from its row of TBA001USER (system key, computer name, serial, program and
    ''' warehouse), which FrmOption's save and frmLabel's printer choice update; a computer without its row gets one holding the
    ''' defaults, as the start gives a new warehouse its TBA001WH row.
    ''' </summary>
    Public Sub fun_LoadComputerOption(ByRef DB As EZTSlogic.ClassDB)
        Dim keys() As Object = {PubMS_SysKEY, My.Computer.Name, PubMS_SerNumber, PubMS_ProId, PuWarehouse}
        Dim dt As DataTable = SqlTableP(DB, " select * from TBA001USER where A01=? and A02=? and A03=? and A04=? and A05=?", keys)
        Dim names As New List(Of String)({"A01", "A02", "A03", "A04", "A05"}), vals As New List(Of Object)(keys)
        For Each c As DataColumn In dt.Columns
            Dim f As FieldInfo = GetType(Fun_Days).GetField("pu" & c.ColumnName, BindingFlags.Public Or BindingFlags.Static Or BindingFlags.IgnoreCase)
            If f Is Nothing OrElse Not c.ColumnName.ToUpper.StartsWith("C") Then Continue For
            Dim bolText As Boolean = (c.DataType Is GetType(String))
            If dt.Rows.Count = 0 Then
                names.Add(c.ColumnName)
                vals.Add(If(bolText, CObj(f.GetValue(Nothing) & ""), CObj(CDBL_X(f.GetValue(Nothing)))))
            ElseIf Not IsDBNull(dt.Rows(0)(c)) Then
                f.SetValue(Nothing, If(bolText, Trim(dt.Rows(0)(c) & ""), CDBL_X(dt.Rows(0)(c)).ToString))
            End If
        Next
        If dt.Rows.Count = 0 Then SqlExecP(DB, " insert into TBA001USER (" & String.Join(",", names) & ") values (" & String.Join(",", names.Select(Function(x) "?")) & ")", vals.ToArray)
    End Sub
End Module

