' Applies a chain of numbered database upgrades, one private Sub per target version, to tables
' such as TBA001, TBA011, TBB005, TBC001 and TBA037. Each step shows a progress message, builds
' SQL for the current PubDBType in the shared builder sb, and runs it on the connection passed in.
' It then writes its own number into TBA021.C06 and PcnMinDBNo. The steps depend on each other:
' Update10062 alters TBC001, which Update10060 creates, so they must run in ascending order. Each
' must also run only once, because ALTER TABLE ADD and CREATE TABLE fail when the column or table
' already exists.
Imports EzTooL.Fun_Days
Imports MessagingToolkit.QRCode.Codec
Imports EZToolDll
Imports EZTSlogic.ClassDB

Partial Module fun_Update

    ''' <summary>
    ''' Adds two five-character columns to TBA001 and fills every existing row with '00:00' and
    ''' '23:59'. The MSSQL branch uses nchar and the other branch char. The display, batch,
    ''' split-execute and version-stamp sequence here is repeated by most later steps.
    ''' </summary>
    Private Sub Update10047(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' Refresh is called right after the label is set so the message is painted before the
        ' blocking SQL work starts. Otherwise the form might not redraw until the step has
        ' finished.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim sArrSql() As String

        Select Case PubDBType
            Case "MSSQL"
                ' sb is shared by the whole module, so every batch starts by clearing it; leftover
                ' text from another step would otherwise be executed as well.
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C34 nchar(5) Null")
                sb.AppendLine("alter table TBA001 add C35 nchar(5) Null")
                ' The UPDATE has to come after the ALTERs in the batch, because the columns it
                ' sets exist only once those statements have run.
                sb.AppendLine("Update TBA001 Set C34='00:00',C35='23:59'")
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C34 char(5) Null")
                sb.AppendLine("alter table TBA001 add C35 char(5) Null")
                sb.AppendLine("Update TBA001 Set C34='00:00',C35='23:59'")
        End Select

        ' AppendLine ends each statement with CR LF, so splitting on CR alone gives one piece per
        ' statement plus a trailing piece. For example, "A" CR LF "B" CR LF splits into "A", LF
        ' "B" and LF. The leading LF on later pieces is whitespace that the SQL parser ignores.
        sArrSql = sb.ToString.Split(Chr(13))
        ' Stopping at UBound - 1 skips the trailing fragment left after the final line break. In
        ' the three-piece example only "A" and LF "B" are executed.
        For i As Integer = 0 To UBound(sArrSql) - 1
            DB.objCmd.CommandText = sArrSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()

        ' The version stamp is written only after every statement above succeeds. If
        ' ExecuteNonQuery throws, the exception leaves the Sub before this point and C06 keeps the
        ' previous number.
        sb.AppendLine(" Update TBA021 set C06='10047'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' PcnMinDBNo is kept in step with the value just written to TBA021.C06.
        PcnMinDBNo = "10047"
    End Sub
    ''' <summary>
    ''' Deletes the TBB144 rows whose A01 is 'B' or null. The explicit IS NULL test is needed
    ''' because A01='B' never matches a null value in SQL. Both branches issue the same statement.
    ''' </summary>
    Private Sub Update10050(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim sArrSql() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("Delete From TBB144 where (A01='B' or A01 is null)")
            Case Else
                sb.Clear()
                sb.AppendLine("Delete From TBB144 where (A01='B' or A01 is null)")
        End Select

        sArrSql = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(sArrSql) - 1
            DB.objCmd.CommandText = sArrSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()

        sb.AppendLine(" Update TBA021 set C06='10050'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10050"
    End Sub
    ''' <summary>
    ''' Adds a one-character column C36 to TBA001 and sets it to 'A' on every existing row, with
    ''' identical SQL for both database types.
    ''' </summary>
    Private Sub Update10052(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim sArrSql() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C36 char(1) Null")
                sb.AppendLine("Update TBA001 Set C36='A'")
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C36 char(1) Null")
                sb.AppendLine("Update TBA001 Set C36='A'")
        End Select

        sArrSql = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(sArrSql) - 1
            DB.objCmd.CommandText = sArrSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()

        sb.AppendLine(" Update TBA021 set C06='10052'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10052"
    End Sub
    ''' <summary>
    ''' Adds C37 (up to 20 characters) and C38 (one character) to TBA001 and sets both to 'B' on
    ''' every existing row.
    ''' </summary>
    Private Sub Update10053(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim sArrSql() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C37 varchar(20) Null")
                sb.AppendLine("alter table TBA001 add C38 char(1) Null")
                sb.AppendLine("Update TBA001 Set C37='B',C38='B'")
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C37 varchar(20) Null")
                sb.AppendLine("alter table TBA001 add C38 char(1) Null")
                sb.AppendLine("Update TBA001 Set C37='B',C38='B'")
        End Select

        sArrSql = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(sArrSql) - 1
            DB.objCmd.CommandText = sArrSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()

        sb.AppendLine(" Update TBA021 set C06='10053'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10053"
    End Sub
    ''' <summary>
    ''' Adds two amount columns to TBA011 and three to TBB005, all set to zero, and renames the
    ''' TBA012 entry with A01 '5202'. It then builds a grouped quantity table and calls
    ''' InventoryQtyDiff.
    ''' </summary>
    Private Sub Update10054(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim sArrSql() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBA011 add C36 DECIMAL (16,2) Null")
                sb.AppendLine("alter table TBA011 add C37 DECIMAL (16,2) Null")
                sb.AppendLine("Update TBA011 Set C36=0,C37=0")

                sb.AppendLine("alter table TBB005 add C03 DECIMAL (16,2) Null")
                sb.AppendLine("alter table TBB005 add C04 DECIMAL (16,2) Null")
                sb.AppendLine("alter table TBB005 add C05 DECIMAL (16,2) Null")
                sb.AppendLine("Update TBB005 Set C03=0,C04=0,C05=0")

                ' On MSSQL the N prefix marks the literal as Unicode so the Chinese text is stored
                ' intact in the nvarchar data. The other branch uses a plain literal.
                sb.AppendLine("Update TBA012 set C01=N'進貨其他費用' where A01='5202'")
            Case Else
                sb.Clear()
                ' For the non-MSSQL database, the amount columns are declared as double instead of
                ' DECIMAL(16,2).
                sb.AppendLine("alter table TBA011 add C36 double Null")
                sb.AppendLine("alter table TBA011 add C37 double Null")
                sb.AppendLine("Update TBA011 Set C36=0,C37=0")

                sb.AppendLine("alter table TBB005 add C03 double Null")
                sb.AppendLine("alter table TBB005 add C04 double Null")
                sb.AppendLine("alter table TBB005 add C05 double Null")
                sb.AppendLine("Update TBB005 Set C03=0,C04=0,C05=0")

                sb.AppendLine("Update TBA012 set C01='進貨其他費用' where A01='5202'")
        End Select

        sArrSql = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(sArrSql) - 1
            DB.objCmd.CommandText = sArrSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' This multi-line SELECT INTO is sent as one command rather than split, because its lines
        ' form a single statement. The target name comes from Ft_TableTemp("subInventoryQty").
        sb.AppendLine("Select a.C01 as A01,a.A02,0 as C01,' ' as C02,sum(a.C02) as C03,0 as C04,0 as C05")
        sb.AppendLine("into " & Ft_TableTemp("subInventoryQty") & " from TBB011L a ")
        sb.AppendLine("inner join TBB009L b on a.A01=b.A01 and a.A02=b.A02 ")
        ' Only detail rows whose TBB009L header has C33='B' are counted. Rows are grouped by a.C01
        ' and a.A02, a.C02 is summed into C03, and the other value columns are filled with 0 or a
        ' blank.
        sb.AppendLine("where b.C33='B'")
        sb.AppendLine("Group by a.C01,a.A02")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()

        ' InventoryQtyDiff runs on Fun_Days.AdoConn1, not on DB, and only after the SELECT INTO
        ' above has completed.
        InventoryQtyDiff(Fun_Days.AdoConn1)

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='10054'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10054"
    End Sub
    ''' <summary>
    ''' Adds a one-character column C02 to TBB149 and sets it to 'B' on every existing row.
    ''' </summary>
    Private Sub Update10055(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim sArrSql() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBB149 add C02 char(1) Null")
                sb.AppendLine("Update TBB149 Set C02='B'")
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBB149 add C02 char(1) Null")
                sb.AppendLine("Update TBB149 Set C02='B'")
        End Select

        sArrSql = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(sArrSql) - 1
            DB.objCmd.CommandText = sArrSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()

        sb.AppendLine(" Update TBA021 set C06='10055'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10055"
    End Sub
    ''' <summary>
    ''' Adds C39 to TBA001. The UPDATE that follows writes 'Y' into C37 on every row, replacing the
    ''' 'B' that Update10053 stored there, and leaves C39 null.
    ''' </summary>
    Private Sub Update10056(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim sArrSql() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C39 char(1) Null")
                sb.AppendLine("Update TBA001 Set C37='Y'")
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C39 char(1) Null")
                sb.AppendLine("Update TBA001 Set C37='Y'")
        End Select

        sArrSql = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(sArrSql) - 1
            DB.objCmd.CommandText = sArrSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()

        sb.AppendLine(" Update TBA021 set C06='10056'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10056"
    End Sub
    ''' <summary>
    ''' Adds a one-character flag C40 to TBA001 and sets it to 'N' on every existing row.
    ''' </summary>
    Private Sub Update10058(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim sArrSql() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C40 char(1) Null")
                sb.AppendLine("Update TBA001 Set C40='N'")
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C40 char(1) Null")
                sb.AppendLine("Update TBA001 Set C40='N'")
        End Select

        sArrSql = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(sArrSql) - 1
            DB.objCmd.CommandText = sArrSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()

        sb.AppendLine(" Update TBA021 set C06='10058'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10058"
    End Sub
    ''' <summary>
    ''' Issues no schema SQL of its own. It calls SubAddTBA003 with "1048" and then "1049" on the
    ''' same connection before writing the version stamp.
    ''' </summary>
    Private Sub Update10059(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Call SubAddTBA003(DB, "1048")
        Call SubAddTBA003(DB, "1049")

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='10059'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10059"
    End Sub
    ''' <summary>
    ''' Creates table TBC001, adds four flag and count columns to TBA001 with defaults of 'N' and 0,
    ''' and replaces the text '卡/券' with '回數券' in the C01 values of TBA012 and TBA011.
    ''' </summary>
    Private Sub Update10060(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim sArrSql() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' CREATE TABLE spans several lines but is one statement, so it is executed whole.
                ' Splitting on CR here would send incomplete fragments.
                sb.AppendLine("Create Table TBC001")
                sb.AppendLine("(A01 DateTime ,")
                sb.AppendLine("C01 nvarchar(10) Null,")
                sb.AppendLine("C02 nchar(12) Null,")
                sb.AppendLine("C03 decimal (16,2) Null,")
                sb.AppendLine("C04 nchar(12) Null,")
                sb.AppendLine("C05 nvarchar(200) Null,")
                ' A01, a DateTime, is the only key column, so two rows with the same timestamp
                ' cannot both be stored.
                sb.AppendLine("PRIMARY KEY (A01))")
                DB.objCmd.CommandText = sb.ToString()
                DB.objCmd.ExecuteNonQuery()
            Case Else
                sb.Clear()
                sb.AppendLine("Create Table TBC001")
                sb.AppendLine("(A01 DateTime ,")
                sb.AppendLine("C01 varchar(10) Null,")
                sb.AppendLine("C02 char(12) Null,")
                sb.AppendLine("C03 double Null,")
                sb.AppendLine("C04 char(12) Null,")
                sb.AppendLine("C05 varchar(200) Null,")
                sb.AppendLine("PRIMARY KEY (A01))")
                DB.objCmd.CommandText = sb.ToString()
                DB.objCmd.ExecuteNonQuery()
        End Select
        Select Case PubDBType
            Case "MSSQL"
                ' Clearing here discards the CREATE TABLE text, which has already been executed,
                ' before the split batch is built.
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C41 char(1) Null")
                sb.AppendLine("alter table TBA001 add C42 int Null")
                sb.AppendLine("alter table TBA001 add C43 char(1) Null")
                sb.AppendLine("alter table TBA001 add C44 int Null")

                sb.AppendLine("Update TBA001 Set C41='N',C42=0,C43='N',C44=0")

                ' On MSSQL the substitution is done on the server with replace(), using one UPDATE
                ' per table.
                sb.AppendLine("Update TBA012 Set C01=replace(C01,'卡/券','回數券')")
                sb.AppendLine("Update TBA011 Set C01=replace(C01,'卡/券','回數券')")
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C41 char(1) Null")
                sb.AppendLine("alter table TBA001 add C42 int Null")
                sb.AppendLine("alter table TBA001 add C43 char(1) Null")
                sb.AppendLine("alter table TBA001 add C44 int Null")

                sb.AppendLine("Update TBA001 Set C41='N',C42=0,C43='N',C44=0")

                ' The other branch reads every row of TBA012 and then TBA011 through AdoConn1. It
                ' appends one UPDATE per row, with the substitution done in VB, to the same batch
                ' that holds the TBA001 statements.
                Dim Tlsql, UP01 As String
                Dim tmpData As New DataTable
                Tlsql = " select A01,C01 from TBA012"

                AdoConn1.objCmd.CommandText = Tlsql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(tmpData)
                For i As Integer = 0 To tmpData.Rows.Count - 1
                    ' SqlInsert(..., False) turns each cell into a SQL literal, and Replace then
                    ' runs on the whole statement text. For example, a C01 value of '卡/券明細' is
                    ' written back as '回數券明細'. Rows without the text still get an UPDATE, which
                    ' rewrites their unchanged value.
                    UP01 = String.Format("Update TBA012 set C01={0} where A01={1}", SqlInsert(tmpData.Rows(i)("C01"), False), SqlInsert(tmpData.Rows(i)("A01"), False))
                    sb.AppendLine(UP01.Replace("卡/券", "回數券"))
                Next
                ' Reset removes the TBA012 columns as well as the rows, so the next Fill builds
                ' the TBA011 schema from scratch.
                tmpData.Clear()
                tmpData.Reset()
                Tlsql = " select A01,C01 from TBA011"

                AdoConn1.objCmd.CommandText = Tlsql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(tmpData)
                For i As Integer = 0 To tmpData.Rows.Count - 1
                    UP01 = String.Format("Update TBA011 set C01={0} where A01={1}", SqlInsert(tmpData.Rows(i)("C01"), False), SqlInsert(tmpData.Rows(i)("A01"), False))
                    sb.AppendLine(UP01.Replace("卡/券", "回數券"))
                Next
                tmpData.Clear()
                tmpData.Reset()
        End Select

        ' If both tables are empty, no per-row UPDATEs are appended and only the TBA001 statements
        ' run.
        sArrSql = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(sArrSql) - 1
            DB.objCmd.CommandText = sArrSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()

        sb.AppendLine(" Update TBA021 set C06='10060'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10060"
    End Sub
    ''' <summary>
    ''' Creates four two- or three-column tables keyed on a five-character A01. Each CREATE TABLE is
    ''' executed as its own command, so there is no split loop in this step.
    ''' </summary>
    Private Sub Update10061(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("Create Table TBA011PrTy")
                sb.AppendLine("(A01 nchar(5),")
                sb.AppendLine("C01 nvarchar(10) Null,")
                sb.AppendLine("PRIMARY KEY (A01))")
                DB.objCmd.CommandText = sb.ToString()
                DB.objCmd.ExecuteNonQuery()
                ' The builder is cleared between tables so each command holds exactly one CREATE
                ' TABLE.
                sb.Clear()
                sb.AppendLine("Create Table TBA011Pr")
                sb.AppendLine("(A01 nchar(5),")
                sb.AppendLine("C01 nchar(20) Null,")
                sb.AppendLine("C02 decimal(11,2) Null,")
                sb.AppendLine("PRIMARY KEY (A01))")
                DB.objCmd.CommandText = sb.ToString()
                DB.objCmd.ExecuteNonQuery()
                sb.Clear()
                sb.AppendLine("Create Table TBA011dtTy")
                sb.AppendLine("(A01 nchar(5),")
                sb.AppendLine("C01 nvarchar(10) Null,")
                sb.AppendLine("PRIMARY KEY (A01))")
                DB.objCmd.CommandText = sb.ToString()
                DB.objCmd.ExecuteNonQuery()
                sb.Clear()
                sb.AppendLine("Create Table TBA011dt")
                sb.AppendLine("(A01 nchar(5),")
                sb.AppendLine("C01 nchar(20) Null,")
                sb.AppendLine("C02 decimal(11,2) Null,")
                sb.AppendLine("PRIMARY KEY (A01))")
                DB.objCmd.CommandText = sb.ToString()
                DB.objCmd.ExecuteNonQuery()
            Case Else
                sb.Clear()
                sb.AppendLine("Create Table TBA011PrTy")
                sb.AppendLine("(A01 char(5),")
                sb.AppendLine("C01 varchar(10) Null,")
                sb.AppendLine("PRIMARY KEY (A01))")
                DB.objCmd.CommandText = sb.ToString()
                DB.objCmd.ExecuteNonQuery()
                sb.Clear()
                sb.AppendLine("Create Table TBA011Pr")
                sb.AppendLine("(A01 char(5),")
                sb.AppendLine("C01 char(20) Null,")
                sb.AppendLine("C02 double Null,")
                sb.AppendLine("PRIMARY KEY (A01))")
                DB.objCmd.CommandText = sb.ToString()
                DB.objCmd.ExecuteNonQuery()
                sb.Clear()
                sb.AppendLine("Create Table TBA011dtTy")
                sb.AppendLine("(A01 char(5),")
                sb.AppendLine("C01 varchar(10) Null,")
                sb.AppendLine("PRIMARY KEY (A01))")
                DB.objCmd.CommandText = sb.ToString()
                DB.objCmd.ExecuteNonQuery()
                sb.Clear()
                sb.AppendLine("Create Table TBA011dt")
                sb.AppendLine("(A01 char(5),")
                sb.AppendLine("C01 char(20) Null,")
                sb.AppendLine("C02 double Null,")
                sb.AppendLine("PRIMARY KEY (A01))")
                DB.objCmd.CommandText = sb.ToString()
                DB.objCmd.ExecuteNonQuery()
        End Select

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='10061'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10061"
    End Sub
    ''' <summary>
    ''' Adds amount column C06 to TBC001 and sets it to 0. It must run after Update10060, because
    ''' TBC001 does not exist before that step.
    ''' </summary>
    Private Sub Update10062(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim sArrSql() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBC001 add C06 decimal (16,2) Null")
                sb.AppendLine("Update TBC001 Set C06=0")
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBC001 add C06 double Null")
                sb.AppendLine("Update TBC001 Set C06=0")
        End Select

        sArrSql = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(sArrSql) - 1
            DB.objCmd.CommandText = sArrSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()

        sb.AppendLine(" Update TBA021 set C06='10062'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10062"
    End Sub
    ''' <summary>
    ''' Adds a one-character flag C45 to TBA001 and sets it to 'N' on every existing row.
    ''' </summary>
    Private Sub Update10063(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim sArrSql() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C45 char(1) Null")
                sb.AppendLine("Update TBA001 Set C45='N'")
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C45 char(1) Null")
                sb.AppendLine("Update TBA001 Set C45='N'")
        End Select

        sArrSql = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(sArrSql) - 1
            DB.objCmd.CommandText = sArrSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()

        sb.AppendLine(" Update TBA021 set C06='10063'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10063"
    End Sub
    ''' <summary>
    ''' Recalculates TBA037.C35 for each A01 as the sum of C10+C11 in TBB009 minus the same sum in
    ''' TBB009R, ignoring C04 values of 'B'. For example, if C04 'X' totals 500 in TBB009 and 120 in
    ''' TBB009R, the first temp table holds 500 and -120, and C35 becomes 380.
    ''' </summary>
    Private Sub Update10065(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim sArrSql() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("select C04 as A01, sum(C10+C11) as C35 into " & Ft_TableTemp("TBA037G") & " from TBB009 where C04<>'B' group by C04 ")
                ' Negating the TBB009R total lets the following GROUP BY produce the net value by
                ' simple addition. An A01 that appears only in TBB009R ends up with a negative
                ' total.
                sb.AppendLine("insert into " & Ft_TableTemp("TBA037G") & " select C04 as A01, -sum(C10+C11) as C35 from TBB009R where C04<>'B' group by C04 ")
                sb.AppendLine("Select A01,sum(C35) as C35 into " & Ft_TableTemp("TBA037Temp") & " from " & Ft_TableTemp("TBA037G") & " Group by A01")
                ' Ft_Update_Join is called with TBA037 as the target, the summary temp table as
                ' the source, the assignment a.C35=b.C35 and the match a.A01=b.A01.
                sb.AppendLine(Ft_Update_Join("TBA037", Ft_TableTemp("TBA037Temp"), "a.C35=b.C35", "a.A01=b.A01"))
                ' The drops are placed after the update in the same split batch, because they run
                ' in order and the update must read the temp table first.
                sb.AppendLine("drop Table " & Ft_TableTemp("TBA037G"))
                sb.AppendLine("drop Table " & Ft_TableTemp("TBA037Temp"))
            Case Else
                sb.Clear()
                sb.AppendLine("select C04 as A01, sum(C10+C11) as C35 into " & Ft_TableTemp("TBA037G") & " from TBB009 where C04<>'B' group by C04 ")
                sb.AppendLine("insert into " & Ft_TableTemp("TBA037G") & " select C04 as A01, -sum(C10+C11) as C35 from TBB009R where C04<>'B' group by C04 ")
                sb.AppendLine("Select A01,sum(C35) as C35 into " & Ft_TableTemp("TBA037Temp") & " from " & Ft_TableTemp("TBA037G") & " Group by A01")
                sb.AppendLine(Ft_Update_Join("TBA037", Ft_TableTemp("TBA037Temp"), "a.C35=b.C35", "a.A01=b.A01"))
                sb.AppendLine("drop Table " & Ft_TableTemp("TBA037G"))
                sb.AppendLine("drop Table " & Ft_TableTemp("TBA037Temp"))
        End Select

        sArrSql = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(sArrSql) - 1
            DB.objCmd.CommandText = sArrSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()

        sb.AppendLine(" Update TBA021 set C06='10065'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10065"
    End Sub
    ''' <summary>
    ''' Adds a one-character column C46 to TBA001 and sets it to 'B' on every existing row.
    ''' </summary>
    Private Sub Update10066(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim sArrSql() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C46 char(1) Null")
                sb.AppendLine("Update TBA001 Set C46='B'")
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C46 char(1) Null")
                sb.AppendLine("Update TBA001 Set C46='B'")
        End Select

        sArrSql = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(sArrSql) - 1
            DB.objCmd.CommandText = sArrSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()

        sb.AppendLine(" Update TBA021 set C06='10066'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' This is the last stamp in this part of the chain, so after this step TBA021.C06 and
        ' PcnMinDBNo both read '10066'.
        PcnMinDBNo = "10066"
    End Sub
End Module
