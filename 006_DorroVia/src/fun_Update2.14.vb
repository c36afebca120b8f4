' Applies three numbered schema upgrade steps to the database, each one a private Sub that takes
' an open ClassDB and its own step number. Every step follows the same path: it shows a progress
' message on frmLogImage, reads TBA021 and stamps its C15 column when that column exists, runs DDL
' and backfill updates chosen by PubDBType ("MSSQL" or any other value), and finally writes the
' step number into TBA021.C06 and the shared PcnMinDBNo. Read failures from GetDataTable come back
' in an error string and are turned into a raised VB error, which aborts the step before its
' number is recorded. The new step number is always written last, so a step that stops partway
' leaves the previously recorded number in place.
Partial Module fun_Update2
    ''' <summary>
    ''' Adds five columns, C66 to C70, to both TBB009T and TBB009R. It then sets those columns on
    ''' every existing row to empty strings and 0. The ALTER statements fail if a column is already
    ''' present, so the step relies on running only once against a given database.
    ''' </summary>
    Private Sub Update10774(ByRef DB As ClassDB, ByVal bycNo As String)
        ' The message reads "Upgrading 「step number」, please wait patiently." Refresh repaints the
        ' form at once, because the commands that follow run synchronously on the same thread and
        ' would otherwise hold back the redraw.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sqlstr1 As New Text.StringBuilder
        Dim PmtStr As String = ""
        Dim rsPmio As New DataTable
        Dim PmErrStr As String = ""
        PmtStr = "select * from TBA021 "
        ' GetDataTable does not throw on failure. It reports the problem through PmErrStr, so any
        ' non-blank text there is treated as an error and re-raised with that text as the
        ' description.
        rsPmio = DB.GetDataTable(DB, PmtStr, PmErrStr)
        If PmErrStr.Trim <> "" Then
            Err.Description = PmErrStr
            Err.Raise(1)
        End If

        ' Columns.IndexOf returns -1 when the column is absent, so the stamp is skipped on
        ' databases whose TBA021 has no C15 column.
        If rsPmio.Columns.IndexOf("C15") > 0 Then
            ' Every row of TBA021 gets the value of getDayyyyyMMddHHmmssfff, passed through
            ' SqlInsert with False to build the literal. The statement has no WHERE clause.
            PmtStr = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff, False))
            DB.objCmd.CommandText = PmtStr
            DB.objCmd.ExecuteNonQuery()
        End If

        ' The loaded copy of TBA021 is only used for the column check above. Clear drops its rows
        ' and Reset drops its schema.
        rsPmio.Clear()
        rsPmio.Reset()
        sqlstr1.Clear()
        ' PubDBType picks the column types. "MSSQL" gets nvarchar and Decimal(16,4), and every
        ' other value gets varchar and double. Each ALTER here runs as its own command.
        Select Case PubDBType
            Case "MSSQL"
                PmtStr = String.Format(" ALTER TABLE  TBB009T add C66 nvarchar(200) null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = String.Format(" ALTER TABLE  TBB009T add C67 nvarchar(100) null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = String.Format(" ALTER TABLE  TBB009T add C68 nvarchar(100) null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = String.Format(" ALTER TABLE  TBB009T add C69 nvarchar(100) null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = String.Format(" ALTER TABLE  TBB009T add C70 Decimal(16,4) null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                ' ALTER ... add leaves the new nullable columns NULL on existing rows. This update
                ' replaces those NULLs with '' for the text columns and 0 for C70.
                PmtStr = "Update TBB009T set C66='',C67='',C68='',C69='',C70=0"
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()

                PmtStr = String.Format(" ALTER TABLE  TBB009R add C66 nvarchar(200) null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = String.Format(" ALTER TABLE  TBB009R add C67 nvarchar(100) null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = String.Format(" ALTER TABLE  TBB009R add C68 nvarchar(100) null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = String.Format(" ALTER TABLE  TBB009R add C69 nvarchar(100) null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = String.Format(" ALTER TABLE  TBB009R add C70 Decimal(16,4) null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = "Update TBB009R set C66='',C67='',C68='',C69='',C70=0"
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()

            ' Same columns as the MSSQL branch, with varchar in place of nvarchar and double in
            ' place of Decimal(16,4).
            Case Else
                PmtStr = String.Format(" ALTER TABLE  TBB009T add C66 varchar(200) null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = String.Format(" ALTER TABLE  TBB009T add C67 varchar(100) null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = String.Format(" ALTER TABLE  TBB009T add C68 varchar(100) null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = String.Format(" ALTER TABLE  TBB009T add C69 varchar(100) null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = String.Format(" ALTER TABLE  TBB009T add C70 double null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = "Update TBB009T set C66='',C67='',C68='',C69='',C70=0"
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()

                PmtStr = String.Format(" ALTER TABLE  TBB009R add C66 varchar(200) null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = String.Format(" ALTER TABLE  TBB009R add C67 varchar(100) null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = String.Format(" ALTER TABLE  TBB009R add C68 varchar(100) null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = String.Format(" ALTER TABLE  TBB009R add C69 varchar(100) null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = String.Format(" ALTER TABLE  TBB009R add C70 double null")
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
                PmtStr = "Update TBB009R set C66='',C67='',C68='',C69='',C70=0"
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
        End Select

        sqlstr1.Clear()
        ' Recording the step number is the last statement, so it happens only if every command
        ' above succeeded. bycNo is concatenated directly between quotes, so it must not contain a
        ' single quote.
        sqlstr1.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sqlstr1.ToString
        DB.objCmd.ExecuteNonQuery()
        ' Keeps the in-memory step number in line with the value just written to TBA021.C06.
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Creates table TBB006RPGS and sets flags C841 and C842 to 'B' on every row of TBA001M. It
    ''' also sets TBA001M.C956 to 'A', but only when at least one TBA011 row has a non-empty C51.
    ''' CREATE TABLE fails if the table already exists, so the step relies on running once.
    ''' </summary>
    Private Sub Update10777(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sqlstr1 As New Text.StringBuilder
        Dim PmtStr As String = ""
        Dim rsPmio As New DataTable
        Dim PmErrStr As String = ""
        PmtStr = "select * from TBA021 "
        rsPmio = DB.GetDataTable(DB, PmtStr, PmErrStr)
        If PmErrStr.Trim <> "" Then
            Err.Description = PmErrStr
            Err.Raise(1)
        End If

        If rsPmio.Columns.IndexOf("C15") > 0 Then
            PmtStr = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff, False))
            DB.objCmd.CommandText = PmtStr
            DB.objCmd.ExecuteNonQuery()
        End If

        rsPmio.Clear()
        rsPmio.Reset()
        sqlstr1.Clear()
        Select Case PubDBType
            Case "MSSQL"
                ' The key is made of the eight A-columns. Because they form the primary key, SQL
                ' Server makes them NOT NULL, while C01 to C11 are declared nullable.
                PmtStr = " Create Table TBB006RPGS "
                PmtStr = PmtStr & "(A01 char (5), "
                PmtStr = PmtStr & "A02 nchar (26), "
                PmtStr = PmtStr & "A03 int, "
                PmtStr = PmtStr & "A04 char (19), "
                PmtStr = PmtStr & "A05 char (20), "
                PmtStr = PmtStr & "A06 char (10), "
                PmtStr = PmtStr & "A07 char (20), "
                PmtStr = PmtStr & "A08 char (10), "
                PmtStr = PmtStr & "C01 char (10) Null, "
                PmtStr = PmtStr & "C02 decimal (16,4) Null, "
                PmtStr = PmtStr & "C03 decimal (16,4) Null, "
                PmtStr = PmtStr & "C04 decimal (16,4) Null, "
                PmtStr = PmtStr & "C05 varchar (30) Null, "
                PmtStr = PmtStr & "C06 nvarchar (255) Null, "
                PmtStr = PmtStr & "C07 nvarchar (255) Null, "
                PmtStr = PmtStr & "C08 varchar (20) Null, "
                PmtStr = PmtStr & "C09 varchar (20) Null, "
                PmtStr = PmtStr & "C10 char (19) Null, "
                PmtStr = PmtStr & "C11 char (19) Null, "
                PmtStr = PmtStr & "PRIMARY KEY  (A01,A02,A03,A04,A05,A06,A07,A08)) "
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()

            Case Else
                ' The layout matches the MSSQL branch except that A02 is char rather than nchar.
                ' C02 to C04 are double rather than decimal(16,4), and C06 and C07 are varchar
                ' rather than nvarchar.
                PmtStr = " Create Table TBB006RPGS "
                PmtStr = PmtStr & "(A01 char (5), "
                PmtStr = PmtStr & "A02 char (26), "
                PmtStr = PmtStr & "A03 int, "
                PmtStr = PmtStr & "A04 char (19), "
                PmtStr = PmtStr & "A05 char (20), "
                PmtStr = PmtStr & "A06 char (10), "
                PmtStr = PmtStr & "A07 char (20), "
                PmtStr = PmtStr & "A08 char (10), "
                PmtStr = PmtStr & "C01 char (10) Null, "
                PmtStr = PmtStr & "C02 double Null, "
                PmtStr = PmtStr & "C03 double Null, "
                PmtStr = PmtStr & "C04 double Null, "
                PmtStr = PmtStr & "C05 varchar (30) Null, "
                PmtStr = PmtStr & "C06 varchar (255) Null, "
                PmtStr = PmtStr & "C07 varchar (255) Null, "
                PmtStr = PmtStr & "C08 varchar (20) Null, "
                PmtStr = PmtStr & "C09 varchar (20) Null, "
                PmtStr = PmtStr & "C10 char (19) Null, "
                PmtStr = PmtStr & "C11 char (19) Null, "
                PmtStr = PmtStr & "PRIMARY KEY  (A01,A02,A03,A04,A05,A06,A07,A08)) "
                DB.objCmd.CommandText = PmtStr
                DB.objCmd.ExecuteNonQuery()
        End Select
        ' No WHERE clause, so every TBA001M row gets 'B' in both columns.
        PmtStr = " update TBA001M set C841='B',C842='B'"
        DB.objCmd.CommandText = PmtStr
        DB.objCmd.ExecuteNonQuery()
        Dim rsx As New DataTable
        ' Only the existence of a matching row matters, so one row is enough. Rows where C51 is
        ' NULL are excluded along with empty ones, because a comparison with NULL is never true.
        ' This read goes through AdoConn1, while the writes go through DB.
        PmtStr = " select top 1 A01 from TBA011 where C51<>''"
        rsx = AdoConn1.GetDataTable(AdoConn1, PmtStr, PmErrStr)
        If PmErrStr.Trim <> "" Then
            Err.Description = PmErrStr
            Err.Raise(1)
        End If
        ' For example, if any TBA011 row has C51 equal to 'X', every TBA001M row gets C956 = 'A'.
        ' If none does, C956 is left untouched.
        If rsx.Rows.Count >= 1 Then
            PmtStr = "update TBA001M set C956='A' "
            DB.objCmd.CommandText = PmtStr
            DB.objCmd.ExecuteNonQuery()
        End If

        sqlstr1.Clear()
        sqlstr1.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sqlstr1.ToString
        DB.objCmd.ExecuteNonQuery()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds C30 to C37 to TBB183 and TBB187, C416 to C435 to TBA001WHM, and C961 to C970 to
    ''' TBA001M. The new columns are filled with zeros, empty strings or 'B'. It then rewrites C355
    ''' and C364 on every TBA001WHM row from the old C355 code.
    ''' </summary>
    Private Sub Update10779(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sqlstr1 As New Text.StringBuilder
        Dim PmtStr As String = ""
        Dim rsPmio As New DataTable
        Dim PmErrStr As String = ""
        PmtStr = "select * from TBA021 "
        rsPmio = DB.GetDataTable(DB, PmtStr, PmErrStr)
        If PmErrStr.Trim <> "" Then
            Err.Description = PmErrStr
            Err.Raise(1)
        End If

        If rsPmio.Columns.IndexOf("C15") > 0 Then
            PmtStr = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff, False))
            DB.objCmd.CommandText = PmtStr
            DB.objCmd.ExecuteNonQuery()
        End If

        rsPmio.Clear()
        rsPmio.Reset()
        sqlstr1.Clear()
        Select Case PubDBType
            Case "MSSQL"
                ' On MSSQL the eight ALTERs are sent together as one batch, with the statements
                ' separated by the line breaks from AppendLine.
                sqlstr1.Clear()
                sqlstr1.AppendLine("ALTER TABLE TBB183 add C30 decimal(16,4) null")
                sqlstr1.AppendLine("ALTER TABLE TBB183 add C31 char(10) null")
                sqlstr1.AppendLine("ALTER TABLE TBB183 add C32 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBB183 add C33 char(12) null")
                sqlstr1.AppendLine("ALTER TABLE TBB183 add C34 char(10) null")
                sqlstr1.AppendLine("ALTER TABLE TBB183 add C35 char(15) null")
                sqlstr1.AppendLine("ALTER TABLE TBB183 add C36 decimal(16,4) null")
                sqlstr1.AppendLine("ALTER TABLE TBB183 add C37 decimal(16,4) null")

                DB.objCmd.CommandText = sqlstr1.ToString
                DB.objCmd.ExecuteNonQuery()
                ' The backfill UPDATE is executed separately from the ALTERs. SQL Server compiles
                ' a batch as a whole, so an UPDATE that names columns added earlier in the same
                ' batch would fail with an invalid-column error.
                sqlstr1.Clear()
                sqlstr1.AppendLine("Update TBB183 set C30=0,C31='',C32='',C33='',C34='',C35='',C36=0,C37=0")
                DB.objCmd.CommandText = sqlstr1.ToString
                DB.objCmd.ExecuteNonQuery()

                sqlstr1.Clear()
                sqlstr1.AppendLine("ALTER TABLE TBB187 add C30 decimal(16,4) null")
                sqlstr1.AppendLine("ALTER TABLE TBB187 add C31 char(10) null")
                sqlstr1.AppendLine("ALTER TABLE TBB187 add C32 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBB187 add C33 char(12) null")
                sqlstr1.AppendLine("ALTER TABLE TBB187 add C34 char(10) null")
                sqlstr1.AppendLine("ALTER TABLE TBB187 add C35 char(15) null")
                sqlstr1.AppendLine("ALTER TABLE TBB187 add C36 decimal(16,4) null")
                sqlstr1.AppendLine("ALTER TABLE TBB187 add C37 decimal(16,4) null")

                DB.objCmd.CommandText = sqlstr1.ToString
                DB.objCmd.ExecuteNonQuery()
                sqlstr1.Clear()
                sqlstr1.AppendLine("Update TBB187 set C30=0,C31='',C32='',C33='',C34='',C35='',C36=0,C37=0")
                DB.objCmd.CommandText = sqlstr1.ToString
                DB.objCmd.ExecuteNonQuery()
                'TBA001WHM
                sqlstr1.Clear()
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C416 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C417 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C418 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C419 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C420 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C421 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C422 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C423 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C424 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C425 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C426 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C427 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C428 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C429 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C430 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C431 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C432 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C433 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C434 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C435 char(1) null")

                DB.objCmd.CommandText = sqlstr1.ToString
                DB.objCmd.ExecuteNonQuery()
                sqlstr1.Clear()
                ' The three string pieces form a single UPDATE that sets all twenty new columns to
                ' 'B' on every row.
                PmtStr = "Update TBA001WHM set C416 ='B',C417='B',C418='B',C419='B'"
                PmtStr = PmtStr & ",C420 ='B',C421='B',C422='B',C423='B',C424='B',C425='B',C426='B',C427='B',C428='B',C429='B'"
                PmtStr = PmtStr & ",C430 ='B',C431='B',C432='B',C433='B',C434='B',C435='B'"
                sqlstr1.AppendLine(PmtStr)
                DB.objCmd.CommandText = sqlstr1.ToString
                DB.objCmd.ExecuteNonQuery()

                'TBA001M
                sqlstr1.Clear()
                ' Ten one-character columns, C961 to C970, added in one batch and then set to 'B'
                ' in a separate command, for the same batch-compilation reason as above.
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C961 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C962 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C963 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C964 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C965 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C966 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C967 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C968 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C969 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C970 char(1) null")

                DB.objCmd.CommandText = sqlstr1.ToString
                DB.objCmd.ExecuteNonQuery()
                sqlstr1.Clear()
                PmtStr = "Update TBA001M set C961='B',C962='B',C963='B',C964='B',C965='B',C966='B',C967='B',C968='B',C969='B',C970='B'"
                sqlstr1.AppendLine(PmtStr)
                DB.objCmd.CommandText = sqlstr1.ToString
                DB.objCmd.ExecuteNonQuery()
                sqlstr1.Clear()
            Case Else
                ' For other database types, every ALTER and UPDATE is appended to one builder, in
                ' the same order as the MSSQL branch. It is then split and run one statement per
                ' ExecuteNonQuery further down. Each UPDATE follows the ALTERs for its table, so
                ' its columns exist by the time it runs.
                sqlstr1.Clear()
                sqlstr1.AppendLine("ALTER TABLE TBB183 add C30 double null")
                sqlstr1.AppendLine("ALTER TABLE TBB183 add C31 char(10) null")
                sqlstr1.AppendLine("ALTER TABLE TBB183 add C32 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBB183 add C33 char(12) null")
                sqlstr1.AppendLine("ALTER TABLE TBB183 add C34 char(10) null")
                sqlstr1.AppendLine("ALTER TABLE TBB183 add C35 char(15) null")
                sqlstr1.AppendLine("ALTER TABLE TBB183 add C36 double null")
                sqlstr1.AppendLine("ALTER TABLE TBB183 add C37 double null")
                sqlstr1.AppendLine("Update TBB183 set C30=0,C31='',C32='',C33='',C34='',C35='',C36=0,C37=0")

                sqlstr1.AppendLine("ALTER TABLE TBB187 add C30 decimal(16,4) null")
                sqlstr1.AppendLine("ALTER TABLE TBB187 add C31 char(10) null")
                sqlstr1.AppendLine("ALTER TABLE TBB187 add C32 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBB187 add C33 char(12) null")
                sqlstr1.AppendLine("ALTER TABLE TBB187 add C34 char(10) null")
                sqlstr1.AppendLine("ALTER TABLE TBB187 add C35 char(15) null")
                sqlstr1.AppendLine("ALTER TABLE TBB187 add C36 double null")
                sqlstr1.AppendLine("ALTER TABLE TBB187 add C37 double null")
                sqlstr1.AppendLine("Update TBB187 set C30=0,C31='',C32='',C33='',C34='',C35='',C36=0,C37=0")
                'TBA001WHM
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C416 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C417 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C418 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C419 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C420 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C421 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C422 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C423 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C424 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C425 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C426 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C427 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C428 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C429 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C430 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C431 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C432 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C433 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C434 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001WHM add C435 char(1) null")
                PmtStr = "Update TBA001WHM set C416 ='B',C417='B',C418='B',C419='B'"
                PmtStr = PmtStr & ",C420 ='B',C421='B',C422='B',C423='B',C424='B',C425='B',C426='B',C427='B',C428='B',C429='B'"
                PmtStr = PmtStr & ",C430 ='B',C431='B',C432='B',C433='B',C434='B',C435='B'"
                sqlstr1.AppendLine(PmtStr)
                'TBA001M
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C961 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C962 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C963 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C964 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C965 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C966 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C967 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C968 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C969 char(1) null")
                sqlstr1.AppendLine("ALTER TABLE TBA001M add C970 char(1) null")
                PmtStr = "Update TBA001M set C961='B',C962='B',C963='B',C964='B',C965='B',C966='B',C967='B',C968='B',C969='B',C970='B'"
                sqlstr1.AppendLine(PmtStr)

                ' AppendLine ends each statement with CR LF, so splitting on CR (Chr(13)) gives
                ' one statement per element. Every element after the first starts with the
                ' leftover LF. The last element is only what follows the final CR. For example,
                ' "A" CR LF "B" CR LF splits into {"A", LF "B", LF}. UBound is 2, so the loop runs
                ' indices 0 and 1 and never executes the trailing fragment.
                Dim arrSql() As String = sqlstr1.ToString.Split(Chr(13))
                For I As Integer = 0 To UBound(arrSql) - 1
                    ' Skips elements that are blank after trimming, so an empty piece is never
                    ' sent as a command.
                    If Trim(arrSql(I)) <> "" Then
                        DB.objCmd.CommandText = arrSql(I)
                        DB.objCmd.ExecuteNonQuery()
                    End If
                Next
                sqlstr1.Clear()
        End Select
        ' Remaps the old single C355 code into a pair of C355 and C364 values for each TBA001WHM
        ' row. Rows are read through AdoConn1 and updated one by one through DB, keyed on A01.
        ' C364 is not added in this step, so it must already exist in TBA001WHM.
        Dim rsc As New DataTable
        PmtStr = " select A01,C355 from TBA001WHM "
        rsc = AdoConn1.GetDataTable(AdoConn1, PmtStr, PmErrStr)
        If PmErrStr.Trim <> "" Then
            Err.Description = PmErrStr
            Err.Raise(1)
        End If
        ' The rows are iterated from the loaded DataTable, so the updates made inside the loop do
        ' not change what is being iterated. Running the loop a second time would remap values
        ' that were already converted. For example, 'A' becomes 'B' on the first pass and then
        ' falls to Case Else on the second.
        For Each dr As DataRow In rsc.Rows
            ' Appending "" turns a DBNull C355 into an empty string. A NULL or blank code
            ' therefore reaches Case Else and becomes C355 'B', C364 'B'.
            Dim by As String = Trim(dr("C355") & "")
            Select Case by
                ' Worked mappings: 'D' becomes C355 'B', C364 'E', and 'G' becomes C355 'F', C364
                ' 'E'. 'E' keeps C355 'E' and also sets C364 'E'.
                Case "A"
                    PuC355 = "B"
                    PuC364 = "A"
                Case "C"
                    PuC355 = "B"
                    PuC364 = "C"
                Case "D"
                    PuC355 = "B"
                    PuC364 = "E"
                Case "E"
                    PuC355 = "E"
                    PuC364 = "E"
                Case "F"
                    PuC355 = "F"
                    PuC364 = "B"
                Case "G"
                    PuC355 = "F"
                    PuC364 = "E"
                Case "H"
                    PuC355 = "F"
                    PuC364 = "A"
                Case "I"
                    PuC355 = "F"
                    PuC364 = "C"
                Case Else
                    PuC355 = "B"
                    PuC364 = "B"
            End Select
            ' PuC355 and PuC364 are both assigned in every branch of the Select above. No value
            ' carries over from the previous row.
            PmtStr = String.Format("Update TBA001WHM set C355={0}", SqlInsert(PuC355, False))
            PmtStr = PmtStr & String.Format(",C364={0}", SqlInsert(PuC364, False))
            ' A01 is the only filter. If several rows share an A01 value, they all receive the
            ' mapping computed from whichever of them is processed last.
            PmtStr = PmtStr & String.Format(" where A01={0}", SqlInsert(dr("A01") & "", False))
            DB.objCmd.CommandText = PmtStr
            DB.objCmd.ExecuteNonQuery()
        Next
        sqlstr1.Clear()
        ' Written only after all of this step's DDL and the C355 remapping have completed without
        ' error.
        sqlstr1.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sqlstr1.ToString
        DB.objCmd.ExecuteNonQuery()
        PcnMinDBNo = bycNo
    End Sub
End Module
