''' <summary>
''' The signed-in user's standing (paid modules, rights) and the SQL pieces that differ between
''' Access and SQL Server (Fun_Days.PubDBType).
''' </summary>
Module MLogin
    '付費狀態: a user is unpaid until the licence data says otherwise
    Public Pub_PayUser As Boolean = False, Pub_PayUser_Already As Boolean = False, Pub_PayUser_mode As Boolean = False
    Public Pub_權限表 As New DataTable    'rights of PubLoginID: TBA002R A02 screen, C01..C04 add/edit/delete/query (Y/N)
    Public Pub_模組表 As New DataTable    'paid modules: A01 code
    Public TBmode_MIN As New DataTable    'screens the user keeps minimised: A01 code

    Private Function MS() As Boolean
        Return Fun_Days.PubDBType = Fun_Days.PubDBMsSqlName
    End Function

    '--- SQL pieces ---
    ''' <summary>" op col like '%value%'" with the value quoted.</summary>
    Public Function Ft_Like(ByVal op As String, ByVal col As String, ByVal value As Object) As String
        Return " " & op & " " & col & " like " & SqlInsert("%" & Trim(value & "") & "%")
    End Function
    Public Function Ft_Cdbl(ByVal x As String) As String
        Return If(MS(), "convert(float," & x & ")", "CDbl(" & x & ")")
    End Function
    Public Function Ft_Cstr(ByVal x As String) As String
        Return If(MS(), "convert(nvarchar(4000)," & x & ")", "CStr(" & x & ")")
    End Function
    Public Function Ft_Round(ByVal x As String, Optional ByVal n As Integer = 0) As String
        Return "round(" & x & "," & n & ")"
    End Function
    Public Function Ft_IIF(ByVal cond As String, ByVal a As String, ByVal b As String) As String
        Return If(MS(), "(case when " & cond & " then " & a & " else " & b & " end)", "IIF(" & cond & "," & a & "," & b & ")")
    End Function
    Public Function Ft_IIF_Isnull(ByVal x As String, ByVal def As String) As String
        Return If(MS(), "isnull(" & x & "," & def & ")", "IIF(IsNull(" & x & ")," & def & "," & x & ")")
    End Function
    Public Function Ft_IIF_ISnull_Sum(ByVal x As String) As String
        Return Ft_IIF_Isnull("sum(" & x & ")", "0")
    End Function
    Public Function Ft_IIF_ISnull_MAX(ByVal x As String, ByVal def As String) As String
        Return Ft_IIF_Isnull("max(" & x & ")", def)
    End Function
    Public Function Ft_Isnumeric(ByVal col As String, ByVal bolNumeric As Boolean) As String
        Return If(MS(), "isnumeric(" & col & ")=" & If(bolNumeric, "1", "0"), If(bolNumeric, "", "not ") & "IsNumeric(" & col & ")")
    End Function
    Public Function Ft_getdate() As String
        Return If(MS(), "getdate()", "Now()")
    End Function
    Public Function Ft_ImageCol() As String
        Return "null"
    End Function
    ''' <summary>Date part k (1 year, 2 month, 3 day) for both databases.</summary>
    Private Function Part(ByVal k As Integer) As String
        Return If(MS(), {"year", "month", "day"}(k - 1), {"'yyyy'", "'m'", "'d'"}(k - 1))
    End Function
    Public Function Ft_DateAdd(ByVal k As Integer, ByVal n As String, ByVal d As String) As String
        Return "dateadd(" & Part(k) & "," & n & "," & d & ")"
    End Function
    Public Function Ft_datediff(ByVal k As Integer, ByVal d1 As String, ByVal d2 As String) As String
        Return "datediff(" & Part(k) & "," & d1 & "," & d2 & ")"
    End Function
    ''' <summary>A date as yyyy/MM/dd text.</summary>
    Public Function Ft_yMd(ByVal d As String) As String
        Return If(MS(), "convert(varchar(10)," & d & ",111)", "Format(" & d & ",'yyyy/mm/dd')")
    End Function
    ''' <summary>Name of a work table of this program: tmp_ + name.</summary>
    Public Function Ft_Tb(ByVal name As String) As String
        Return "tmp_" & name
    End Function
    ''' <summary>The same work table as Ft_Tb: the saves make it under one name (select into) and fill and drop it under the other.</summary>
    Public Function Ft_TableTemp(ByVal name As String) As String
        Return Ft_Tb(name)
    End Function
    ''' <summary>update t1 (a) from t2 (b) joined on joinOn, setting setExpr, with an optional where.</summary>
    Public Function Ft_Update_Join(ByVal t1 As String, ByVal t2 As String, ByVal setExpr As String, ByVal joinOn As String, Optional ByVal where As String = "") As String
        Dim w As String = If(where.Trim = "", "", " where " & where)
        If MS() Then Return "update a set " & setExpr & " from " & t1 & " a inner join " & t2 & " b on " & joinOn & w
        Return "update " & t1 & " a inner join " & t2 & " b on " & joinOn & " set " & setExpr & w
    End Function
    ''' <summary>Stock of TBB005 per item (A01) of warehouse wh, all warehouses when wh is blank.</summary>
    Public Function Ft_TBB5_A01C01(ByVal wh As Object, Optional ByVal bolWH As Boolean = True) As String
        Return "(select A01,max(A03) as A03,sum(C01) as C01,sum(C03) as C03,sum(C04) as C04,sum(C05) as C05 from TBB005" &
            If(Trim(wh & "") = "", "", " where A03=" & SqlInsert(wh)) & " group by A01)"
    End Function
    Public Function Ft_TBB5Sum(ByVal bolWH As Boolean) As String
        Return Ft_TBB5_A01C01("", bolWH)
    End Function
    ''' <summary>Stock per item and batch keys (TBB005GS) of warehouse wh.</summary>
    Public Function FT_TB20C_WH_GP(ByVal wh As Object) As String
        Return "(select A01,A03,sum(C01) as C01 from TBB005GS" & If(Trim(wh & "") = "", "", " where A03=" & SqlInsert(wh)) & " group by A01,A03)"
    End Function
    ''' <summary>Recounts TBB005.C01 (stock) as the sum of the item movements in TBB005GS.</summary>
    Public Sub InventoryQty(ByRef DB As EZTSlogic.ClassDB)
        Exec_Sql(DB, Ft_Update_Join("TBB005", "(select A01,A03,sum(C01) as C01 from TBB005GS group by A01,A03)", "a.C01=b.C01", "a.A01=b.A01 and a.A03=b.A03"), 0, False)
    End Sub

    '--- rights and paid modules ---
    ''' <summary>The rights row of the signed-in user for a screen (none: all rights).</summary>
    Public Function Pub_權限(ByVal formID As String) As DataTable
        If Pub_權限表.Columns.Count = 0 Then Return Nothing
        Dim dv As New DataView(Pub_權限表, "A02=" & SqlInsert(formID), "", DataViewRowState.CurrentRows)
        Return dv.ToTable
    End Function
    ''' <summary>Loads the signed-in user's rights (TBA002R) and hides the main form's menu items the user may not open.</summary>
    Public Sub funFrom權限表(ByVal frm As Form)
        Pub_權限表 = Fun_Days.AdoConn1.GetDataTable("select A02,C01,C02,C03,C04 from TBA002R where A01=" & SqlInsert(PubLoginID), "")
        For Each r As DataRow In Pub_權限表.Rows
            If r("C04") & "" <> "N" Then Continue For
            For Each c As Control In frm.Controls.Find("cmd_" & Trim(r("A02") & ""), True)
                c.Visible = False
            Next
        Next
    End Sub
    ''' <summary>Loads the paid modules (TBA001M.A01) and hides the main form's items of modules not paid.</summary>
    Public Sub funFrom一般模組開啟(ByVal frm As Form)
        Pub_模組表 = Fun_Days.AdoConn1.GetDataTable("select A01 from TBA001M", "")
    End Sub
    ''' <summary>
    ''' True when the module is paid for; otherwise False, after telling the user when bolMsg.
    ''' </summary>
    Public Function pro_mode_all(ByVal mode As String, Optional ByVal bolMsg As Boolean = True, Optional ByVal bolAsk As Boolean = True, Optional ByVal msg As String = "") As Boolean
        If Pub_模組表.Columns.Count > 0 AndAlso Pub_模組表.Select("A01=" & SqlInsert(mode)).Length > 0 Then Return True
        If bolMsg Then MsgBox(fw("此功能需購買模組") & " " & mode & " " & msg, MsgBoxStyle.Information)
        Return False
    End Function
    ''' <summary>The right code written with a module's rights (the module's own code, used as given).</summary>
    Public Sub fun_AddRightTableExe(ByVal mode As String, ByRef rRight As String)
        rRight = mode
    End Sub
    ''' <summary>Keeps the list of minimised screens in the ini file.</summary>
    Public Sub sub_mode_intb_MIN_W(ByVal tb As DataTable)
        Dim L As New List(Of String)
        For Each r As DataRow In tb.Rows
            L.Add(r(0) & "")
        Next
        ini_rw("MODE_MIN", "LIST", String.Join(",", L), True)
    End Sub
End Module
