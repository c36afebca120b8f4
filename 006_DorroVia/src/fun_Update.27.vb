' Applies a run of database schema upgrades, each as a private Sub that takes an open ClassDB and
' the number of the step it performs. Every step shows that number on frmLogImage and clears the
' module-wide StringBuilder sb. It then puts one SQL statement per line into sb, choosing MSSQL
' types or a second dialect by PubDBType, and runs the lines one at a time through DB.objCmd. Only
' after all of them succeed does it write the number into TBA021.C06 and PcnMinDBNo. Later steps
' alter tables and columns that earlier steps create, so the steps must run in ascending order.
Option Explicit On
Imports EZTSlogic
Partial Module fun_Update

#Region "1200 1200 1200 1200"
    ''' <summary>
    ''' Adds two varchar(20) columns to each of ten tables (TBB006, TBB009T, TBB009, TBB009R,
    ''' TBB009D, TBB014, TBB016, TBB018, TBB020, TBB107) and blanks them. Both dialect branches send
    ''' identical text. The step expects these columns not to exist yet: a repeated ALTER ... ADD
    ''' raises an error, which stops the step before the version stamp is written.
    ''' </summary>
    Private Sub Update10368(ByRef DB As ClassDB, bycNo As String)
        ' The label shows the target step number inside the brackets. Refresh repaints the form
        ' now, because the statements below run synchronously and would keep it from redrawing
        ' until the step ends.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        ' sb is shared module state. Clearing it first drops anything an earlier step left behind,
        ' so only this step's statements are split and run.
        sb.Clear()
        Dim uTables() As String
        ' The exact text MSSQL selects the first branch. Any other value of PubDBType, including
        ' an empty one, falls through to Case Else.
        Select Case PubDBType
            Case "MSSQL"
                ' Each AppendLine must hold exactly one statement, because the text is later cut
                ' at carriage returns and each piece is sent as its own command.
                sb.AppendLine(" alter table TBB006 add C17 varchar(20) Null")
                sb.AppendLine(" alter table TBB006 add C18 varchar(20) Null")
                ' The columns are added as Null, so existing rows hold Null until this Update sets
                ' them to empty text. The Update has no WHERE clause and touches every row. It
                ' runs as a separate command after the ALTERs, which SQL Server requires because a
                ' batch cannot refer to a column that the same batch adds.
                sb.AppendLine(" Update TBB006 set C17='',C18=''")
                sb.AppendLine(" alter table TBB009T add C56 varchar(20) Null")
                sb.AppendLine(" alter table TBB009T add C57 varchar(20) Null")
                sb.AppendLine(" Update TBB009T set C56='',C57=''")
                sb.AppendLine(" alter table TBB009 add C56 varchar(20) Null")
                sb.AppendLine(" alter table TBB009 add C57 varchar(20) Null")
                sb.AppendLine(" Update TBB009 set C56='',C57=''")
                sb.AppendLine(" alter table TBB009R add C56 varchar(20) Null")
                sb.AppendLine(" alter table TBB009R add C57 varchar(20) Null")
                sb.AppendLine(" Update TBB009R set C56='',C57=''")
                sb.AppendLine(" alter table TBB009D add C56 varchar(20) Null")
                sb.AppendLine(" alter table TBB009D add C57 varchar(20) Null")
                sb.AppendLine(" Update TBB009D set C56='',C57=''")
                sb.AppendLine(" alter table TBB014 add C26 varchar(20) Null")
                sb.AppendLine(" alter table TBB014 add C27 varchar(20) Null")
                sb.AppendLine(" Update TBB014 set C26='',C27=''")
                sb.AppendLine(" alter table TBB016 add C16 varchar(20) Null")
                sb.AppendLine(" alter table TBB016 add C17 varchar(20) Null")
                sb.AppendLine(" Update TBB016 set C16='',C17=''")
                sb.AppendLine(" alter table TBB018 add C12 varchar(20) Null")
                sb.AppendLine(" alter table TBB018 add C13 varchar(20) Null")
                sb.AppendLine(" Update TBB018 set C12='',C13=''")
                sb.AppendLine(" alter table TBB020 add C11 varchar(20) Null")
                sb.AppendLine(" alter table TBB020 add C12 varchar(20) Null")
                sb.AppendLine(" Update TBB020 set C11='',C12=''")
                sb.AppendLine(" alter table TBB107 add C08 varchar(20) Null")
                sb.AppendLine(" alter table TBB107 add C09 varchar(20) Null")
                sb.AppendLine(" Update TBB107 set C08='',C09=''")
            ' The second dialect receives the same varchar(20) statements, so the ten tables end
            ' up with matching new columns whatever PubDBType says.
            Case Else
                sb.AppendLine(" alter table TBB006 add C17 varchar(20) Null")
                sb.AppendLine(" alter table TBB006 add C18 varchar(20) Null")
                sb.AppendLine(" Update TBB006 set C17='',C18=''")
                sb.AppendLine(" alter table TBB009T add C56 varchar(20) Null")
                sb.AppendLine(" alter table TBB009T add C57 varchar(20) Null")
                sb.AppendLine(" Update TBB009T set C56='',C57=''")
                sb.AppendLine(" alter table TBB009 add C56 varchar(20) Null")
                sb.AppendLine(" alter table TBB009 add C57 varchar(20) Null")
                sb.AppendLine(" Update TBB009 set C56='',C57=''")
                sb.AppendLine(" alter table TBB009R add C56 varchar(20) Null")
                sb.AppendLine(" alter table TBB009R add C57 varchar(20) Null")
                sb.AppendLine(" Update TBB009R set C56='',C57=''")
                sb.AppendLine(" alter table TBB009D add C56 varchar(20) Null")
                sb.AppendLine(" alter table TBB009D add C57 varchar(20) Null")
                sb.AppendLine(" Update TBB009D set C56='',C57=''")
                sb.AppendLine(" alter table TBB014 add C26 varchar(20) Null")
                sb.AppendLine(" alter table TBB014 add C27 varchar(20) Null")
                sb.AppendLine(" Update TBB014 set C26='',C27=''")
                sb.AppendLine(" alter table TBB016 add C16 varchar(20) Null")
                sb.AppendLine(" alter table TBB016 add C17 varchar(20) Null")
                sb.AppendLine(" Update TBB016 set C16='',C17=''")
                sb.AppendLine(" alter table TBB018 add C12 varchar(20) Null")
                sb.AppendLine(" alter table TBB018 add C13 varchar(20) Null")
                sb.AppendLine(" Update TBB018 set C12='',C13=''")
                sb.AppendLine(" alter table TBB020 add C11 varchar(20) Null")
                sb.AppendLine(" alter table TBB020 add C12 varchar(20) Null")
                sb.AppendLine(" Update TBB020 set C11='',C12=''")
                sb.AppendLine(" alter table TBB107 add C08 varchar(20) Null")
                sb.AppendLine(" alter table TBB107 add C09 varchar(20) Null")
                sb.AppendLine(" Update TBB107 set C08='',C09=''")
        End Select
        ' AppendLine ends each statement with CR LF, so splitting at CR gives one piece per
        ' statement. Every piece after the first starts with a leftover LF, which SQL reads as
        ' whitespace, and an empty piece follows the final line break. Here 30 statements give 31
        ' elements, UBound is 30, and the loop runs indexes 0 to 29.
        uTables = sb.ToString.Split(vbCr)
        ' Stopping one short of UBound skips the trailing empty piece. There is no error handling,
        ' so a failing statement throws out of the Sub, with earlier statements already applied
        ' and the stamp below unwritten.
        For i As Integer = 0 To UBound(uTables) - 1
            DB.objCmd.CommandText = uTables(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        ' Stores the finished step number in C06 on every row of TBA021. Quotes in bycNo are
        ' doubled so the number stays one SQL string literal; for example, a'b is sent as 'a''b'.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        ' The stamp runs only after the loop, so TBA021 never names a step whose statements
        ' stopped partway through.
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        ' Clearing again leaves sb empty for whatever uses it next.
        sb.Clear()
        ' PcnMinDBNo is set last and mirrors the value just stored, so the in-memory step number
        ' matches the database once the Sub returns.
        PcnMinDBNo = bycNo

    End Sub
    ''' <summary>
    ''' Adds two text columns and one numeric column to TBB023, then sets them to empty text and 0
    ''' so existing rows hold no Null. The number is decimal(16,2) on MSSQL and double otherwise;
    ''' the text is nvarchar(255) on MSSQL and varchar(255) otherwise.
    ''' </summary>
    Private Sub Update10369(ByRef DB As ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim uTables() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine(" alter table TBB023 add C07 nvarchar(255) Null")
                sb.AppendLine(" alter table TBB023 add C08 nvarchar(255) Null")
                sb.AppendLine(" alter table TBB023 add C09 decimal(16,2) Null")
                ' The new C09 is numeric, so it gets 0 rather than empty text. This statement must
                ' come after the three ALTERs that create the columns it sets.
                sb.AppendLine(" Update TBB023 set C07='',C08='',C09=0")
            Case Else
                sb.AppendLine(" alter table TBB023 add C07 varchar(255) Null")
                sb.AppendLine(" alter table TBB023 add C08 varchar(255) Null")
                sb.AppendLine(" alter table TBB023 add C09 double Null")
                sb.AppendLine(" Update TBB023 set C07='',C08='',C09=0")
        End Select
        ' Four statements give five pieces after the split, so the loop runs indexes 0 to 3.
        uTables = sb.ToString.Split(vbCr)
        For i As Integer = 0 To UBound(uTables) - 1
            DB.objCmd.CommandText = uTables(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo

    End Sub
    ''' <summary>
    ''' Restates TBB009L.C74 as char(12), adds C78, C79 and C80, and sets the new columns to empty
    ''' text or zero. Both branches send identical text, so PubDBType does not change what this step
    ''' does.
    ''' </summary>
    Private Sub Update10370(ByRef DB As ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim uTables() As String
        Select Case PubDBType
            Case "MSSQL"
                ' ALTER COLUMN restates the whole column definition, including nullability.
                ' Keeping Null means rows that already hold Null in C74 stay valid.
                sb.AppendLine(" ALTER TABLE TBB009L ALTER COLUMN C74 char(12) Null")
                sb.AppendLine(" alter table TBB009L add C78 char(5) Null")
                sb.AppendLine(" alter table TBB009L add C79 decimal(16,2) Null")
                sb.AppendLine(" alter table TBB009L add C80 int Null")
                ' C79 and C80 are numeric, so they receive 0; C78 is char(5) and receives empty
                ' text. Update10374 later changes C78 to nchar(10).
                sb.AppendLine(" Update TBB009L set C78='',C79=0,C80=0")
            Case Else
                sb.AppendLine(" ALTER TABLE TBB009L ALTER COLUMN C74 char(12) Null")
                sb.AppendLine(" alter table TBB009L add C78 char(5) Null")
                sb.AppendLine(" alter table TBB009L add C79 decimal(16,2) Null")
                sb.AppendLine(" alter table TBB009L add C80 int Null")
                sb.AppendLine(" Update TBB009L set C78='',C79=0,C80=0")
        End Select
        ' Five statements give six pieces, so indexes 0 to 4 run in the order they were appended:
        ' the ALTERs first, then the Update.
        uTables = sb.ToString.Split(vbCr)
        For i As Integer = 0 To UBound(uTables) - 1
            DB.objCmd.CommandText = uTables(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo

    End Sub
    ''' <summary>
    ''' Creates three new, empty tables: TBB009Q, TBB010Q and TBB011Q. Each CREATE is assembled in
    ''' uSQL and appended as a single line, so each table is made by its own command and the loop
    ''' runs three times.
    ''' </summary>
    Private Sub Update10371(ByRef DB As ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim uTables() As String
        Dim uSQL As String
        Select Case PubDBType
            Case "MSSQL"
                ' TBB009Q is keyed on A01 plus A02. Its C74 and C78 to C80 use the same types
                ' Update10370 gave TBB009L.
                uSQL = " Create Table TBB009Q"
                uSQL &= " (A01 char (12 ),"
                uSQL &= " A02 char (5),"
                uSQL &= " C01 char (10) Null,"
                uSQL &= " C02 char (5) Null,"
                uSQL &= " C03 nvarchar (1000) Null,"
                uSQL &= " C04 char (13) Null,"
                uSQL &= " C05 char (12) Null,"
                ' decimal(16,2) holds 14 digits before the point and 2 after, up to
                ' 99999999999999.99.
                uSQL &= " C10 decimal (16,2) Null,"
                uSQL &= " C11 decimal (16,2) Null,"
                uSQL &= " C12 decimal (16,2) Null,"
                uSQL &= " C13 decimal (16,2) Null,"
                uSQL &= " C14 decimal (16,2) Null,"
                uSQL &= " C15 decimal (16,2) Null,"
                uSQL &= " C23 nvarchar (32) Null,"
                uSQL &= " C24 char (20) Null,"
                uSQL &= " C25 decimal (16,2) Null,"
                uSQL &= " C26 decimal (16,2) Null,"
                uSQL &= " C27 char (12) Null,"
                uSQL &= " C30 decimal (16,2) Null,"
                uSQL &= " C31 decimal (16,2) Null,"
                uSQL &= " C32 decimal (16,2) Null,"
                uSQL &= " C33 char (12) Null,"
                uSQL &= " C34 char (12) Null,"
                uSQL &= " C35 decimal (16,2) Null,"
                uSQL &= " C36 decimal (16,2) Null,"
                uSQL &= " C37 nvarchar (20) Null,"
                uSQL &= " C38 nvarchar (10) Null,"
                uSQL &= " C39 nvarchar (200) Null,"
                uSQL &= " C40 nvarchar (20) Null,"
                uSQL &= " C41 nvarchar (20) Null,"
                uSQL &= " C42 nvarchar (100) Null,"
                uSQL &= " C43 char (12) Null,"
                uSQL &= " C44 Int Null,"
                uSQL &= " C45 char (1) Null,"
                uSQL &= " C46 decimal (16,2) Null,"
                uSQL &= " C47 char (5) Null,"
                uSQL &= " C48 char (1) Null,"
                uSQL &= " C49 nvarchar (20) Null,"
                uSQL &= " C50 nvarchar (20) Null,"
                uSQL &= " C51 nvarchar (20) Null,"
                uSQL &= " C52 char (1) Null,"
                uSQL &= " C53 char (10) Null,"
                uSQL &= " C54 char (5) Null,"
                uSQL &= " C55 nvarchar (20) Null,"
                uSQL &= " C56 nvarchar (100) Null,"
                uSQL &= " C57 nvarchar (100) Null,"
                uSQL &= " C58 int Null,"
                uSQL &= " C59 nchar (6) Null,"
                uSQL &= " C60 nvarchar (30) Null,"
                uSQL &= " C61 decimal (16,2) Null,"
                uSQL &= " C62 nchar (15) Null,"
                uSQL &= " C63 nchar (5) Null,"
                uSQL &= " C64 char (10) Null,"
                uSQL &= " C65 char (8) Null,"
                uSQL &= " C66 nvarchar (255) Null,"
                uSQL &= " C67 nvarchar (255) Null,"
                uSQL &= " C68 nvarchar (10) Null,"
                uSQL &= " C69 nvarchar (10) Null,"
                uSQL &= " C70 nvarchar (255) Null,"
                uSQL &= " C71 decimal (16,2) Null,"
                uSQL &= " C72 nvarchar (255) Null,"
                uSQL &= " C73 nvarchar (255) Null,"
                uSQL &= " C74 char (12) Null,"
                uSQL &= " C75 nvarchar (255) Null,"
                uSQL &= " C76 char (1) Null,"
                uSQL &= " C77 decimal (16,2) Null,"
                uSQL &= " C78 char (5) Null,"
                uSQL &= " C79 decimal (16,2) Null,"
                uSQL &= " C80 int Null"
                ' A01 and A02 carry no Null clause and together form the key, so SQL Server stores
                ' them as NOT NULL and every insert must fill both.
                uSQL &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(uSQL)

                ' TBB010Q and TBB011Q add an int A03 to the key, so one A01 and A02 pair can own
                ' many rows, each told apart by A03.
                uSQL = "  Create Table TBB010Q"
                uSQL &= " (A01 char (12 ),"
                uSQL &= " A02 char (5),"
                uSQL &= " A03 int,"
                uSQL &= " C01 char (3) Null,"
                uSQL &= " C02 decimal (16,2) Null,"
                uSQL &= " C03 decimal (16,2) Null,"
                uSQL &= " C04 char (12) Null,"
                uSQL &= " C05 char (1) Null,"
                uSQL &= " C07 decimal (16,2) Null,"
                uSQL &= " C09 char (20) Null,"
                uSQL &= " C10 char (1) Null,"
                uSQL &= " C11 nvarchar (255) Null,"
                uSQL &= " C12 nvarchar (255) Null,"
                uSQL &= " C13 nvarchar (255) Null,"
                uSQL &= " C14 nvarchar (255) Null,"
                uSQL &= " C15 char (3) Null,"
                uSQL &= " C17 char (3) Null,"
                uSQL &= " C18 nvarchar (100) Null,"
                uSQL &= " C19 nvarchar (100) Null,"
                uSQL &= " C20 nvarchar (100) Null,"
                uSQL &= " C21 decimal (16,2) Null,"
                uSQL &= " C22 decimal (16,2) Null,"
                uSQL &= " C23 decimal (16,2) Null,"
                uSQL &= " C24 nchar (26) Null"
                uSQL &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(uSQL)

                uSQL = " Create Table TBB011Q"
                uSQL &= " (A01 char (12 ),"
                uSQL &= " A02 CHAR (5),"
                uSQL &= " A03 int,"
                uSQL &= " C01 nchar (26) Null,"
                uSQL &= " C02 decimal (16,2) Null,"
                uSQL &= " C03 decimal (16,2) Null,"
                uSQL &= " C04 decimal (16,2) Null,"
                uSQL &= " C05 char (12) Null,"
                uSQL &= " C06 decimal (16,2) Null,"
                uSQL &= " C07 char (20) Null,"
                uSQL &= " C08 char (1) Null,"
                uSQL &= " C10 char (3) Null,"
                uSQL &= " C11 nvarchar (100) Null,"
                uSQL &= " C12 nvarchar (100) Null,"
                uSQL &= " C13 nvarchar (100) Null,"
                uSQL &= " C14 decimal (16,2) Null,"
                uSQL &= " C15 decimal (16,2) Null,"
                uSQL &= " C16 decimal (16,2) Null,"
                uSQL &= " C17 nchar (26) Null,"
                uSQL &= " C18 nvarchar (255) Null,"
                uSQL &= " C19 nvarchar (100) Null,"
                uSQL &= " C20 nvarchar (100) Null,"
                uSQL &= " C21 nvarchar (100) Null,"
                uSQL &= " C22 nvarchar (100) Null,"
                uSQL &= " C23 nvarchar (100) Null,"
                uSQL &= " C24 decimal (16,2) Null,"
                uSQL &= " C25 decimal (16,2) Null"
                uSQL &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(uSQL)
            Case Else
                ' This branch repeats the MSSQL layout but uses double for each decimal(16,2),
                ' varchar for nvarchar, char for nchar, and note for C03. Changing a column means
                ' editing both branches to keep the dialects alike.
                uSQL = " Create Table TBB009Q"
                uSQL &= " (A01 char (12 ),"
                uSQL &= " A02 char (5),"
                uSQL &= " C01 char (10) Null,"
                uSQL &= " C02 char (5) Null,"
                uSQL &= " C03 note Null,"
                uSQL &= " C04 char (13) Null,"
                uSQL &= " C05 char (12) Null,"
                uSQL &= " C10 double Null,"
                uSQL &= " C11 double Null,"
                uSQL &= " C12 double Null,"
                uSQL &= " C13 double Null,"
                uSQL &= " C14 double Null,"
                uSQL &= " C15 double Null,"
                uSQL &= " C23 varchar (32) Null,"
                uSQL &= " C24 char (20) Null,"
                uSQL &= " C25 double Null,"
                uSQL &= " C26 double Null,"
                uSQL &= " C27 char (12) Null,"
                uSQL &= " C30 double Null,"
                uSQL &= " C31 double Null,"
                uSQL &= " C32 double Null,"
                uSQL &= " C33 char (12) Null,"
                uSQL &= " C34 char (12) Null,"
                uSQL &= " C35 double Null,"
                uSQL &= " C36 double Null,"
                uSQL &= " C37 varchar (20) Null,"
                uSQL &= " C38 varchar (10) Null,"
                uSQL &= " C39 varchar (200) Null,"
                uSQL &= " C40 varchar (20) Null,"
                uSQL &= " C41 varchar (20) Null,"
                uSQL &= " C42 varchar (100) Null,"
                uSQL &= " C43 char (12) Null,"
                uSQL &= " C44 Int Null,"
                uSQL &= " C45 char (1) Null,"
                uSQL &= " C46 double Null,"
                uSQL &= " C47 char (5) Null,"
                uSQL &= " C48 char (1) Null,"
                uSQL &= " C49 varchar (20) Null,"
                uSQL &= " C50 varchar (20) Null,"
                uSQL &= " C51 varchar (20) Null,"
                uSQL &= " C52 char (1) Null,"
                uSQL &= " C53 char (10) Null,"
                uSQL &= " C54 char (5) Null,"
                uSQL &= " C55 varchar (20) Null,"
                uSQL &= " C56 varchar (100) Null,"
                uSQL &= " C57 varchar (100) Null,"
                uSQL &= " C58 int Null,"
                uSQL &= " C59 char (6) Null,"
                uSQL &= " C60 varchar (30) Null,"
                uSQL &= " C61 double Null,"
                uSQL &= " C62 char (15) Null,"
                uSQL &= " C63 char (5) Null,"
                uSQL &= " C64 char (10) Null,"
                uSQL &= " C65 char (8) Null,"
                uSQL &= " C66 varchar (255) Null,"
                uSQL &= " C67 varchar (255) Null,"
                uSQL &= " C68 varchar (10) Null,"
                uSQL &= " C69 varchar (10) Null,"
                uSQL &= " C70 varchar (255) Null,"
                uSQL &= " C71 double Null,"
                uSQL &= " C72 varchar (255) Null,"
                uSQL &= " C73 varchar (255) Null,"
                uSQL &= " C74 char (12) Null,"
                uSQL &= " C75 varchar (255) Null,"
                uSQL &= " C76 char (1) Null,"
                uSQL &= " C77 double Null,"
                uSQL &= " C78 char (5) Null,"
                uSQL &= " C79 double Null,"
                uSQL &= " C80 int Null,"
                ' Here a comma separates the last column from the PRIMARY KEY clause. The key
                ' columns are still A01 and A02, as in the MSSQL branch.
                uSQL &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(uSQL)

                uSQL = "  Create Table TBB010Q"
                uSQL &= " (A01 char (12 ),"
                uSQL &= " A02 char (5),"
                uSQL &= " A03 int,"
                uSQL &= " C01 char (3) Null,"
                uSQL &= " C02 double Null,"
                uSQL &= " C03 double Null,"
                uSQL &= " C04 char (12) Null,"
                uSQL &= " C05 char (1) Null,"
                uSQL &= " C07 double Null,"
                uSQL &= " C09 char (20) Null,"
                uSQL &= " C10 char (1) Null,"
                uSQL &= " C11 varchar (255) Null,"
                uSQL &= " C12 varchar (255) Null,"
                uSQL &= " C13 varchar (255) Null,"
                uSQL &= " C14 varchar (255) Null,"
                uSQL &= " C15 char (3) Null,"
                uSQL &= " C17 char (3) Null,"
                uSQL &= " C18 varchar (100) Null,"
                uSQL &= " C19 varchar (100) Null,"
                uSQL &= " C20 varchar (100) Null,"
                uSQL &= " C21 double Null,"
                uSQL &= " C22 double Null,"
                uSQL &= " C23 double Null,"
                uSQL &= " C24 char (26) Null,"
                uSQL &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(uSQL)

                uSQL = " Create Table TBB011Q"
                uSQL &= " (A01 char (12 ),"
                uSQL &= " A02 CHAR (5),"
                uSQL &= " A03 int,"
                uSQL &= " C01 char (26) Null,"
                uSQL &= " C02 double Null,"
                uSQL &= " C03 double Null,"
                uSQL &= " C04 double Null,"
                uSQL &= " C05 char (12) Null,"
                uSQL &= " C06 double Null,"
                uSQL &= " C07 char (20) Null,"
                uSQL &= " C08 char (1) Null,"
                uSQL &= " C10 char (3) Null,"
                uSQL &= " C11 varchar (100) Null,"
                uSQL &= " C12 varchar (100) Null,"
                uSQL &= " C13 varchar (100) Null,"
                uSQL &= " C14 double Null,"
                uSQL &= " C15 double Null,"
                uSQL &= " C16 double Null,"
                uSQL &= " C17 char (26) Null,"
                uSQL &= " C18 varchar (255) Null,"
                uSQL &= " C19 varchar (100) Null,"
                uSQL &= " C20 varchar (100) Null,"
                uSQL &= " C21 varchar (100) Null,"
                uSQL &= " C22 varchar (100) Null,"
                uSQL &= " C23 varchar (100) Null,"
                uSQL &= " C24 double Null,"
                uSQL &= " C25 double Null,"
                uSQL &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(uSQL)

        End Select
        ' Three CREATE lines give four pieces, so indexes 0 to 2 run and the tables are created in
        ' turn. If the second one fails, TBB009Q already exists, and running this step again stops
        ' on it.
        uTables = sb.ToString.Split(vbCr)
        For i As Integer = 0 To UBound(uTables) - 1
            DB.objCmd.CommandText = uTables(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo

    End Sub
    ''' <summary>
    ''' Creates TBB011QGR with the same columns, types and three-part key as the TBB011Q table made
    ''' by Update10371. There is one CREATE per dialect, so the loop runs once.
    ''' </summary>
    Private Sub Update10372(ByRef DB As ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim uTables() As String
        Dim uSQL As String
        Select Case PubDBType
            Case "MSSQL"
                uSQL = " Create Table TBB011QGR"
                uSQL &= " (A01 char (12 ),"
                uSQL &= " A02 char (5),"
                uSQL &= " A03 int,"
                ' C01 and C17 are nchar(26) on MSSQL and char(26) in the other branch. Other text
                ' columns follow the same nvarchar-to-varchar mapping used for TBB011Q.
                uSQL &= " C01 nchar (26) Null,"
                uSQL &= " C02 decimal (16,2) Null,"
                uSQL &= " C03 decimal (16,2) Null,"
                uSQL &= " C04 decimal (16,2) Null,"
                uSQL &= " C05 char (12) Null,"
                uSQL &= " C06 decimal (16,2) Null,"
                uSQL &= " C07 char (20) Null,"
                uSQL &= " C08 char (1) Null,"
                uSQL &= " C10 char (3) Null,"
                uSQL &= " C11 nvarchar (100) Null,"
                uSQL &= " C12 nvarchar (100) Null,"
                uSQL &= " C13 nvarchar (100) Null,"
                uSQL &= " C14 decimal (16,2) Null,"
                uSQL &= " C15 decimal (16,2) Null,"
                uSQL &= " C16 decimal (16,2) Null,"
                uSQL &= " C17 nchar (26) Null,"
                uSQL &= " C18 nvarchar (255) Null,"
                uSQL &= " C19 nvarchar (100) Null,"
                uSQL &= " C20 nvarchar (100) Null,"
                uSQL &= " C21 nvarchar (100) Null,"
                uSQL &= " C22 nvarchar (100) Null,"
                uSQL &= " C23 nvarchar (100) Null,"
                uSQL &= " C24 decimal (16,2) Null,"
                uSQL &= " C25 decimal (16,2) Null"
                uSQL &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(uSQL)
            Case Else
                uSQL = " Create Table TBB011QGR"
                uSQL &= " (A01 char (12 ),"
                uSQL &= " A02 char (5),"
                uSQL &= " A03 int,"
                uSQL &= " C01 char (26) Null,"
                uSQL &= " C02 double Null,"
                uSQL &= " C03 double Null,"
                uSQL &= " C04 double Null,"
                uSQL &= " C05 char (12) Null,"
                uSQL &= " C06 double Null,"
                uSQL &= " C07 char (20) Null,"
                uSQL &= " C08 char (1) Null,"
                uSQL &= " C10 char (3) Null,"
                uSQL &= " C11 varchar (100) Null,"
                uSQL &= " C12 varchar (100) Null,"
                uSQL &= " C13 varchar (100) Null,"
                uSQL &= " C14 double Null,"
                uSQL &= " C15 double Null,"
                uSQL &= " C16 double Null,"
                uSQL &= " C17 char (26) Null,"
                uSQL &= " C18 varchar (255) Null,"
                uSQL &= " C19 varchar (100) Null,"
                uSQL &= " C20 varchar (100) Null,"
                uSQL &= " C21 varchar (100) Null,"
                uSQL &= " C22 varchar (100) Null,"
                uSQL &= " C23 varchar (100) Null,"
                uSQL &= " C24 double Null,"
                uSQL &= " C25 double Null,"
                uSQL &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(uSQL)

        End Select
        ' One CREATE line gives two pieces, the second empty, so only index 0 runs.
        uTables = sb.ToString.Split(vbCr)
        For i As Integer = 0 To UBound(uTables) - 1
            DB.objCmd.CommandText = uTables(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo

    End Sub
    ''' <summary>
    ''' Changes one TBA003 entry and restates two TBB009L column types. Unlike the earlier steps, it
    ''' creates no table or column and only alters existing ones.
    ''' </summary>
    Private Sub Update10373(ByRef DB As ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim uTables() As String
        Dim uSQL As String
        Select Case PubDBType
            Case "MSSQL"
                ' Sets C02 to '權限' on rows whose A03 is '1038'. If no row matches, the Update
                ' changes nothing and the step still completes. It is appended first, so it is
                ' already applied if a later ALTER fails.
                uSQL = " Update TBA003 set C02='權限' where A03='1038'"
                sb.AppendLine(uSQL)

                ' C72 becomes nvarchar(255) on MSSQL and varchar(255) elsewhere. C74 is restated
                ' as char(12), the type Update10370 already gave it, so the column keeps that
                ' type.
                sb.AppendLine(" ALTER TABLE TBB009L ALTER COLUMN C72 nvarchar(255) Null")
                sb.AppendLine(" ALTER TABLE TBB009L ALTER COLUMN C74 char(12) Null")
            Case Else
                uSQL = " Update TBA003 set C02='權限' where A03='1038'"
                sb.AppendLine(uSQL)

                sb.AppendLine(" ALTER TABLE TBB009L ALTER COLUMN C72 varchar(255) Null")
                sb.AppendLine(" ALTER TABLE TBB009L ALTER COLUMN C74 char(12) Null")
        End Select
        ' Three statements give four pieces, so indexes 0 to 2 run.
        uTables = sb.ToString.Split(vbCr)
        For i As Integer = 0 To UBound(uTables) - 1
            DB.objCmd.CommandText = uTables(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo

    End Sub
    ''' <summary>
    ''' Changes C78 to nchar(10) in both TBB009Q and TBB009L so the two tables keep the same type
    ''' for it. Also creates TBA116, keyed on A01.
    ''' </summary>
    Private Sub Update10374(ByRef DB As ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim uTables() As String
        Dim uSQL As String
        Select Case PubDBType
            Case "MSSQL"
                ' This needs TBB009Q from Update10371 and TBB009L.C78 from Update10370, so it
                ' fails unless both have run. Changing char(5) to nchar(10) widens the column, so
                ' values already stored still fit.
                sb.AppendLine(" ALTER TABLE TBB009Q ALTER COLUMN C78 nchar(10) Null")
                sb.AppendLine(" ALTER TABLE TBB009L ALTER COLUMN C78 nchar(10) Null")
                ' TBA116's key A01 is nchar(10), the same type C78 now has in TBB009Q and TBB009L.
                uSQL = " Create Table TBA116"
                uSQL &= " (A01 nchar (10),"
                uSQL &= " C01 nvarchar (60) Null,"
                uSQL &= " C02 nvarchar (255) Null,"
                uSQL &= " C03 char (1) Null,"
                uSQL &= " C04 int Null,"
                uSQL &= " C05 decimal(16,2) Null,"
                uSQL &= " PRIMARY KEY  (A01))"
                sb.AppendLine(uSQL)
            Case Else
                ' The other dialect sends the same nchar(10) ALTERs as MSSQL; only the TBA116
                ' definition below differs.
                sb.AppendLine(" ALTER TABLE TBB009Q ALTER COLUMN C78 nchar(10) Null")
                sb.AppendLine(" ALTER TABLE TBB009L ALTER COLUMN C78 nchar(10) Null")
                uSQL = " Create Table TBA116"
                ' A01 is char(10), the text columns are varchar and C05 is double here, following
                ' the type mapping used in the earlier steps' second branches.
                uSQL &= " (A01 char (10),"
                uSQL &= " C01 varchar (60) Null,"
                uSQL &= " C02 varchar (255) Null,"
                uSQL &= " C03 char (1) Null,"
                uSQL &= " C04 int Null,"
                uSQL &= " C05 double Null,"
                uSQL &= " PRIMARY KEY  (A01))"
                sb.AppendLine(uSQL)
        End Select

        ' Two ALTERs and one CREATE make three statements. The split gives four pieces and the
        ' loop runs indexes 0 to 2.
        uTables = sb.ToString.Split(vbCr)
        For i As Integer = 0 To UBound(uTables) - 1
            DB.objCmd.CommandText = uTables(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        ' Same stamp as in the earlier steps: written only when every statement above succeeded,
        ' with quotes in bycNo doubled.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo

    End Sub
#End Region

End Module
