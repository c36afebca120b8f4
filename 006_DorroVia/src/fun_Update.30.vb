' Database schema upgrade steps, one per version number, each shown to the user on frmLogImage
' while it runs. Each step clears the shared sb builder and queues DDL and data statements chosen
' by PubDBType: nchar, nvarchar and decimal(16,2) for "MSSQL", and char, varchar and double
' otherwise. It then executes the queued statements one by one through DB.objCmd. Once they all
' succeed, it writes the version number into TBA021.C06 and copies it to PcnMinDBNo. The steps
' depend on running in ascending order, because 10425 and 10426 drop TBB023L, which 10424 creates.
Imports EZTSlogic

Partial Module fun_Update

#Region "10421新增80GP票據接口"
    ''' <summary>
    ''' Version 10421 calls UpdateInsetTBA012 for two account codes with their descriptions, clears
    ''' C18 on TBA002 rows whose C04 is 'Y', and creates TBA002WH keyed by (A01,A02).
    ''' </summary>
    Private Sub Update10421(ByRef DB As ClassDB, ByVal bycNo As String)
        ' Refresh repaints the form at once, so the message shows before the statements below keep
        ' the thread busy.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        ' sb is shared module-level state. Clearing it first drops leftover text, so only this
        ' step's statements get split and executed.
        sb.Clear()

        ' Only the exact string "MSSQL" takes the first branch. Any other value, including an
        ' empty one, uses the Case Else column types.
        Select Case PubDBType
            Case "MSSQL"
                UpdateInsetTBA012(DB, PuCodeAc7418, "產品出庫營業費用")
                UpdateInsetTBA012(DB, PuCodeAc7417, "據點販售被抽費用")
                sb.AppendLine("Update TBA002 set C18='' where C04='Y' ")

                ' The DDL is built as one string with no line breaks, so AppendLine adds it as a
                ' single statement that the split below keeps whole.
                Dim sql As String = " Create Table TBA002WH"
                sql = sql & " (A01 nchar (19),"
                sql = sql & " A02 nchar(5),"
                sql = sql & " C01 char (1) Null,"
                sql = sql & " C02 char (1) Null,"
                sql = sql & " C03 nvarchar(50) Null,"
                sql = sql & " C04 int Null,"
                sql = sql & " C05 decimal(16,2) Null,"
                sql = sql & " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(sql)
            Case Else
                UpdateInsetTBA012(DB, PuCodeAc7418, "產品出庫營業費用")
                UpdateInsetTBA012(DB, PuCodeAc7417, "據點販售被抽費用")
                sb.AppendLine("Update TBA002 set C18='' where C04='Y' ")

                Dim sql As String = " Create Table TBA002WH"
                sql = sql & " (A01 char (19),"
                sql = sql & " A02 char(5),"
                sql = sql & " C01 char (1) Null,"
                sql = sql & " C02 char (1) Null,"
                sql = sql & " C03 varchar(50) Null,"
                sql = sql & " C04 int Null,"
                ' Outside MSSQL, double replaces decimal(16,2), and A01/A02/C03 use char/varchar
                ' instead of nchar/nvarchar.
                sql = sql & " C05 double Null,"
                sql = sql & " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(sql)
        End Select

        ' AppendLine ends every statement with a line break, so the split leaves one trailing
        ' piece after the last break. For example, two queued statements give three pieces, with
        ' UBound 2.
        Dim aryStr() As String = sb.ToString.Split(vbCrLf)

        ' The loop stops one short of UBound to skip that trailing piece. With UBound 2 it runs
        ' indexes 0 and 1. There is no Try here, so a failing statement throws. Statements already
        ' run stay applied, and the version below is not recorded.
        For d1 As Integer = 0 To UBound(aryStr) - 1
            DB.objCmd.CommandText = aryStr(d1)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()

        ' There is no WHERE clause, so every row of TBA021 gets C06 set to the version. Replace
        ' doubles any single quote, so 10'21 becomes '10''21' and the literal stays closed.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        ' This runs as one command, apart from the split batch above.
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' PcnMinDBNo changes only after the database has stored the same version, so the in-memory
        ' value never runs ahead of TBA021.
        PcnMinDBNo = bycNo
    End Sub
#End Region


#Region "10424外送接口"
    ''' <summary>
    ''' Version 10424 creates TBB022L keyed by (A01,A02) and TBB023L keyed by (A02,A03).
    ''' </summary>
    Private Sub Update10424(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()

        Select Case PubDBType
            Case "MSSQL"
                Dim sql As String = " Create Table TBB022L"
                sql = sql & " (A01 char (12 ),"
                sql = sql & " A02 char (5),"
                sql = sql & " C01 char (10) Null,"
                sql = sql & " C02 nchar (14) Null,"
                sql = sql & " C05 nvarchar (255) Null,"
                sql = sql & " C06 nchar (1) Null,"
                sql = sql & " C07 decimal (16,2) Null,"
                sql = sql & " C08 nchar (12) Null,"
                sql = sql & " C09 nchar (5) Null,"
                sql = sql & " C10 int Null,"
                sql = sql & " C11 nvarchar (255) Null,"
                sql = sql & " C12 char (1) Null,"
                sql = sql & " C13 nvarchar (255) Null,"
                sql = sql & " C14 decimal (16,2) Null,"
                sql = sql & " C15 decimal (16,2) Null,"
                sql = sql & " C16 varchar (20) Null,"
                sql = sql & " C17 varchar (20) Null,"
                sql = sql & " C18 char (19) Null,"
                sql = sql & " C19 char (19) Null,"
                sql = sql & " C20 char (12) Null,"
                sql = sql & " C21 char (12) Null,"
                sql = sql & " C22 char (3) Null,"
                sql = sql & " C23 nvarchar (255) Null,"
                sql = sql & " C24 int Null,"
                sql = sql & " C25 decimal (16,2) Null,"
                sql = sql & " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(sql)

                ' sql is reused for the second table because the first statement has already been
                ' copied into sb.
                sql = " Create Table TBB023L"
                sql = sql & " (A02 char (5 ),"
                sql = sql & " A03 int,"
                sql = sql & " C01 nchar (26) Null,"
                sql = sql & " C02 nchar (2) Null,"
                sql = sql & " C03 decimal (16,2) Null,"
                sql = sql & " C04 decimal (16,2) Null,"
                sql = sql & " C05 decimal (16,2) Null,"
                sql = sql & " C06 decimal (16,2) Null,"
                sql = sql & " C07 nvarchar (255) Null,"
                sql = sql & " C08 nvarchar (255) Null,"
                sql = sql & " C09 decimal (16,2) Null,"
                sql = sql & " PRIMARY KEY  (A02,A03))"
                sb.AppendLine(sql)

            Case Else

                Dim sql As String = " Create Table TBB022L"
                sql = sql & " (A01 char (12 ),"
                sql = sql & " A02 char (5),"
                sql = sql & " C01 char (10) Null,"
                sql = sql & " C02 char (14) Null,"
                sql = sql & " C05 varchar (255) Null,"
                sql = sql & " C06 char (1) Null,"
                sql = sql & " C07 double Null,"
                sql = sql & " C08 char (12) Null,"
                sql = sql & " C09 char (5) Null,"
                sql = sql & " C10 int Null,"
                sql = sql & " C11 varchar (255) Null,"
                sql = sql & " C12 char (1) Null,"
                sql = sql & " C13 varchar (255) Null,"
                sql = sql & " C14 double Null,"
                sql = sql & " C15 double Null,"
                sql = sql & " C16 varchar (20) Null,"
                sql = sql & " C17 varchar (20) Null,"
                sql = sql & " C18 char (19) Null,"
                sql = sql & " C19 char (19) Null,"
                sql = sql & " C20 char (12) Null,"
                sql = sql & " C21 char (12) Null,"
                sql = sql & " C22 char (3) Null,"
                sql = sql & " C23 varchar (255) Null,"
                sql = sql & " C24 int Null,"
                sql = sql & " C25 double Null,"
                sql = sql & " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(sql)

                ' Same TBB023L layout as the MSSQL branch, with char/varchar/double in place of
                ' nchar/nvarchar/decimal.
                sql = " Create Table TBB023L"
                sql = sql & " (A02 char (5 ),"
                sql = sql & " A03 int,"
                sql = sql & " C01 char (26) Null,"
                sql = sql & " C02 char (2) Null,"
                sql = sql & " C03 double Null,"
                sql = sql & " C04 double Null,"
                sql = sql & " C05 double Null,"
                sql = sql & " C06 double Null,"
                sql = sql & " C07 varchar (255) Null,"
                sql = sql & " C08 varchar (255) Null,"
                sql = sql & " C09 double Null,"
                sql = sql & " PRIMARY KEY  (A02,A03))"
                sb.AppendLine(sql)
        End Select

        ' The two CREATE statements give three pieces here, and the loop executes the first two.
        Dim aryStr() As String = sb.ToString.Split(vbCrLf)

        For d1 As Integer = 0 To UBound(aryStr) - 1
            DB.objCmd.CommandText = aryStr(d1)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()

        ' Records 10424 as the current version only after both tables exist.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region

#Region "10425外送接口"
    ''' <summary>
    ''' Version 10425 drops TBB023L and recreates it with A01 char(12) added at the front. The
    ''' primary key stays (A02,A03). The drop discards any rows already stored, and it expects the
    ''' table that Update10424 created.
    ''' </summary>
    Private Sub Update10425(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()

        Select Case PubDBType
            Case "MSSQL"

                ' The DROP is queued before the CREATE, so it executes first in split order.
                ' Otherwise the CREATE would collide with the existing table.
                Dim sql As String = " Drop Table TBB023L"
                sb.AppendLine(sql)

                sql = " Create Table TBB023L"
                sql = sql & " (A01 char (12),"
                sql = sql & " A02 char (5),"
                sql = sql & " A03 int,"
                sql = sql & " C01 nchar (26) Null,"
                sql = sql & " C02 nchar (2) Null,"
                sql = sql & " C03 decimal (16,2) Null,"
                sql = sql & " C04 decimal (16,2) Null,"
                sql = sql & " C05 decimal (16,2) Null,"
                sql = sql & " C06 decimal (16,2) Null,"
                sql = sql & " C07 nvarchar (255) Null,"
                sql = sql & " C08 nvarchar (255) Null,"
                sql = sql & " C09 decimal (16,2) Null,"
                sql = sql & " PRIMARY KEY  (A02,A03))"
                sb.AppendLine(sql)
            Case Else
                ' Same drop-then-create sequence as the MSSQL branch, using the Case Else column
                ' types.
                Dim sql As String = " Drop Table TBB023L"
                sb.AppendLine(sql)

                sql = " Create Table TBB023L"
                sql = sql & " (A01 char (12),"
                sql = sql & " A02 char (5),"
                sql = sql & " A03 int,"
                sql = sql & " C01 char (26) Null,"
                sql = sql & " C02 char (2) Null,"
                sql = sql & " C03 double Null,"
                sql = sql & " C04 double Null,"
                sql = sql & " C05 double Null,"
                sql = sql & " C06 double Null,"
                sql = sql & " C07 varchar (255) Null,"
                sql = sql & " C08 varchar (255) Null,"
                sql = sql & " C09 double Null,"
                sql = sql & " PRIMARY KEY  (A02,A03))"
                sb.AppendLine(sql)
        End Select

        Dim aryStr() As String = sb.ToString.Split(vbCrLf)

        For d1 As Integer = 0 To UBound(aryStr) - 1
            DB.objCmd.CommandText = aryStr(d1)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()

        ' Stores 10425 only after the rebuilt TBB023L is in place.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region

#Region "10426外送接口"
    ''' <summary>
    ''' Version 10426 rebuilds TBB023L again, adding C10, C11 and C12 and widening the key to
    ''' (A01,A02,A03). It also fills two TBA001WH columns from existing ones.
    ''' </summary>
    Private Sub Update10426(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()

        Select Case PubDBType
            Case "MSSQL"

                ' Dropping again discards whatever rows the 10425 layout held, because the new
                ' table starts empty.
                Dim sql As String = " Drop Table TBB023L"
                sb.AppendLine(sql)

                sql = " Create Table TBB023L"
                sql = sql & " (A01 char (12),"
                sql = sql & " A02 char (5),"
                sql = sql & " A03 int,"
                sql = sql & " C01 nchar (26) Null,"
                sql = sql & " C02 nchar (2) Null,"
                sql = sql & " C03 decimal (16,2) Null,"
                sql = sql & " C04 decimal (16,2) Null,"
                sql = sql & " C05 decimal (16,2) Null,"
                sql = sql & " C06 decimal (16,2) Null,"
                sql = sql & " C07 nvarchar (255) Null,"
                sql = sql & " C08 nvarchar (255) Null,"
                sql = sql & " C09 decimal (16,2) Null,"
                sql = sql & " C10 char (12) Null,"
                sql = sql & " C11 char (12) Null,"
                sql = sql & " C12 char (1) Null,"
                sql = sql & " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(sql)

                ' Only the MSSQL branch widens TBA007.C34 to nvarchar(255). The Case Else branch
                ' queues no ALTER.
                sb.AppendLine("ALTER TABLE TBA007 ALTER COLUMN C34 nvarchar(255) Null")
                ' There is no WHERE clause, so every TBA001WH row has C247 and C250 overwritten
                ' with its own C04 and C05.
                sb.AppendLine("Update TBA001WH set C247=C04,C250=C05")
            Case Else
                Dim sql As String = " Drop Table TBB023L"
                sb.AppendLine(sql)

                sql = " Create Table TBB023L"
                sql = sql & " (A01 char (12),"
                sql = sql & " A02 char (5),"
                sql = sql & " A03 int,"
                sql = sql & " C01 char (26) Null,"
                sql = sql & " C02 char (2) Null,"
                sql = sql & " C03 double Null,"
                sql = sql & " C04 double Null,"
                sql = sql & " C05 double Null,"
                sql = sql & " C06 double Null,"
                sql = sql & " C07 varchar (255) Null,"
                sql = sql & " C08 varchar (255) Null,"
                sql = sql & " C09 double Null,"
                sql = sql & " C10 char (12) Null,"
                sql = sql & " C11 char (12) Null,"
                sql = sql & " C12 char (1) Null,"
                sql = sql & " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(sql)

                ' The Case Else branch queues three statements here, while the MSSQL branch queues
                ' four.
                sb.AppendLine("Update TBA001WH set C247=C04,C250=C05")
        End Select

        ' With MSSQL the split gives five pieces (UBound 4), and indexes 0 to 3 execute. Otherwise
        ' it gives four pieces, and indexes 0 to 2 execute.
        Dim aryStr() As String = sb.ToString.Split(vbCrLf)

        For d1 As Integer = 0 To UBound(aryStr) - 1
            DB.objCmd.CommandText = aryStr(d1)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()

        ' As in the earlier steps, the version is written only after every queued statement has
        ' succeeded.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' The next upgrade check sees 10426 as the current version.
        PcnMinDBNo = bycNo
    End Sub
#End Region


End Module
