' Carries a database forward through a series of numbered schema and data upgrades, one private
' routine per step. Each routine first shows its step number on the progress form. It then runs
' its statements on the open connection, and afterwards writes that number into TBA021.C06 and
' into PcnMinDBNo, so a finished step is recorded both in the database and in memory. Several
' routines collect statements one per line in a StringBuilder, split the text on line breaks and
' execute each piece in turn; the rest execute each statement directly. PubDBType chooses between
' SQL Server column types (nvarchar, nchar, decimal) and those used for the other engine (varchar,
' char, double).
Imports System.Data.SqlClient
Imports System.Text
Imports DorroVia.Fun_Days
Imports DorroVia.Fun_sqlca
Imports EZTSlogic
Imports EzAddFun
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports ns_PDF.PDF1
Imports EINV.SDK.Json
Imports EINV.SDK.Json.Validation

Partial Module fun_Update2

    ''' <summary>
    ''' Fills in the cash and receivable account codes. The cash code comes from TBB009AC row
    ''' '00001' and the receivable code from AdoConn1.puAC_Ce_應收帳款. Each code falls back to its
    ''' pub_autoCode_ default when blank and is passed to fun_AccCodeadd before it is stored. Both
    ''' branches of the PubDBType test run identical statements through AdoConn1.objCmd.
    ''' </summary>
    Private Sub Update10618(ByRef DB As ClassDB, ByVal bycNo As String)
        ' Refresh repaints the progress form right away, so the step number is visible before the
        ' statements below start running on the same thread.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim objSql As New Text.StringBuilder
        '1.收銀機設定(R013)，幫客戶寫入現金、應收帳款的會計科目編號。

        Dim Str As String = ""
        ' Account code written into TBA001M.C862 and C863 and into TBB009AC row '00001'.
        Dim Cash_Acc As String = "" '現金科目-收銀機對應
        ' Account code written into every TBB009AC row except '00000', '00001' and '00004'.
        Dim Receive_Acc As String = "" '應收科目
        ' Output slot handed to fun_AccCodeadd by both calls; this routine does not read it
        ' afterwards.
        Dim PlusACC As String = "" '新增後的科目

        objSql.Clear() '清空全部寫入資料
        If PubDBType = "MSSQL" Then '幫客戶寫入現金的會計科目編號
            Str = " Select C06 from TBB009AC "
            Str = Str & String.Format(" where A01={0}", DB.sqlstr("00001", False))
            Cash_Acc = DB.GetData(DB, Str, False)
            ' Trim makes a value made only of spaces count as blank too, so such a value also
            ' takes the default code.
            If Cash_Acc.Trim = "" Then '抓會計的狀況
                Cash_Acc = pub_autoCode_現金
            End If
            ' Called before the code is written to any table, so whatever fun_AccCodeadd does with
            ' this account happens first.
            fun_AccCodeadd(DB, Cash_Acc, fw("現金"), False, PlusACC) '檢查(新增)科目
            ' Doubling single quotes keeps a code that contains an apostrophe from ending the SQL
            ' literal early. With no WHERE clause, every TBA001M row receives the same code in
            ' both C862 and C863.
            Str = " update TBA001M set C862='" & Replace(Cash_Acc, "'", "''") & "',C863='" & Replace(Cash_Acc, "'", "''") & "'"
            AdoConn1.objCmd.CommandText = Str
            AdoConn1.objCmd.ExecuteNonQuery()

            ' The receivable code is read from the AdoConn1 object rather than queried from a
            ' table.
            Receive_Acc = AdoConn1.puAC_Ce_應收帳款
            If Receive_Acc.Trim = "" Then '抓會計的狀況
                Receive_Acc = pub_autoCode_應收帳款
            End If
            fun_AccCodeadd(DB, Receive_Acc, fw("應收帳款"), False, PlusACC) '檢查(新增)科目

            ' The cash update must run before the receivable update below. That later statement
            ' excludes '00001', so row '00001' keeps the cash code.
            Str = String.Format(" update TBB009AC set C06={0}", SqlInsert(Cash_Acc, False))
            Str = Str & String.Format(" where A01 in ({0})", SqlInsert("00001", False))
            AdoConn1.objCmd.CommandText = Str
            AdoConn1.objCmd.ExecuteNonQuery()

            Str = String.Format(" update TBB009AC set C06={0}", SqlInsert(Receive_Acc, False))
            ' Worked case: with rows '00000', '00001', '00002' and '00004', rows '00000' and
            ' '00004' are left untouched, '00001' holds Cash_Acc from the previous statement, and
            ' '00002' receives Receive_Acc.
            Str = Str & String.Format(" where A01 not in ({0},{1},{2})", SqlInsert("00001", False), SqlInsert("00000", False), SqlInsert("00004", False))
            ' Only writes the statement to the debug output; it does not affect the data.
            Debug.Print(Str)
            AdoConn1.objCmd.CommandText = Str
            AdoConn1.objCmd.ExecuteNonQuery()

        Else
            ' Same reads, account checks and three updates as the SQL Server branch.
            Str = " Select C06 from TBB009AC "
            Str = Str & String.Format(" where A01={0}", DB.sqlstr("00001", False))
            Cash_Acc = DB.GetData(DB, Str, False)
            If Cash_Acc.Trim = "" Then '抓會計的狀況
                Cash_Acc = pub_autoCode_現金
            End If
            fun_AccCodeadd(DB, Cash_Acc, fw("現金"), False, PlusACC) '檢查(新增)科目
            Str = " update TBA001M set C862='" & Replace(Cash_Acc, "'", "''") & "',C863='" & Replace(Cash_Acc, "'", "''") & "'"
            AdoConn1.objCmd.CommandText = Str
            AdoConn1.objCmd.ExecuteNonQuery()

            Receive_Acc = AdoConn1.puAC_Ce_應收帳款
            If Receive_Acc.Trim = "" Then '抓會計的狀況
                Receive_Acc = pub_autoCode_應收帳款
            End If
            fun_AccCodeadd(DB, Receive_Acc, fw("應收帳款"), False, PlusACC) '檢查(新增)科目

            Str = String.Format(" update TBB009AC set C06={0}", SqlInsert(Cash_Acc, False))
            Str = Str & String.Format(" where A01 in ({0})", SqlInsert("00001", False))
            AdoConn1.objCmd.CommandText = Str
            AdoConn1.objCmd.ExecuteNonQuery()

            Str = String.Format(" update TBB009AC set C06={0}", SqlInsert(Receive_Acc, False))
            Str = Str & String.Format(" where A01 not in ({0},{1},{2})", SqlInsert("00001", False), SqlInsert("00000", False), SqlInsert("00004", False))
            Debug.Print(Str)
            AdoConn1.objCmd.CommandText = Str
            AdoConn1.objCmd.ExecuteNonQuery()
        End If

        Dim AC_sqlarry() As String = objSql.ToString.Split(vbCrLf)

        For K0 As Integer = 0 To UBound(AC_sqlarry) - 1
            DB.objCmd.CommandText = AC_sqlarry(K0)
            DB.objCmd.ExecuteNonQuery()
        Next
        objSql.Clear()
        '更新結構編號
        objSql.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        ' Runs only after the step's own statements. An exception from any earlier ExecuteNonQuery
        ' leaves this line unreached, so a failed step keeps the previous number. With no WHERE
        ' clause, every TBA021 row gets the new value.
        DB.objCmd.CommandText = objSql.ToString
        DB.objCmd.ExecuteNonQuery()
        objSql.Clear()

        ' Keeps the in-memory step number in line with the value just written to TBA021.
        PcnMinDBNo = bycNo '製作結構編號
    End Sub

    ''' <summary>
    ''' Adds C17 and C18 as char(20) to TBB167, TBB169 and TBB171, then sets both to empty strings.
    ''' The ALTER lines come before the updates because the updates name the new columns. Both
    ''' branches append the same nine statements.
    ''' </summary>
    Private Sub Update10619(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim objSql As New Text.StringBuilder
        '1.增加TBB167、TBB169、TBB171，3個資料檔案，新增C17、C18的欄位。

        objSql.Clear() '清空全部寫入資料
        If PubDBType = "MSSQL" Then
            '增加TBB167、TBB169、TBB171，3個資料檔案，新增C17、C18的欄位。
            objSql.AppendLine("ALTER TABLE TBB167 add C17 char (20) ")
            objSql.AppendLine("ALTER TABLE TBB167 add C18 char (20) ")
            objSql.AppendLine("ALTER TABLE TBB169 add C17 char (20) ")
            objSql.AppendLine("ALTER TABLE TBB169 add C18 char (20) ")
            objSql.AppendLine("ALTER TABLE TBB171 add C17 char (20) ")
            objSql.AppendLine("ALTER TABLE TBB171 add C18 char (20) ")
            ' A newly added column starts as NULL on existing rows; these updates give every
            ' existing row an empty value instead.
            objSql.AppendLine("Update TBB167 set C17='',C18=''")
            objSql.AppendLine("Update TBB169 set C17='',C18=''")
            objSql.AppendLine("Update TBB171 set C17='',C18=''")
        Else
            objSql.AppendLine("ALTER TABLE TBB167 add C17 char (20) ")
            objSql.AppendLine("ALTER TABLE TBB167 add C18 char (20) ")
            objSql.AppendLine("ALTER TABLE TBB169 add C17 char (20) ")
            objSql.AppendLine("ALTER TABLE TBB169 add C18 char (20) ")
            objSql.AppendLine("ALTER TABLE TBB171 add C17 char (20) ")
            objSql.AppendLine("ALTER TABLE TBB171 add C18 char (20) ")
            objSql.AppendLine("Update TBB167 set C17='',C18=''")
            objSql.AppendLine("Update TBB169 set C17='',C18=''")
            objSql.AppendLine("Update TBB171 set C17='',C18=''")
        End If

        ' Each AppendLine ends with a line break, so the split yields one statement per element
        ' plus a last piece after the final break. The loop bound UBound - 1 leaves that last
        ' piece out, so nine appended lines mean nine executions.
        Dim AC_sqlarry() As String = objSql.ToString.Split(vbCrLf)

        ' Statements run one at a time on DB's command. An exception from one ends the routine
        ' before the later statements and the version stamp.
        For K0 As Integer = 0 To UBound(AC_sqlarry) - 1
            DB.objCmd.CommandText = AC_sqlarry(K0)
            DB.objCmd.ExecuteNonQuery()
        Next
        objSql.Clear()
        '更新結構編號
        objSql.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = objSql.ToString
        DB.objCmd.ExecuteNonQuery()
        objSql.Clear()

        PcnMinDBNo = bycNo '製作結構編號
    End Sub
    ''' <summary>
    ''' Creates table TBA175 keyed on A01 alone, so each A01 value can appear once. SQL Server gets
    ''' nvarchar, nchar and decimal columns; the other engine gets varchar, char and double.
    ''' </summary>
    Private Sub Update10624(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim objSql As New Text.StringBuilder
        '1.新增一個資料檔(TBA175)
        Dim Str As String = ""

        objSql.Clear() '清空全部寫入資料
        If PubDBType = "MSSQL" Then
            '新增一個資料檔(TBA175)
            Str = " Create Table TBA175"
            Str = Str & " (A01 char (10),"
            Str = Str & " C01 char (1),"
            Str = Str & " C02 char (23) Null,"
            Str = Str & " C03 nvarchar (200) Null,"
            Str = Str & " C04 nvarchar (200) Null,"
            Str = Str & " C05 decimal (10,4) Null,"
            Str = Str & " C06 decimal (10,4) Null,"
            Str = Str & " C07 char (1) Null,"
            Str = Str & " C08 nchar (5) Null,"
            Str = Str & " C09 nvarchar (250) Null,"
            Str = Str & " C10 decimal (16,4) Null,"
            Str = Str & " PRIMARY KEY (A01))"
            ' The whole CREATE statement is built without line breaks, so the line-based split
            ' below executes it as a single command.
            objSql.AppendLine(Str)
        Else
            Str = " Create Table TBA175"
            Str = Str & " (A01 char (10),"
            Str = Str & " C01 char (1),"
            Str = Str & " C02 char (23) Null,"
            Str = Str & " C03 varchar (200) Null,"
            Str = Str & " C04 varchar (200) Null,"
            ' double replaces decimal(10,4) on this engine, so C05, C06 and C10 have no fixed
            ' four-place scale there.
            Str = Str & " C05 double Null,"
            Str = Str & " C06 double Null,"
            Str = Str & " C07 char (1) Null,"
            Str = Str & " C08 char (5) Null,"
            Str = Str & " C09 varchar (250) Null,"
            Str = Str & " C10 double Null,"
            Str = Str & " PRIMARY KEY (A01))"
            objSql.AppendLine(Str)
        End If

        Dim AC_sqlarry() As String = objSql.ToString.Split(vbCrLf)

        For K0 As Integer = 0 To UBound(AC_sqlarry) - 1
            DB.objCmd.CommandText = AC_sqlarry(K0)
            DB.objCmd.ExecuteNonQuery()
        Next
        objSql.Clear()
        '更新結構編號
        objSql.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = objSql.ToString
        DB.objCmd.ExecuteNonQuery()
        objSql.Clear()

        PcnMinDBNo = bycNo '製作結構編號
    End Sub

    ''' <summary>
    ''' Sets TBA001M.C872 to 'A' only when both TBB009 and TBB009L have no rows. Otherwise no data
    ''' changes and only the step number is recorded.
    ''' </summary>
    Private Sub Update10627(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim objSql As New Text.StringBuilder
        '1.資料檔，沒有任何的資料，更新TBA001M的參考欄位3(C872)為"A"
        Dim Str As String = ""

        ' Each table is filled with at most one row, which is enough to tell an empty table from a
        ' non-empty one.
        Dim TBB009_DT As New DataTable '進銷存資料(不分庫別)
        Dim TBB009L_DT As New DataTable '進銷存資料(分庫別)
        objSql.Clear() '清空全部寫入資料
        If PubDBType = "MSSQL" Then
            ' Top 1 brings back a single row whatever the table size.
            Str = " select Top 1 A01 from TBB009 "
            DB.objCmd.CommandText = Str
            ' Fill runs whatever text objCmd holds at that moment, so CommandText has to be set
            ' before each Fill.
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(TBB009_DT)

            Str = " select Top 1 A01 from TBB009L "
            DB.objCmd.CommandText = Str
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(TBB009L_DT)

            ' Both counts must be zero. For example, an empty TBB009 with one row in TBB009L
            ' leaves C872 unchanged. And evaluates both sides, which does no harm here because
            ' both tables have already been read.
            If TBB009_DT.Rows.Count <= 0 And TBB009L_DT.Rows.Count <= 0 Then
                '進銷存資料(TBB009、TBB009L)無資料時，參考欄位3(C872)為"A"
                Str = " update TBA001M set C872='A'"
                ' No WHERE clause, so every TBA001M row gets 'A'.
                DB.objCmd.CommandText = Str
                DB.objCmd.ExecuteNonQuery()
            End If
        Else
            ' Same two probes and conditional update as the SQL Server branch.
            Str = " select Top 1 A01 from TBB009 "
            DB.objCmd.CommandText = Str
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(TBB009_DT)

            Str = " select Top 1 A01 from TBB009L "
            DB.objCmd.CommandText = Str
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(TBB009L_DT)

            If TBB009_DT.Rows.Count <= 0 And TBB009L_DT.Rows.Count <= 0 Then
                '進銷存資料(TBB009、TBB009L)無資料時，參考欄位3(C872)為"A"
                Str = " update TBA001M set C872='A'"
                DB.objCmd.CommandText = Str
                DB.objCmd.ExecuteNonQuery()
            End If
        End If

        '更新結構編號
        objSql.Clear()
        objSql.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = objSql.ToString
        DB.objCmd.ExecuteNonQuery()
        objSql.Clear()

        PcnMinDBNo = bycNo '製作結構編號
    End Sub

    ''' <summary>
    ''' Hands its work to fun_Update.SubTBA003NameUpdate with the same DB on either engine, then
    ''' records the step number.
    ''' </summary>
    Private Sub Update10628(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim objSql As New Text.StringBuilder

        objSql.Clear() '清空全部寫入資料
        If PubDBType = "MSSQL" Then
            ' Runs before the stamp, so an exception here leaves TBA021.C06 at its old value.
            fun_Update.SubTBA003NameUpdate(DB)
        Else
            fun_Update.SubTBA003NameUpdate(DB)
        End If
        '更新結構編號
        objSql.Clear()
        objSql.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = objSql.ToString
        DB.objCmd.ExecuteNonQuery()
        objSql.Clear()

        PcnMinDBNo = bycNo '製作結構編號
    End Sub
    ''' <summary>
    ''' Creates TBA001USER with a four-part key A01 to A04 and forty further columns. C9001 to C9010
    ''' are single characters, C9011 to C9020 are numbers, and C9021 to C9040 are text of up to 100
    ''' characters.
    ''' </summary>
    Private Sub Update10629(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim objSql As New Text.StringBuilder
        '1.新增TBA001USER一個資料檔。
        Dim Str As String = ""

        objSql.Clear() '清空全部寫入資料
        If PubDBType = "MSSQL" Then
            '1.新增TBA001USER一個資料檔。
            Str = " Create Table TBA001USER "
            ' The four key columns carry no Null clause; as primary key members, they must hold a
            ' value in every row.
            Str = Str & " (A01 varchar (50 ),"
            Str = Str & " A02 nvarchar (200),"
            Str = Str & " A03 nvarchar (100),"
            Str = Str & " A04 nvarchar (100),"
            Str = Str & " C9001 char (1) Null,"
            Str = Str & " C9002 char (1) Null,"
            Str = Str & " C9003 char (1) Null,"
            Str = Str & " C9004 char (1) Null,"
            Str = Str & " C9005 char (1) Null,"
            Str = Str & " C9006 char (1) Null,"
            Str = Str & " C9007 char (1) Null,"
            Str = Str & " C9008 char (1) Null,"
            Str = Str & " C9009 char (1) Null,"
            Str = Str & " C9010 char (1) Null,"
            Str = Str & " C9011 decimal (16,4) Null,"
            Str = Str & " C9012 decimal (16,4) Null,"
            Str = Str & " C9013 decimal (16,4) Null,"
            Str = Str & " C9014 decimal (16,4) Null,"
            Str = Str & " C9015 decimal (16,4) Null,"
            Str = Str & " C9016 decimal (16,4) Null,"
            Str = Str & " C9017 decimal (16,4) Null,"
            Str = Str & " C9018 decimal (16,4) Null,"
            Str = Str & " C9019 decimal (16,4) Null,"
            Str = Str & " C9020 decimal (16,4) Null,"
            Str = Str & " C9021 nvarchar (100) Null,"
            Str = Str & " C9022 nvarchar (100) Null,"
            Str = Str & " C9023 nvarchar (100) Null,"
            Str = Str & " C9024 nvarchar (100) Null,"
            Str = Str & " C9025 nvarchar (100) Null,"
            Str = Str & " C9026 nvarchar (100) Null,"
            Str = Str & " C9027 nvarchar (100) Null,"
            Str = Str & " C9028 nvarchar (100) Null,"
            Str = Str & " C9029 nvarchar (100) Null,"
            Str = Str & " C9030 nvarchar (100) Null,"
            Str = Str & " C9031 nvarchar (100) Null,"
            Str = Str & " C9032 nvarchar (100) Null,"
            Str = Str & " C9033 nvarchar (100) Null,"
            Str = Str & " C9034 nvarchar (100) Null,"
            Str = Str & " C9035 nvarchar (100) Null,"
            Str = Str & " C9036 nvarchar (100) Null,"
            Str = Str & " C9037 nvarchar (100) Null,"
            Str = Str & " C9038 nvarchar (100) Null,"
            Str = Str & " C9039 nvarchar (100) Null,"
            Str = Str & " C9040 nvarchar (100) Null,"
            ' Each row needs a distinct combination of A01 to A04, so the same A01 may repeat with
            ' different A02 to A04 values.
            Str = Str & " PRIMARY KEY  (A01,A02,A03,A04))"
            objSql.AppendLine(Str)
        Else
            '1.新增TBA001USER一個資料檔。
            Str = " Create Table TBA001USER "
            Str = Str & " (A01 varchar (50 ),"
            Str = Str & " A02 varchar (200),"
            Str = Str & " A03 varchar (100),"
            Str = Str & " A04 varchar (100),"
            Str = Str & " C9001 char (1) Null,"
            Str = Str & " C9002 char (1) Null,"
            Str = Str & " C9003 char (1) Null,"
            Str = Str & " C9004 char (1) Null,"
            Str = Str & " C9005 char (1) Null,"
            Str = Str & " C9006 char (1) Null,"
            Str = Str & " C9007 char (1) Null,"
            Str = Str & " C9008 char (1) Null,"
            Str = Str & " C9009 char (1) Null,"
            Str = Str & " C9010 char (1) Null,"
            ' The numeric columns are double on this engine instead of decimal(16,4).
            Str = Str & " C9011 double Null,"
            Str = Str & " C9012 double Null,"
            Str = Str & " C9013 double Null,"
            Str = Str & " C9014 double Null,"
            Str = Str & " C9015 double Null,"
            Str = Str & " C9016 double Null,"
            Str = Str & " C9017 double Null,"
            Str = Str & " C9018 double Null,"
            Str = Str & " C9019 double Null,"
            Str = Str & " C9020 double Null,"
            Str = Str & " C9021 varchar (100) Null,"
            Str = Str & " C9022 varchar (100) Null,"
            Str = Str & " C9023 varchar (100) Null,"
            Str = Str & " C9024 varchar (100) Null,"
            Str = Str & " C9025 varchar (100) Null,"
            Str = Str & " C9026 varchar (100) Null,"
            Str = Str & " C9027 varchar (100) Null,"
            Str = Str & " C9028 varchar (100) Null,"
            Str = Str & " C9029 varchar (100) Null,"
            Str = Str & " C9030 varchar (100) Null,"
            Str = Str & " C9031 varchar (100) Null,"
            Str = Str & " C9032 varchar (100) Null,"
            Str = Str & " C9033 varchar (100) Null,"
            Str = Str & " C9034 varchar (100) Null,"
            Str = Str & " C9035 varchar (100) Null,"
            Str = Str & " C9036 varchar (100) Null,"
            Str = Str & " C9037 varchar (100) Null,"
            Str = Str & " C9038 varchar (100) Null,"
            Str = Str & " C9039 varchar (100) Null,"
            Str = Str & " C9040 varchar (100) Null,"
            Str = Str & " PRIMARY KEY  (A01,A02,A03,A04))"
            objSql.AppendLine(Str)
        End If

        Dim AC_sqlarry() As String = objSql.ToString.Split(vbCrLf)

        For K0 As Integer = 0 To UBound(AC_sqlarry) - 1
            DB.objCmd.CommandText = AC_sqlarry(K0)
            DB.objCmd.ExecuteNonQuery()
        Next
        objSql.Clear()
        '更新結構編號
        objSql.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = objSql.ToString
        DB.objCmd.ExecuteNonQuery()
        objSql.Clear()
        PcnMinDBNo = bycNo '製作結構編號
    End Sub
    ''' <summary>
    ''' Widens TBC001.C01 and C05 to 255 characters with ALTER COLUMN: nvarchar on SQL Server, char
    ''' on the other engine. Both columns stay nullable.
    ''' </summary>
    Private Sub Update10631(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim objSql As New Text.StringBuilder
        '1.TBC001的資料欄位(C01、C05)長度改為(255)

        objSql.Clear() '清空全部寫入資料
        If PubDBType = "MSSQL" Then
            '1.TBC001的資料欄位(C01、C05)長度改為(255)
            objSql.AppendLine("ALTER TABLE TBC001 ALTER COLUMN C01 nvarchar(255) null")
            objSql.AppendLine("ALTER TABLE TBC001 ALTER COLUMN C05 nvarchar(255) null")
        Else
            ' char(255) is fixed-length, so stored values are padded to 255 characters, unlike the
            ' nvarchar columns on SQL Server.
            objSql.AppendLine(" ALTER TABLE TBC001 ALTER COLUMN C01 char(255) Null")
            objSql.AppendLine(" ALTER TABLE TBC001 ALTER COLUMN C05 char(255) Null")
        End If

        Dim AC_sqlarry() As String = objSql.ToString.Split(vbCrLf)

        For K0 As Integer = 0 To UBound(AC_sqlarry) - 1
            DB.objCmd.CommandText = AC_sqlarry(K0)
            DB.objCmd.ExecuteNonQuery()
        Next
        objSql.Clear()
        '更新結構編號
        objSql.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = objSql.ToString
        DB.objCmd.ExecuteNonQuery()
        objSql.Clear()
        PcnMinDBNo = bycNo '製作結構編號
    End Sub
    ''' <summary>
    ''' Creates T028C keyed on C01 and T020C keyed on the pair C01, C12. The two CREATE statements
    ''' go into the buffer on separate lines, so the loop runs them as two commands, T028C first.
    ''' </summary>
    Private Sub Update10633(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim objSql As New Text.StringBuilder
        '1.新增兩個資料檔T028C、T020C 

        Dim Str As String = ""

        objSql.Clear() '清空全部寫入資料
        If PubDBType = "MSSQL" Then
            '/*新增兩個資料檔T028C、T020C */
            objSql.Clear()
            Str = " Create Table T028C"
            Str = Str & " (C01 int,"
            Str = Str & " C02 nvarchar (50) Null,"
            Str = Str & " C03 nchar (5) Null,"
            Str = Str & " PRIMARY KEY  (C01))"
            objSql.AppendLine(Str)
            Str = " Create Table T020C"
            Str = Str & " (C01 nchar (26),"
            Str = Str & " C02 nvarchar (50) Null,"
            Str = Str & " C03 nvarchar (50) Null,"
            Str = Str & " C04 int Null,"
            Str = Str & " C05 int Null,"
            Str = Str & " C06 nchar (1) Null,"
            Str = Str & " C07 int Null,"
            Str = Str & " C08 nvarchar (255) Null,"
            Str = Str & " C09 nchar (1) Null,"
            Str = Str & " C10 nvarchar (50) Null,"
            Str = Str & " C11 nchar (12) Null,"
            ' C12 forms the key together with C01, so rows are told apart by the pair: two rows
            ' may share C01 as long as their C12 differs.
            Str = Str & " C12 int ,"
            Str = Str & " PRIMARY KEY  (C01,C12))"
            objSql.AppendLine(Str)
        Else
            objSql.Clear()
            Str = " Create Table T028C"
            Str = Str & " (C01 int,"
            Str = Str & " C02 varchar (50) Null,"
            Str = Str & " C03 char (5) Null,"
            Str = Str & " PRIMARY KEY  (C01))"
            objSql.AppendLine(Str)
            Str = " Create Table T020C"
            Str = Str & " (C01 char (26),"
            Str = Str & " C02 varchar (50) Null,"
            Str = Str & " C03 varchar (50) Null,"
            Str = Str & " C04 int Null,"
            Str = Str & " C05 int Null,"
            Str = Str & " C06 char (1) Null,"
            Str = Str & " C07 int Null,"
            Str = Str & " C08 varchar(255) Null,"
            Str = Str & " C09 char (1) Null,"
            Str = Str & " C10 varchar (50) Null,"
            Str = Str & " C11 char (12) Null,"
            Str = Str & " C12 int Null,"
            Str = Str & " PRIMARY KEY  (C01,C12))"
            objSql.AppendLine(Str)
        End If

        ' Two appended lines give two statements to execute; a failure creating T020C happens
        ' after T028C already exists.
        Dim AC_sqlarry() As String = objSql.ToString.Split(vbCrLf)

        For K0 As Integer = 0 To UBound(AC_sqlarry) - 1
            DB.objCmd.CommandText = AC_sqlarry(K0)
            DB.objCmd.ExecuteNonQuery()
        Next
        objSql.Clear()
        '更新結構編號
        objSql.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = objSql.ToString
        DB.objCmd.ExecuteNonQuery()
        objSql.Clear()
        PcnMinDBNo = bycNo '製作結構編號
    End Sub
    ''' <summary>
    ''' Drops TBA001USER and creates it again with an extra key column A05, so the key becomes A01
    ''' to A05. Any rows in the old table are lost. These statements are executed directly rather
    ''' than through the buffer.
    ''' </summary>
    Private Sub Update10638(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim objSql As New Text.StringBuilder
        '1.刪除一個空白的資料檔(TBA001USER)再重新新增

        Dim Str As String = ""

        objSql.Clear() '清空全部寫入資料
        If PubDBType = "MSSQL" Then
            '1.刪除一個空白的資料檔(TBA001USER)再重新新增
            Str = " drop table TBA001USER"
            ' The drop must run first because the new table reuses the name. If the drop fails,
            ' for example because the table is missing, the exception ends the routine before the
            ' create runs.
            DB.objCmd.CommandText = Str
            DB.objCmd.ExecuteNonQuery()

            Str = " Create Table TBA001USER "
            Str = Str & " (A01 varchar (50),"
            Str = Str & " A02 nvarchar (200),"
            Str = Str & " A03 nvarchar (100),"
            Str = Str & " A04 nvarchar (100),"
            ' A05 joins the key and, like A01 to A04, has no Null clause.
            Str = Str & " A05 nchar (5),"
            Str = Str & " C9001 char (1) Null,"
            Str = Str & " C9002 char (1) Null,"
            Str = Str & " C9003 char (1) Null,"
            Str = Str & " C9004 char (1) Null,"
            Str = Str & " C9005 char (1) Null,"
            Str = Str & " C9006 char (1) Null,"
            Str = Str & " C9007 char (1) Null,"
            Str = Str & " C9008 char (1) Null,"
            Str = Str & " C9009 char (1) Null,"
            Str = Str & " C9010 char (1) Null,"
            Str = Str & " C9011 decimal (16,4) Null,"
            Str = Str & " C9012 decimal (16,4) Null,"
            Str = Str & " C9013 decimal (16,4) Null,"
            Str = Str & " C9014 decimal (16,4) Null,"
            Str = Str & " C9015 decimal (16,4) Null,"
            Str = Str & " C9016 decimal (16,4) Null,"
            Str = Str & " C9017 decimal (16,4) Null,"
            Str = Str & " C9018 decimal (16,4) Null,"
            Str = Str & " C9019 decimal (16,4) Null,"
            Str = Str & " C9020 decimal (16,4) Null,"
            Str = Str & " C9021 nvarchar (100) Null,"
            Str = Str & " C9022 nvarchar (100) Null,"
            Str = Str & " C9023 nvarchar (100) Null,"
            Str = Str & " C9024 nvarchar (100) Null,"
            Str = Str & " C9025 nvarchar (100) Null,"
            Str = Str & " C9026 nvarchar (100) Null,"
            Str = Str & " C9027 nvarchar (100) Null,"
            Str = Str & " C9028 nvarchar (100) Null,"
            Str = Str & " C9029 nvarchar (100) Null,"
            Str = Str & " C9030 nvarchar (100) Null,"
            Str = Str & " C9031 nvarchar (100) Null,"
            Str = Str & " C9032 nvarchar (100) Null,"
            Str = Str & " C9033 nvarchar (100) Null,"
            Str = Str & " C9034 nvarchar (100) Null,"
            Str = Str & " C9035 nvarchar (100) Null,"
            Str = Str & " C9036 nvarchar (100) Null,"
            Str = Str & " C9037 nvarchar (100) Null,"
            Str = Str & " C9038 nvarchar (100) Null,"
            Str = Str & " C9039 nvarchar (100) Null,"
            Str = Str & " C9040 nvarchar (100) Null,"
            ' With a five-column key, rows that differ only in A05 can now coexist.
            Str = Str & " PRIMARY KEY  (A01,A02,A03,A04,A05))"
            DB.objCmd.CommandText = Str
            DB.objCmd.ExecuteNonQuery()
        Else
            '1.刪除一個空白的資料檔(TBA001USER)再重新新增
            Str = " drop table TBA001USER"
            DB.objCmd.CommandText = Str
            DB.objCmd.ExecuteNonQuery()

            Str = " Create Table TBA001USER "
            Str = Str & " (A01 varchar (50),"
            Str = Str & " A02 varchar (200),"
            Str = Str & " A03 varchar (100),"
            Str = Str & " A04 varchar (100),"
            Str = Str & " A05 char (5),"
            Str = Str & " C9001 char (1) Null,"
            Str = Str & " C9002 char (1) Null,"
            Str = Str & " C9003 char (1) Null,"
            Str = Str & " C9004 char (1) Null,"
            Str = Str & " C9005 char (1) Null,"
            Str = Str & " C9006 char (1) Null,"
            Str = Str & " C9007 char (1) Null,"
            Str = Str & " C9008 char (1) Null,"
            Str = Str & " C9009 char (1) Null,"
            Str = Str & " C9010 char (1) Null,"
            Str = Str & " C9011 double Null,"
            Str = Str & " C9012 double Null,"
            Str = Str & " C9013 double Null,"
            Str = Str & " C9014 double Null,"
            Str = Str & " C9015 double Null,"
            Str = Str & " C9016 double Null,"
            Str = Str & " C9017 double Null,"
            Str = Str & " C9018 double Null,"
            Str = Str & " C9019 double Null,"
            Str = Str & " C9020 double Null,"
            Str = Str & " C9021 varchar (100) Null,"
            Str = Str & " C9022 varchar (100) Null,"
            Str = Str & " C9023 varchar (100) Null,"
            Str = Str & " C9024 varchar (100) Null,"
            Str = Str & " C9025 varchar (100) Null,"
            Str = Str & " C9026 varchar (100) Null,"
            Str = Str & " C9027 varchar (100) Null,"
            Str = Str & " C9028 varchar (100) Null,"
            Str = Str & " C9029 varchar (100) Null,"
            Str = Str & " C9030 varchar (100) Null,"
            Str = Str & " C9031 varchar (100) Null,"
            Str = Str & " C9032 varchar (100) Null,"
            Str = Str & " C9033 varchar (100) Null,"
            Str = Str & " C9034 varchar (100) Null,"
            Str = Str & " C9035 varchar (100) Null,"
            Str = Str & " C9036 varchar (100) Null,"
            Str = Str & " C9037 varchar (100) Null,"
            Str = Str & " C9038 varchar (100) Null,"
            Str = Str & " C9039 varchar (100) Null,"
            Str = Str & " C9040 varchar (100) Null,"
            Str = Str & " PRIMARY KEY  (A01,A02,A03,A04,A05))"
            DB.objCmd.CommandText = Str
            DB.objCmd.ExecuteNonQuery()

        End If
        objSql.Clear()
        '更新結構編號
        objSql.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = objSql.ToString
        DB.objCmd.ExecuteNonQuery()
        objSql.Clear()
        PcnMinDBNo = bycNo '製作結構編號
    End Sub
    ''' <summary>
    ''' Rebuilds TBB014S from TBB014. All existing TBB014S rows are deleted, then one row is
    ''' inserted for each TBB014 row whose C12 is non-zero.
    ''' </summary>
    Private Sub Update10639(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim objSql As New Text.StringBuilder
        '1.由TBB014重新產生TBB014S的資料
        Dim Str As String = ""

        objSql.Clear() '清空全部寫入資料

        If PubDBType = "MSSQL" Then
            Str = "delete from TBB014S"
            DB.objCmd.CommandText = Str
            ' Deleting first means rerunning the step does not leave older rows beside the
            ' regenerated ones. Any TBB014S row with no matching source row is gone afterwards.
            DB.objCmd.ExecuteNonQuery()

            Str = " insert into TBB014S (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10) "
            ' Each source row supplies its A01, and its C12 twice (as C02 and C06). The other
            ' columns are constants: A02 'A', A03 1, C01 '5202', C03 'NTD', C04 1, C05 0, C07 0,
            ' and empty C08 to C10.
            Str = Str & " select A01 as A01,'A' as A02,1 as A03"
            Str = Str & " ,'5202' as C01,C12 as C02"
            Str = Str & " ,'NTD' as C03,1 as C04,0 as C05,C12 as C06"
            ' Worked case: a TBB014 row with C12 = 350 yields a TBB014S row with C02 = C06 = 350.
            ' A row with C12 = 0 yields nothing, and so does a row whose C12 is NULL, because NULL
            ' <> 0 is not true.
            Str = Str & " ,0 as C07,'' as C08,'' as C09,'' as C10 from TBB014 where C12<>0"
            DB.objCmd.CommandText = Str
            DB.objCmd.ExecuteNonQuery()
        Else
            ' Same delete and insert as the SQL Server branch.
            Str = "delete from TBB014S"
            DB.objCmd.CommandText = Str
            DB.objCmd.ExecuteNonQuery()

            Str = " insert into TBB014S (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10) "
            Str = Str & " select A01 as A01,'A' as A02,1 as A03"
            Str = Str & " ,'5202' as C01,C12 as C02"
            Str = Str & " ,'NTD' as C03,1 as C04,0 as C05,C12 as C06"
            Str = Str & " ,0 as C07,'' as C08,'' as C09,'' as C10 from TBB014 where C12<>0"
            DB.objCmd.CommandText = Str
            DB.objCmd.ExecuteNonQuery()
        End If

        '更新結構編號
        objSql.Clear()
        objSql.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        ' Reached only after both the delete and the insert have succeeded.
        DB.objCmd.CommandText = objSql.ToString
        DB.objCmd.ExecuteNonQuery()
        objSql.Clear()

        PcnMinDBNo = bycNo '製作結構編號
    End Sub

End Module
