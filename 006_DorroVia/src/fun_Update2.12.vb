' Applies four step-by-step database schema upgrades. Each is a private Sub that takes the open
' ClassDB and the version number it upgrades to, and every Sub follows the same order. It shows a
' progress message, then reads TBA021 and stamps its C15 column with the current time when that
' column exists. Next it runs version-specific DDL or helper calls, chosen by Fun_Days.PubDBType.
' Last, it writes bycNo into TBA021.C06 and Fun_Days.PcnMinDBNo, so an exception from any earlier
' step leaves C06 at the older number. MSSQL gets nchar/nvarchar and decimal(16,4) columns, and
' any other PubDBType gets char/varchar and double.
Imports System.Text
Imports EZTSlogic

Partial Module fun_Update2

#Region "小更新檔包"

    '2019.05.21
    Private Sub Update10667(ByRef DB As ClassDB, ByVal bycNo As String)
        '發票加小數位數
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        ' Refresh repaints frmLogImage at once, so the message set on the line above shows before
        ' the database work below runs on this same thread.
        frmLogImage.Refresh()
        ' SqlStr holds the text of the CREATE statement and later the C06 update; it is cleared
        ' before each reuse.
        Dim SqlStr As New StringBuilder
        ''BEGIN----------------------------------------------------------------
        Const SP = ";;"
        ' SA receives the pieces of SqlStr after it is split on carriage return; the loop below
        ' decides how many of those pieces are executed.
        Dim SA() As String          '要執行更新的陣列

        Dim Bsql As String = ""
        Dim By As New DataTable
        ' ByErrorMsg starts blank, and the Trim test below treats any non-blank text left in it
        ' after GetDataTable as a failure.
        Dim ByErrorMsg = ""
        Bsql = "select * from TBA021 "
        ' GetDataTable reports failure through ByErrorMsg rather than through the returned table,
        ' so the message is checked before By is used. All of TBA021 is read here only so its
        ' column list can be tested for C15.
        By = DB.GetDataTable(DB, Bsql, ByErrorMsg)
        ' Any non-blank error text becomes a raised VB error number 1 carrying that text, which
        ' ends this Sub before any schema change or C06 stamp is written.
        If ByErrorMsg.Trim <> "" Then
            Err.Description = ByErrorMsg
            Err.Raise(1)
        End If
        ' IndexOf returns -1 when TBA021 has no C15 column, so such a table skips the timestamp;
        ' the test requires a position above zero.
        If By.Columns.IndexOf("C15") > 0 Then
            ' The update has no WHERE clause, so every TBA021 row gets the same current time,
            ' taken to milliseconds by getDayyyyyMMddHHmmssfff and turned into SQL text by
            ' SqlInsert with its second argument False. The stamp is written before this upgrade's
            ' own changes, so it stays even when a later step fails.
            Bsql = String.Format("update TBA021 set C15={0}", Fun_Days.SqlInsert(Fun_Days.getDayyyyyMMddHHmmssfff(), False))
            ' The same command object on DB is reused for every statement in this module;
            ' CommandText is replaced and run before the next statement is assigned, so statements
            ' never overlap.
            DB.objCmd.CommandText = (Bsql)
            DB.objCmd.ExecuteNonQuery()
        End If
        ' Clear drops the rows and Reset drops the columns as well, leaving By as an empty table
        ' for the rest of the Sub.
        By.Clear()
        By.Reset()

        ''BEGIN----------------------------------------------------------------
        SqlStr.Clear()
        ' The match is on the exact string MSSQL; any other value, including a different spelling
        ' or case, takes the Case Else dialect.
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                ' SQL Server form: nchar/nvarchar text for A01 and C02, decimal(16,4) for C01, and
                ' a two-column key on A01 and A02.
                Bsql = " Create Table TBB102Un"
                Bsql &= " (A01 nchar (15),"
                Bsql &= " A02 nchar (20),"
                ' decimal(16,4) keeps up to 12 integer digits and 4 decimals, for example
                ' 123456789012.3456.
                Bsql &= " C01 decimal (16,4) Null,"
                Bsql &= " C02 nvarchar (255) Null,"
                Bsql &= " C03 char (1),"
                Bsql &= " C04 char (12),"
                Bsql &= " PRIMARY KEY  (A01,A02))"
                SqlStr.AppendLine(Bsql)

            ' Other databases get the same table with char/varchar text and a double C01; the key
            ' and the C03 and C04 widths match the MSSQL form.
            Case Else
                Bsql = " Create Table TBB102Un"
                Bsql &= " (A01 char (15),"
                Bsql &= " A02 char (20),"
                Bsql &= " C01 double Null,"
                Bsql &= " C02 varchar (255) Null,"
                Bsql &= " C03 char (1),"
                Bsql &= " C04 char (12),"
                Bsql &= " PRIMARY KEY  (A01,A02))"
                SqlStr.AppendLine(Bsql)
        End Select
        ' AppendLine ends the statement with Environment.NewLine, which on Windows is CR LF, so
        ' splitting on CR alone gives the CREATE text and then a lone LF. For example, one
        ' appended line yields SA(0) as the statement and SA(1) as LF, so UBound(SA) is 1.
        SA = SqlStr.ToString.Split(ControlChars.Cr)
        ' The loop stops at UBound - 1, so the last piece after the final CR, here the lone LF, is
        ' never executed; with one statement the body runs once, for i = 0. Each further line
        ' appended would add one run, and that piece would begin with the LF left over from the
        ' split.
        For i As Integer = 0 To UBound(SA) - 1
            DB.objCmd.CommandText = (SA(i))
            DB.objCmd.ExecuteNonQuery()
        Next i
        SqlStr.Clear()
        ' Writes the upgrade number into C06 of every TBA021 row; single quotes in bycNo are
        ' doubled, so a value like 10'67 stays inside the SQL literal.
        SqlStr.AppendLine(" Update TBA021 set C06='" + Replace(bycNo, "'", "''") + "'")
        DB.objCmd.CommandText = (SqlStr.ToString)
        DB.objCmd.ExecuteNonQuery()
        ' The in-memory copy is set only after the C06 update has run, so both agree when the Sub
        ' finishes, and an exception above leaves both at their previous values.
        Fun_Days.PcnMinDBNo = bycNo
    End Sub

    '2019.05.27
    Private Sub Update10668(ByRef DB As ClassDB, ByVal bycNo As String)
        '智元體系
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        ' Same progress display and TBA021 C15 stamping as Update10667; this upgrade has no DDL of
        ' its own.
        frmLogImage.Refresh()
        Dim SqlStr As New StringBuilder
        ''BEGIN----------------------------------------------------------------
        Const SP = ";;"

        Dim Bsql As String = ""
        Dim By As New DataTable
        Dim ByErrorMsg = ""
        Bsql = "select * from TBA021 "
        ' Reading TBA021 first means a failure to reach it raises before anything in this upgrade
        ' is written.
        By = DB.GetDataTable(DB, Bsql, ByErrorMsg)
        If ByErrorMsg.Trim <> "" Then
            Err.Description = ByErrorMsg
            Err.Raise(1)
        End If
        If By.Columns.IndexOf("C15") > 0 Then
            Bsql = String.Format("update TBA021 set C15={0}", Fun_Days.SqlInsert(Fun_Days.getDayyyyyMMddHHmmssfff(), False))
            DB.objCmd.CommandText = (Bsql)
            DB.objCmd.ExecuteNonQuery()
        End If
        By.Clear()
        By.Reset()

        ''BEGIN----------------------------------------------------------------
        SqlStr.Clear()
        ' Both branches are empty, so the database type changes nothing in this upgrade and the
        ' calls below run the same way for every PubDBType.
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
            Case Else
        End Select
        ' SubAddTBA003 is called four times on the same DB with the codes 1099 through 1102, in
        ' that order; an exception from any call stops the Sub before the later codes and before
        ' C06 is stamped.
        fun_Update.SubAddTBA003(DB, "1099")
        fun_Update.SubAddTBA003(DB, "1100")
        fun_Update.SubAddTBA003(DB, "1101")
        fun_Update.SubAddTBA003(DB, "1102")
        SqlStr.Clear()
        ' SqlStr was cleared after the empty Select, so the only text in it now is this C06
        ' update.
        SqlStr.AppendLine(" Update TBA021 set C06='" + Replace(bycNo, "'", "''") + "'")
        DB.objCmd.CommandText = (SqlStr.ToString)
        DB.objCmd.ExecuteNonQuery()
        ' As in the other upgrades, PcnMinDBNo follows C06 only after all four helper calls have
        ' returned.
        Fun_Days.PcnMinDBNo = bycNo
    End Sub

    '2019.06.11
    Private Sub Update10671(ByRef DB As ClassDB, ByVal bycNo As String)
        '向前單據A21,增加規格欄,建立庫存檔
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        ' Same C15 stamping preamble as Update10667; the work of this upgrade is the thirteen
        ' CREATE TABLE statements below.
        frmLogImage.Refresh()
        Dim SqlStr As New StringBuilder
        ''BEGIN----------------------------------------------------------------
        Const SP = ";;"

        Dim Bsql As String = ""
        Dim By As New DataTable
        Dim ByErrorMsg = ""
        Bsql = "select * from TBA021 "
        By = DB.GetDataTable(DB, Bsql, ByErrorMsg)
        If ByErrorMsg.Trim <> "" Then
            Err.Description = ByErrorMsg
            Err.Raise(1)
        End If
        If By.Columns.IndexOf("C15") > 0 Then
            Bsql = String.Format("update TBA021 set C15={0}", Fun_Days.SqlInsert(Fun_Days.getDayyyyyMMddHHmmssfff(), False))
            DB.objCmd.CommandText = (Bsql)
            DB.objCmd.ExecuteNonQuery()
        End If
        By.Clear()
        By.Reset()

        ''BEGIN----------------------------------------------------------------
        SqlStr.Clear()
        ' Each CREATE here runs as soon as it is built, one ExecuteNonQuery per table, instead of
        ' going through SqlStr and a split. If one fails, for example because the table already
        ' exists, the earlier tables stay created, the later ones are not, and C06 is not stamped.
        ' Calling this Sub again starts once more at TBB005GS.
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                ' TBB005GS is keyed by the seven columns A01 to A07, with widths 26, 5, 5, 20, 10,
                ' 20 and 10, and only A01 is nchar on MSSQL; C01 and C03 to C05 use decimal(16,4).
                Bsql = " Create Table TBB005GS "
                Bsql &= " (A01 nchar (26 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 char (5), "
                Bsql &= " A04 char (20), "
                Bsql &= " A05 char (10), "
                Bsql &= " A06 char (20), "
                Bsql &= " A07 char (10), "
                Bsql &= " C01 decimal (16,4) Null, "
                Bsql &= " C02 varchar (20) Null, "
                Bsql &= " C03 decimal (16,4) Null, "
                Bsql &= " C04 decimal (16,4) Null, "
                Bsql &= " C05 decimal (16,4) Null, "
                Bsql &= " C06 varchar (50) Null, "
                Bsql &= " C07 char (10) Null, "
                Bsql &= " C08 varchar (20) Null "
                Bsql &= " PRIMARY KEY  (A01,A02,A03,A04,A05,A06,A07)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                ' The tables from here on share one layout, keyed by A01 char(12), A02 char(5) and
                ' an integer A03. Their C01 to C06 widths (26, 5, 20, 10, 20, 10) line up with
                ' TBB005GS columns A01, A02 and A04 to A07. The same text repeats for ten tables,
                ' so a column change must be made in each copy and in both branches.
                Bsql = "  Create Table TBB007GS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 nchar (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 decimal (16,4) Null, "
                Bsql &= " C08 decimal (16,4) Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 nvarchar (255) Null "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB015GS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 nchar (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 decimal (16,4) Null, "
                Bsql &= " C08 decimal (16,4) Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 nvarchar (255) Null "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB017GS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 nchar (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 decimal (16,4) Null, "
                Bsql &= " C08 decimal (16,4) Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 nvarchar (255) Null "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB011GS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 nchar (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 decimal (16,4) Null, "
                Bsql &= " C08 decimal (16,4) Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 nvarchar (255) Null "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB011RGS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 nchar (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 decimal (16,4) Null, "
                Bsql &= " C08 decimal (16,4) Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 nvarchar (255) Null "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB011DGS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 nchar (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 decimal (16,4) Null, "
                Bsql &= " C08 decimal (16,4) Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 nvarchar (255) Null "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB011TGS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 nchar (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 decimal (16,4) Null, "
                Bsql &= " C08 decimal (16,4) Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 nvarchar (255) Null "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB019GS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 nchar (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 decimal (16,4) Null, "
                Bsql &= " C08 decimal (16,4) Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 nvarchar (255) Null "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB021GS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 nchar (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 decimal (16,4) Null, "
                Bsql &= " C08 decimal (16,4) Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 nvarchar (255) Null "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                ' TBB108GS and TBB110GS have no char(5) column in their key: the key is A01
                ' char(12) plus an integer A02, while C01 to C11 keep the shared layout.
                Bsql = "  Create Table TBB108GS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 int, "
                Bsql &= " C01 nchar (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 decimal (16,4) Null, "
                Bsql &= " C08 decimal (16,4) Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 nvarchar (255) Null "
                Bsql &= " PRIMARY KEY  (A01,A02)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB110GS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 int, "
                Bsql &= " C01 nchar (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 decimal (16,4) Null, "
                Bsql &= " C08 decimal (16,4) Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 nvarchar (255) Null "
                Bsql &= " PRIMARY KEY  (A01,A02)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB164GS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 nchar (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 decimal (16,4) Null, "
                Bsql &= " C08 decimal (16,4) Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 nvarchar (255) Null "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

            Case Else
                ' The non-MSSQL branch creates the same thirteen tables in the same order, using
                ' char for nchar, varchar(255) for nvarchar(255) and double for decimal(16,4); the
                ' keys and text widths are unchanged.
                Bsql = " Create Table TBB005GS "
                Bsql &= " (A01 char (26), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 char (5), "
                Bsql &= " A04 char (20), "
                Bsql &= " A05 char (10), "
                Bsql &= " A06 char (20), "
                Bsql &= " A07 char (10), "
                ' double replaces decimal(16,4) here, so values are stored as binary floating
                ' point, and a value such as 0.1 is not held exactly.
                Bsql &= " C01 double Null, "
                Bsql &= " C02 varchar (20) Null, "
                Bsql &= " C03 double Null, "
                Bsql &= " C04 double Null, "
                Bsql &= " C05 double Null, "
                Bsql &= " C06 varchar (50) Null, "
                Bsql &= " C07 char (10) Null, "
                Bsql &= " C08 varchar (20) Null, "
                Bsql &= " PRIMARY KEY  (A01,A02,A03,A04,A05,A06,A07)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB007GS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                ' C01 is char(26) in this branch rather than nchar(26), matching the char A01 of
                ' TBB005GS created just above.
                Bsql &= " C01 char (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 double Null, "
                Bsql &= " C08 double Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 varchar (255) Null, "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB015GS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 char (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 double Null, "
                Bsql &= " C08 double Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 varchar (255) Null, "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB017GS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 char (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 double Null, "
                Bsql &= " C08 double Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 varchar (255) Null, "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB011GS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 char (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 double Null, "
                Bsql &= " C08 double Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 varchar (255) Null, "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB011RGS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 char (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 double Null, "
                Bsql &= " C08 double Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 varchar (255) Null, "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB011DGS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 char (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 double Null, "
                Bsql &= " C08 double Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 varchar (255) Null, "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB011TGS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 char (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 double Null, "
                Bsql &= " C08 double Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 varchar (255) Null, "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB019GS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 char (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 double Null, "
                Bsql &= " C08 double Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 varchar (255) Null, "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB021GS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 char (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 double Null, "
                Bsql &= " C08 double Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 varchar (255) Null, "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()


                Bsql = "  Create Table TBB108GS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 int, "
                Bsql &= " C01 char (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 double Null, "
                Bsql &= " C08 double Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 varchar (255) Null, "
                Bsql &= " PRIMARY KEY  (A01,A02)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB110GS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 int, "
                Bsql &= " C01 char (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 double Null, "
                Bsql &= " C08 double Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 varchar (255) Null, "
                Bsql &= " PRIMARY KEY  (A01,A02)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

                Bsql = "  Create Table TBB164GS "
                Bsql &= " (A01 char (12 ), "
                Bsql &= " A02 char (5), "
                Bsql &= " A03 int, "
                Bsql &= " C01 char (26) Null, "
                Bsql &= " C02 char (5) Null, "
                Bsql &= " C03 char (20) Null, "
                Bsql &= " C04 char (10) Null, "
                Bsql &= " C05 char (20) Null, "
                Bsql &= " C06 char (10) Null, "
                Bsql &= " C07 double Null, "
                Bsql &= " C08 double Null, "
                Bsql &= " C09 char (5) Null, "
                Bsql &= " C10 varchar (20) Null, "
                Bsql &= " C11 varchar (255) Null, "
                Bsql &= " PRIMARY KEY  (A01,A02,A03)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()

        End Select
        ' Reached only when all thirteen CREATE statements succeeded; C06 then records bycNo for
        ' every TBA021 row, and PcnMinDBNo copies it after that.
        SqlStr.Clear()
        SqlStr.AppendLine(" Update TBA021 set C06='" + Replace(bycNo, "'", "''") + "'")
        DB.objCmd.CommandText = (SqlStr.ToString)
        DB.objCmd.ExecuteNonQuery()
        Fun_Days.PcnMinDBNo = bycNo
    End Sub

    '2019.06.13
    Private Sub Update10672(ByRef DB As ClassDB, ByVal bycNo As String)
        '向前單據A21,增加規格欄,建立庫存檔
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        ' Same preamble as the other upgrades: progress message, TBA021 error check, and a C15
        ' timestamp when that column exists.
        frmLogImage.Refresh()
        Dim SqlStr As New StringBuilder
        ''BEGIN----------------------------------------------------------------
        Const SP = ";;"

        Dim Bsql As String = ""
        Dim By As New DataTable
        Dim ByErrorMsg = ""
        Bsql = "select * from TBA021 "
        By = DB.GetDataTable(DB, Bsql, ByErrorMsg)
        If ByErrorMsg.Trim <> "" Then
            Err.Description = ByErrorMsg
            Err.Raise(1)
        End If
        If By.Columns.IndexOf("C15") > 0 Then
            Bsql = String.Format("update TBA021 set C15={0}", Fun_Days.SqlInsert(Fun_Days.getDayyyyyMMddHHmmssfff(), False))
            DB.objCmd.CommandText = (Bsql)
            DB.objCmd.ExecuteNonQuery()
        End If
        By.Clear()
        By.Reset()

        ''BEGIN----------------------------------------------------------------
        SqlStr.Clear()
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                ' TBA177 has a five-column key: A01 (nchar 26 on MSSQL), A02 char(20), A03
                ' char(10), A04 char(20) and A05 char(10), the same widths as TBB005GS columns A01
                ' and A04 to A07. C03 to C05 hold decimal(16,4) values.
                Bsql = " Create Table TBA177 "
                Bsql &= " (A01 nchar (26), "
                Bsql &= " A02 char (20), "
                Bsql &= " A03 char (10), "
                Bsql &= " A04 char (20), "
                Bsql &= " A05 char (10), "
                Bsql &= " C01 varchar (50) Null, "
                Bsql &= " C02 varchar (20) Null, "
                Bsql &= " C03 decimal (16,4) Null, "
                Bsql &= " C04 decimal (16,4) Null, "
                Bsql &= " C05 decimal (16,4) Null, "
                Bsql &= " PRIMARY KEY  (A01,A02,A03,A04,A05)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()
            Case Else
                ' Same table for other databases, with a char(26) A01 and double C03 to C05. As
                ' this upgrade runs a single CREATE, a failure here leaves no partly built set of
                ' tables.
                Bsql = " Create Table TBA177 "
                Bsql &= " (A01 char (26), "
                Bsql &= " A02 char (20), "
                Bsql &= " A03 char (10), "
                Bsql &= " A04 char (20), "
                Bsql &= " A05 char (10), "
                Bsql &= " C01 varchar (50) Null, "
                Bsql &= " C02 varchar (20) Null, "
                Bsql &= " C03 double Null, "
                Bsql &= " C04 double Null, "
                Bsql &= " C05 double Null, "
                Bsql &= " PRIMARY KEY  (A01,A02,A03,A04,A05)) "
                DB.objCmd.CommandText = (Bsql)
                DB.objCmd.ExecuteNonQuery()
        End Select
        SqlStr.Clear()
        ' C06 is stamped with bycNo only after TBA177 has been created, and PcnMinDBNo then copies
        ' it as the last step.
        SqlStr.AppendLine(" Update TBA021 set C06='" + Replace(bycNo, "'", "''") + "'")
        DB.objCmd.CommandText = (SqlStr.ToString)
        DB.objCmd.ExecuteNonQuery()
        Fun_Days.PcnMinDBNo = bycNo
    End Sub

#End Region
End Module
