' Upgrades the database schema one version step at a time. Each private Sub shows a progress
' message naming the target version and queues DDL and data statements in the shared builder sb.
' It then runs those statements one by one through DB.objCmd, writes the version into TBA021.C06
' and copies it to PcnMinDBNo. PubDBType picks the column types: "MSSQL" gets nchar, nvarchar and
' decimal(16,2), and any other value gets char, varchar, double or note. Later steps assume
' earlier ones have run; Update10404 drops the tables Update10403 creates, and Update10405 drops
' TBA119 again. A statement that throws ends its step before the version is stamped.
Partial Module fun_Update
    ''' <summary>更新檔
    ''' </summary>
    ''' <param name="DB">資料庫</param>
    ''' <param name="bycNo">資料庫版本</param>
    Private Sub Update10403(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '新增廠送維護
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        ' Refresh repaints the label at once, because the commands below run synchronously and the
        ' new text would otherwise not appear until they finish.
        frmLogImage.Refresh()
        ' sb is shared by every step, so it is emptied first; text left over from an earlier use
        ' would otherwise be split and executed as SQL here.
        sb.Clear()
        Dim aryCmd() As String
        Dim SQL As String
        ' Only the exact string "MSSQL" takes the first branch; any other PubDBType value,
        ' including an empty one, falls to Case Else.
        Select Case PubDBType
            Case "MSSQL"
                ' TBA118 is keyed on the pair (A01, A02), so inserting a second row with the same
                ' pair fails.
                SQL = " Create Table TBA118"
                SQL &= " (A01 char (5),"
                SQL &= " A02 nchar (5),"
                SQL &= " C01 nvarchar (255) Null,"
                SQL &= " C02 char (1) Null,"
                SQL &= " C03 char (1) Null,"
                SQL &= " C04 int Null,"
                SQL &= " C05 decimal (16,2) Null,"
                SQL &= " PRIMARY KEY  (A01,A02))"
                ' Each statement is built as a single line with no embedded breaks, because the
                ' buffer is later split on line breaks and each piece runs as a separate command.
                sb.AppendLine(SQL)

                ' TBA119 adds A03 to the key, so one (A01, A02) pair can hold many rows told apart
                ' by a 3-character A03.
                SQL = " Create Table TBA119"
                SQL &= " (A01 char (5),"
                SQL &= " A02 nchar (5),"
                SQL &= " A03 char (3),"
                SQL &= " C01 char (2) Null,"
                SQL &= " C02 nvarchar (100) Null,"
                SQL &= " C03 nvarchar (255) Null,"
                SQL &= " C04 char (1) Null,"
                SQL &= " C05 decimal (16,2) Null,"
                SQL &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(SQL)

            Case Else
                ' Outside SQL Server A02 is char rather than nchar, and C05 is double, which
                ' stores approximate rather than exact two-decimal numbers.
                SQL = " Create Table TBA118"
                SQL &= " (A01 char (5),"
                SQL &= " A02 char (5),"
                SQL &= " C01 varchar (255) Null,"
                SQL &= " C02 char (1) Null,"
                SQL &= " C03 char (1) Null,"
                SQL &= " C04 int Null,"
                SQL &= " C05 double Null,"
                SQL &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(SQL)

                SQL = " Create Table TBA119"
                SQL &= " (A01 char (5),"
                SQL &= " A02 char (5),"
                SQL &= " A03 char (3),"
                SQL &= " C01 char (2) Null,"
                SQL &= " C02 varchar (100) Null,"
                SQL &= " C03 varchar (255) Null,"
                SQL &= " C04 char (1) Null,"
                SQL &= " C05 double Null,"
                SQL &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(SQL)

        End Select

        ' AppendLine ends every statement with a line break, so the split leaves one extra
        ' trailing piece after the last break. With two statements queued, the array has three
        ' pieces and UBound is 2, so the loop runs I = 0 and 1 and skips the empty tail.
        aryCmd = sb.ToString.Split(vbCrLf)
        For I As Integer = 0 To UBound(aryCmd) - 1
            ' Statements run one at a time in queued order on the same command object, so a later
            ' statement can rely on a table or column created by an earlier one.
            DB.objCmd.CommandText = aryCmd(I)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' The version is stamped only after every schema command above has succeeded; an exception
        ' from ExecuteNonQuery leaves TBA021.C06 and PcnMinDBNo at the previous version. The
        ' UPDATE has no WHERE, so every row of TBA021 receives the value.
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' PcnMinDBNo keeps the in-memory version equal to what was just written to TBA021.
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Replaces the TBA118 and TBA119 that Update10403 created with new layouts. TBA118 is now
    ''' keyed on A01 alone and gains a nullable 5-character C01. TBA119 is keyed on (A01, A02),
    ''' where A02 is 3 characters.
    ''' </summary>
    Private Sub Update10404(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '新增廠送設定檔
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim aryCmd() As String
        Dim SQL As String
        Select Case PubDBType
            Case "MSSQL"
                ' The drops come first because the create statements reuse the same table names.
                ' Dropping discards any stored rows, and if either table is missing the drop
                ' throws and nothing after it in this step runs.
                sb.AppendLine("drop table TBA118")
                sb.AppendLine("drop table TBA119")
                SQL = " Create Table TBA118"
                SQL &= " (A01 char (5),"
                SQL &= " C01 nchar (5) Null,"
                SQL &= " C02 nvarchar (255) Null,"
                SQL &= " C03 char (1) Null,"
                SQL &= " C04 char (1) Null,"
                SQL &= " C05 int Null,"
                SQL &= " PRIMARY KEY  (A01))"
                sb.AppendLine(SQL)

                SQL = " Create Table TBA119"
                SQL &= " (A01 char (5),"
                SQL &= " A02 char (3),"
                SQL &= " C01 char (2) Null,"
                SQL &= " C02 nvarchar (100) Null,"
                SQL &= " C03 nvarchar (255) Null,"
                SQL &= " C04 char (1) Null,"
                SQL &= " C05 decimal (16,2) Null,"
                SQL &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(SQL)

            Case Else
                sb.AppendLine("drop table TBA118")
                sb.AppendLine("drop table TBA119")
                SQL = " Create Table TBA118"
                SQL &= " (A01 char (5),"
                SQL &= " C01 char (5) Null,"
                SQL &= " C02 varchar (255) Null,"
                SQL &= " C03 char (1) Null,"
                SQL &= " C04 char (1) Null,"
                SQL &= " C05 int Null,"
                SQL &= " PRIMARY KEY  (A01))"
                sb.AppendLine(SQL)

                SQL = " Create Table TBA119"
                SQL &= " (A01 char (5),"
                SQL &= " A02 char (3),"
                SQL &= " C01 char (2) Null,"
                SQL &= " C02 varchar (100) Null,"
                SQL &= " C03 varchar (255) Null,"
                SQL &= " C04 char (1) Null,"
                SQL &= " C05 double Null,"
                SQL &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(SQL)

        End Select

        aryCmd = sb.ToString.Split(vbCrLf)
        For I As Integer = 0 To UBound(aryCmd) - 1
            DB.objCmd.CommandText = aryCmd(I)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Rebuilds TBA119 once more, adding A03 char(10) so the key becomes (A01, A02, A03); TBA118 is
    ''' left as Update10404 made it.
    ''' </summary>
    Private Sub Update10405(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '新增廠送設定檔
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim aryCmd() As String
        Dim SQL As String
        Select Case PubDBType
            Case "MSSQL"
                ' Dropping the table removes any rows stored since Update10404; nothing copies
                ' them into the new layout.
                sb.AppendLine("drop table TBA119")
                SQL = " Create Table TBA119"
                SQL &= " (A01 char (5),"
                SQL &= " A02 char (3),"
                SQL &= " A03 char (10),"
                SQL &= " C01 char (2) Null,"
                SQL &= " C02 nvarchar (100) Null,"
                SQL &= " C03 nvarchar (255) Null,"
                SQL &= " C04 char (1) Null,"
                SQL &= " C05 decimal (16,2) Null,"
                SQL &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(SQL)

            Case Else
                sb.AppendLine("drop table TBA119")
                SQL = " Create Table TBA119"
                SQL &= " (A01 char (5),"
                SQL &= " A02 char (3),"
                SQL &= " A03 char (10),"
                SQL &= " C01 char (2) Null,"
                SQL &= " C02 varchar (100) Null,"
                SQL &= " C03 varchar (255) Null,"
                SQL &= " C04 char (1) Null,"
                SQL &= " C05 double Null,"
                SQL &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(SQL)

        End Select

        aryCmd = sb.ToString.Split(vbCrLf)
        For I As Integer = 0 To UBound(aryCmd) - 1
            DB.objCmd.CommandText = aryCmd(I)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Changes the same column, C76, in both TBA001 and TBA001WH: to nvarchar(2000) on SQL Server
    ''' and to the note type elsewhere.
    ''' </summary>
    Private Sub Update10406(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '調整備註長度
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim aryCmd() As String
        Select Case PubDBType
            Case "MSSQL"
                ' Each ALTER COLUMN restates Null, so the column stays nullable after its type
                ' changes.
                sb.AppendLine("ALTER TABLE TBA001 ALTER COLUMN C76 nvarchar(2000) Null")
                sb.AppendLine("ALTER TABLE TBA001WH ALTER COLUMN C76 nvarchar(2000) Null")
            Case Else
                sb.AppendLine("ALTER TABLE TBA001 ALTER COLUMN C76 note Null")
                sb.AppendLine("ALTER TABLE TBA001WH ALTER COLUMN C76 note Null")
        End Select

        aryCmd = sb.ToString.Split(vbCrLf)
        For I As Integer = 0 To UBound(aryCmd) - 1
            DB.objCmd.CommandText = aryCmd(I)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds C10 to TBA103. Both branches queue identical text, so the result does not depend on
    ''' PubDBType.
    ''' </summary>
    Private Sub Update10409(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '前台員工增加餐食推薦判斷
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim aryCmd() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("alter table TBA103 add C10 char(1) Null")
                ' Existing rows get '' rather than NULL in the new column. Rows inserted later
                ' still get NULL unless the insert supplies a value, since no default is declared.
                sb.AppendLine("update TBA103 set C10=''")
            Case Else
                sb.AppendLine("alter table TBA103 add C10 char(1) Null")
                sb.AppendLine("update TBA103 set C10=''")
        End Select

        aryCmd = sb.ToString.Split(vbCrLf)
        For I As Integer = 0 To UBound(aryCmd) - 1
            DB.objCmd.CommandText = aryCmd(I)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Widens one code to 8 characters across TBA015 (as A01) and nine other tables (as C01). On
    ''' SQL Server, TBA015 goes through Fun_SQL_add_col_primarykey with its full column list;
    ''' elsewhere a single ALTER COLUMN changes A01.
    ''' </summary>
    Private Sub Update10410(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '庫存品號改為8碼
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryCmd() As String   '分解執行區塊
        Dim Cols As String = ""
        Dim PK As String = ""
        Dim AKeys As String = ""
        sb.Clear()
        Dim SQL As String
        Select Case PubDBType
            Case "MSSQL"
                Dim tb As String = "TBA015"
                ' Every column definition ends with a comma, including the last one, and the whole
                ' text is passed to the helper.
                Cols = "[A01] [nchar](8) NOT NULL,"
                Cols += "[C01] [nvarchar](20) NULL,"
                Cols += "[C02] [decimal](10, 2) NULL,"
                Cols += "[C03] [nvarchar](160) NULL,"
                Cols += "[C04] [nchar](1) NULL,"
                Cols += "[C11] [nchar](20) NULL,"
                Cols += "[C21] [decimal](10, 2) NULL,"
                Cols += "[C22] [decimal](10, 2) NULL,"
                Cols += "[C23] [decimal](10, 2) NULL,"
                Cols += "[C24] [decimal](10, 2) NULL,"
                Cols += "[C31] [nchar](10) NULL,"
                Cols += "[C32] [nchar](10) NULL,"
                Cols += "[C33] [nvarchar](32) NULL,"
                Cols += "[C34] [nvarchar](32) NULL,"
                Cols += "[C35] [nchar](1) NULL,"
                Cols += "[C36] [decimal](16, 2) NULL,"
                Cols += "[C37] [decimal](16, 2) NULL,"
                Cols += "[C38] [decimal](16, 2) NULL,"
                PK = "A01"
                ' AKeys names the same eighteen columns as Cols in the same order, and PK names
                ' only A01.
                AKeys = "A01,C01,C02,C03,C04,C11,C21,C22,C23,C24,C31,C32,C33,C34,C35,C36,C37,C38"
                ' The helper's returned text is appended like any other statement, so any line
                ' breaks inside it would split it into separate commands when the buffer is split
                ' below.
                SQL = Fun_SQL_add_col_primarykey(tb, Cols, PK, AKeys)
                sb.AppendLine(SQL)
                ' Only C01 changes in TBA011GRSA and the eight TBB010 tables, becoming nchar(8)
                ' like TBA015.A01; their other columns are untouched.
                sb.AppendLine("ALTER TABLE TBA011GRSA ALTER COLUMN C01 nchar(8)")
                sb.AppendLine("ALTER TABLE TBB010Q ALTER COLUMN C01 nchar(8)")
                sb.AppendLine("ALTER TABLE TBB010L ALTER COLUMN C01 nchar(8)")
                sb.AppendLine("ALTER TABLE TBB010LF ALTER COLUMN C01 nchar(8)")
                sb.AppendLine("ALTER TABLE TBB010T ALTER COLUMN C01 nchar(8)")
                sb.AppendLine("ALTER TABLE TBB010 ALTER COLUMN C01 nchar(8)")
                sb.AppendLine("ALTER TABLE TBB010F ALTER COLUMN C01 nchar(8)")
                sb.AppendLine("ALTER TABLE TBB010D ALTER COLUMN C01 nchar(8)")
                sb.AppendLine("ALTER TABLE TBB010FD ALTER COLUMN C01 nchar(8)")
            Case Else
                ' This branch alters TBA015.A01 in place rather than passing the table through the
                ' helper.
                sb.AppendLine("ALTER TABLE TBA015 ALTER COLUMN A01 char(8)")
                sb.AppendLine("ALTER TABLE TBA011GRSA ALTER COLUMN C01 char(8)")
                sb.AppendLine("ALTER TABLE TBB010Q ALTER COLUMN C01 char(8)")
                sb.AppendLine("ALTER TABLE TBB010L ALTER COLUMN C01 char(8)")
                sb.AppendLine("ALTER TABLE TBB010LF ALTER COLUMN C01 char(8)")
                sb.AppendLine("ALTER TABLE TBB010T ALTER COLUMN C01 char(8)")
                sb.AppendLine("ALTER TABLE TBB010 ALTER COLUMN C01 char(8)")
                sb.AppendLine("ALTER TABLE TBB010F ALTER COLUMN C01 char(8)")
                sb.AppendLine("ALTER TABLE TBB010D ALTER COLUMN C01 char(8)")
                sb.AppendLine("ALTER TABLE TBB010FD ALTER COLUMN C01 char(8)")

        End Select
        aryCmd = sb.ToString.Split(vbCrLf)
        For I As Integer = 0 To UBound(aryCmd) - 1
            DB.objCmd.CommandText = aryCmd(I)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Continues the 8-character change. On SQL Server, TBB147 (A03 in its key) and TBA153 (A02 and
    ''' A03 in its key) go through the helper. Other databases alter those three columns in place.
    ''' TBA107.C01 and TBB148.C05 are altered on both.
    ''' </summary>
    Private Sub Update10411(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '庫存品號改為8碼
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryCmd() As String   '分解執行區塊
        Dim Cols As String = ""
        Dim PK As String = ""
        Dim AKeys As String = ""
        sb.Clear()
        Dim SQL As String
        Select Case PubDBType
            Case "MSSQL"
                Dim tb As String = "TBB147"
                Cols = "[A01] [nchar](12) NOT NULL,"
                Cols += "[A02] [nchar](3) NOT NULL,"
                Cols += "[A03] [nchar](8) NOT NULL,"
                Cols += "[A04] [nchar](5) NOT NULL,"
                Cols += "[C01] [nchar](10) NULL,"
                Cols += "[C02] [nchar](10) NULL,"
                Cols += "[C03] [decimal](10, 2) NULL,"
                Cols += "[C04] [decimal](10, 2) NULL,"
                Cols += "[C05] [nchar](1) NULL,"
                PK = "A01,A02,A03,A04"
                ' AKeys lists all nine columns of Cols in order, with the four key columns from PK
                ' first.
                AKeys = "A01,A02,A03,A04,C01,C02,C03,C04,C05"
                SQL = Fun_SQL_add_col_primarykey(tb, Cols, PK, AKeys)
                sb.AppendLine(SQL)

                ' Cols, PK and AKeys are reassigned with = rather than +=, so nothing from
                ' TBB147's definition carries into TBA153's.
                Dim tb1 As String = "TBA153"
                Cols = "[A01] [nchar](3) NOT NULL,"
                Cols += "[A02] [nchar](8) NOT NULL,"
                Cols += "[A03] [nchar](8) NOT NULL,"
                Cols += "[C01] [decimal](10, 2) NULL,"
                Cols += "[C02] [int] NULL,"
                Cols += "[C03] [nchar](1) NULL,"
                Cols += "[C04] [nchar](26) NULL,"
                PK = "A01,A02,A03"
                AKeys = "A01,A02,A03,C01,C02,C03,C04"
                SQL = Fun_SQL_add_col_primarykey(tb1, Cols, PK, AKeys)
                sb.AppendLine(SQL)

                sb.AppendLine("ALTER TABLE TBA107 ALTER COLUMN C01 nchar(8)")
                sb.AppendLine("ALTER TABLE TBB148 ALTER COLUMN C05 nchar(8)")
            Case Else
                sb.AppendLine("ALTER TABLE TBB147 ALTER COLUMN A03 char(8)")
                sb.AppendLine("ALTER TABLE TBA153 ALTER COLUMN A02 char(8)")
                sb.AppendLine("ALTER TABLE TBA153 ALTER COLUMN A03 char(8)")
                sb.AppendLine("ALTER TABLE TBA107 ALTER COLUMN C01 char(8)")
                sb.AppendLine("ALTER TABLE TBB148 ALTER COLUMN C05 char(8)")

        End Select
        aryCmd = sb.ToString.Split(vbCrLf)
        For I As Integer = 0 To UBound(aryCmd) - 1
            DB.objCmd.CommandText = aryCmd(I)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds two decimal columns, C06 and C07, to both TBB009TAR and TBB009AR and sets them to 0 in
    ''' every existing row.
    ''' </summary>
    Private Sub Update10412(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '廠送單 增加點數、剩餘點數
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim aryCmd() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("alter table TBB009TAR add C06 decimal(16,2) Null")
                sb.AppendLine("alter table TBB009TAR add C07 decimal(16,2) Null")
                ' The UPDATE is a separate command that runs after both ALTERs, so the new columns
                ' already exist when it executes.
                sb.AppendLine("update TBB009TAR set C06=0,C07=0")

                sb.AppendLine("alter table TBB009AR add C06 decimal(16,2) Null")
                sb.AppendLine("alter table TBB009AR add C07 decimal(16,2) Null")
                sb.AppendLine("update TBB009AR set C06=0,C07=0")
            Case Else
                sb.AppendLine("alter table TBB009TAR add C06 double Null")
                sb.AppendLine("alter table TBB009TAR add C07 double Null")
                sb.AppendLine("update TBB009TAR set C06=0,C07=0")

                sb.AppendLine("alter table TBB009AR add C06 double Null")
                sb.AppendLine("alter table TBB009AR add C07 double Null")
                sb.AppendLine("update TBB009AR set C06=0,C07=0")
        End Select

        aryCmd = sb.ToString.Split(vbCrLf)
        For I As Integer = 0 To UBound(aryCmd) - 1
            DB.objCmd.CommandText = aryCmd(I)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds C06 char(1) to TBA104 and fills existing rows with ''; both branches are identical.
    ''' </summary>
    Private Sub Update10415(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '提領方式依個人設定
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim aryCmd() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("alter table TBA104 add C06 char(1) Null")
                sb.AppendLine("update TBA104 set C06=''")
            Case Else
                sb.AppendLine("alter table TBA104 add C06 char(1) Null")
                sb.AppendLine("update TBA104 set C06=''")
        End Select

        aryCmd = sb.ToString.Split(vbCrLf)
        For I As Integer = 0 To UBound(aryCmd) - 1
            DB.objCmd.CommandText = aryCmd(I)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Gives four tables, TBB009D, TBB009R, TBB009 and TBB009T, the same five new columns. The
    ''' three numeric columns C61 to C63 start at 0 and the two text columns C64 and C65 start at
    ''' ''. The four blocks differ only in the table name.
    ''' </summary>
    Private Sub Update10416(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '廠送、調整單、調貨單 新增備註欄
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim aryCmd() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("alter table TBB009D add C61 decimal(16,2) Null")
                sb.AppendLine("alter table TBB009D add C62 decimal(16,2) Null")
                sb.AppendLine("alter table TBB009D add C63 decimal(16,2) Null")
                sb.AppendLine("alter table TBB009D add C64 nvarchar(100) Null")
                sb.AppendLine("alter table TBB009D add C65 nvarchar(100) Null")
                ' One UPDATE per table sets all five new columns, so existing rows hold 0 and ''
                ' instead of NULL.
                sb.AppendLine("Update TBB009D set C61=0,C62=0,C63=0,C64='',C65=''")

                sb.AppendLine("alter table TBB009R add C61 decimal(16,2) Null")
                sb.AppendLine("alter table TBB009R add C62 decimal(16,2) Null")
                sb.AppendLine("alter table TBB009R add C63 decimal(16,2) Null")
                sb.AppendLine("alter table TBB009R add C64 nvarchar(100) Null")
                sb.AppendLine("alter table TBB009R add C65 nvarchar(100) Null")
                sb.AppendLine("Update TBB009R set C61=0,C62=0,C63=0,C64='',C65=''")

                sb.AppendLine("alter table TBB009 add C61 decimal(16,2) Null")
                sb.AppendLine("alter table TBB009 add C62 decimal(16,2) Null")
                sb.AppendLine("alter table TBB009 add C63 decimal(16,2) Null")
                sb.AppendLine("alter table TBB009 add C64 nvarchar(100) Null")
                sb.AppendLine("alter table TBB009 add C65 nvarchar(100) Null")
                sb.AppendLine("Update TBB009 set C61=0,C62=0,C63=0,C64='',C65=''")

                sb.AppendLine("alter table TBB009T add C61 decimal(16,2) Null")
                sb.AppendLine("alter table TBB009T add C62 decimal(16,2) Null")
                sb.AppendLine("alter table TBB009T add C63 decimal(16,2) Null")
                sb.AppendLine("alter table TBB009T add C64 nvarchar(100) Null")
                sb.AppendLine("alter table TBB009T add C65 nvarchar(100) Null")
                sb.AppendLine("Update TBB009T set C61=0,C62=0,C63=0,C64='',C65=''")
            Case Else
                ' Outside SQL Server the numeric columns are Double, so they hold binary
                ' floating-point values rather than exact two-decimal values.
                sb.AppendLine("alter table TBB009D add C61 Double Null")
                sb.AppendLine("alter table TBB009D add C62 Double Null")
                sb.AppendLine("alter table TBB009D add C63 Double Null")
                sb.AppendLine("alter table TBB009D add C64 varchar(100) Null")
                sb.AppendLine("alter table TBB009D add C65 varchar(100) Null")
                sb.AppendLine("Update TBB009D set C61=0,C62=0,C63=0,C64='',C65=''")

                sb.AppendLine("alter table TBB009R add C61 Double Null")
                sb.AppendLine("alter table TBB009R add C62 Double Null")
                sb.AppendLine("alter table TBB009R add C63 Double Null")
                sb.AppendLine("alter table TBB009R add C64 varchar(100) Null")
                sb.AppendLine("alter table TBB009R add C65 varchar(100) Null")
                sb.AppendLine("Update TBB009R set C61=0,C62=0,C63=0,C64='',C65=''")

                sb.AppendLine("alter table TBB009 add C61 Double Null")
                sb.AppendLine("alter table TBB009 add C62 Double Null")
                sb.AppendLine("alter table TBB009 add C63 Double Null")
                sb.AppendLine("alter table TBB009 add C64 varchar(100) Null")
                sb.AppendLine("alter table TBB009 add C65 varchar(100) Null")
                sb.AppendLine("Update TBB009 set C61=0,C62=0,C63=0,C64='',C65=''")

                sb.AppendLine("alter table TBB009T add C61 Double Null")
                sb.AppendLine("alter table TBB009T add C62 Double Null")
                sb.AppendLine("alter table TBB009T add C63 Double Null")
                sb.AppendLine("alter table TBB009T add C64 varchar(100) Null")
                sb.AppendLine("alter table TBB009T add C65 varchar(100) Null")
                sb.AppendLine("Update TBB009T set C61=0,C62=0,C63=0,C64='',C65=''")
        End Select

        aryCmd = sb.ToString.Split(vbCrLf)
        For I As Integer = 0 To UBound(aryCmd) - 1
            DB.objCmd.CommandText = aryCmd(I)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds C03 char(1) and C04 char(12) to TBB102, blanks them in existing rows, and calls
    ''' UpdateInsetTBA012 with PuCodeAc7417 and a text label.
    ''' </summary>
    Private Sub Update10417(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '據點抽成
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim aryCmd() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("alter table TBB102 add C03 char(1) Null")
                sb.AppendLine("alter table TBB102 add C04 char(12) Null")
                sb.AppendLine("Update TBB102 set C03='',C04=''")
                ' This call runs as soon as it is reached, before the loop below executes the
                ' ALTER and UPDATE statements queued in sb, so at that moment TBB102 still lacks
                ' C03 and C04.
                Call UpdateInsetTBA012(DB, PuCodeAc7417, "據點販售被抽費用")
            Case Else
                sb.AppendLine("alter table TBB102 add C03 char(1) Null")
                sb.AppendLine("alter table TBB102 add C04 char(12) Null")
                sb.AppendLine("Update TBB102 set C03='',C04=''")
                Call UpdateInsetTBA012(DB, PuCodeAc7417, "據點販售被抽費用")
        End Select

        aryCmd = sb.ToString.Split(vbCrLf)
        For I As Integer = 0 To UBound(aryCmd) - 1
            DB.objCmd.CommandText = aryCmd(I)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Creates TBB102DEPT keyed on (A01 char(15), A02 int). Its C03 char(1) and C04 char(12) use
    ''' the same definitions that Update10417 added to TBB102.
    ''' </summary>
    Private Sub Update10418(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '部門別公式設定檔
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim aryCmd() As String
        Dim SQL As String
        Select Case PubDBType
            Case "MSSQL"
                SQL = " Create Table TBB102DEPT"
                SQL &= " (A01 char (15),"
                ' A02 is an int key part, so one A01 can hold many rows numbered by A02; as
                ' primary key columns, neither A01 nor A02 accepts NULL.
                SQL &= " A02 int,"
                SQL &= " C01 decimal (16,2) Null,"
                SQL &= " C02 nvarchar (255) Null,"
                SQL &= " C03 char (1) Null,"
                SQL &= " C04 char (12) Null,"
                SQL &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(SQL)

            Case Else
                SQL = " Create Table TBB102DEPT"
                SQL &= " (A01 char (15),"
                SQL &= " A02 int,"
                SQL &= " C01 double Null,"
                SQL &= " C02 varchar (255) Null,"
                SQL &= " C03 char (1) Null,"
                SQL &= " C04 char (12) Null,"
                SQL &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(SQL)
        End Select

        ' One CREATE statement is queued, so the split gives two pieces and the loop executes only
        ' index 0.
        aryCmd = sb.ToString.Split(vbCrLf)
        For I As Integer = 0 To UBound(aryCmd) - 1
            DB.objCmd.CommandText = aryCmd(I)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

End Module
