' Applies a series of database schema upgrades to the database behind DB, each stamping the
' version string bycNo it is given. Each method shows bycNo on frmLogImage and fills the shared
' builder sb with statements chosen by PubDBType ("MSSQL" or any other value). It then splits the
' builder text back into single statements and runs them one by one through DB.objCmd. Afterwards
' it writes bycNo into C06 of TBA021 and into PcnMinDBNo, so both advance only after every
' statement has run. Some steps build on earlier ones: 10164 drops the tables 10160 creates, and
' 10168 alters the table 10167 creates.
Imports DorroVia.fun_etc
Imports DorroVia.Fun_Sqlbak
Imports DorroVia.Fun_Days
Imports EZTSlogic.ClassDB
''' <summary>
''' Every method shown is Private, so they run only from code within this module; each takes the
''' database wrapper DB and the version string bycNo.
''' </summary>
Module fun_Update
    ''' <summary>
    ''' Creates tables T028 and T020 and adds columns C64 and C65 to TBB009L.
    ''' </summary>
    Private Sub Update10160(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        ' Refresh repaints the form at once, so the progress text appears even though the
        ' statements below run on the same thread without returning to the message loop.
        frmLogImage.Refresh()
        Dim Str() As String


        ' myStr holds one statement at a time and is overwritten at the start of each new CREATE.
        Dim myStr As String

        '判斷SQL版本
        Select Case PubDBType
            ' The MSSQL branch uses Unicode nchar/nvarchar while the Else branch builds the same
            ' tables with char/varchar; both produce the same table and column names, so a change
            ' to one branch should be mirrored in the other.
            Case "MSSQL"
                ' sb is shared module-wide state; clearing it first drops any text a previous step
                ' left behind, which would otherwise be split and executed as extra statements.
                sb.Clear()
                ' Each statement is built up in myStr as one line and appended with AppendLine, so
                ' one statement occupies exactly one line; a line break inside a statement would
                ' cut it in two at the split below.
                myStr = " Create Table T028"
                myStr = myStr & " (C01 char (5 ),"
                myStr = myStr & " C02 nvarchar (50) Null"
                myStr = myStr & " PRIMARY KEY  (C01))"
                sb.AppendLine(myStr)
                myStr = " Create Table T020"
                myStr = myStr & " (C01 int,"
                myStr = myStr & " C02 nvarchar (50) Null,"
                myStr = myStr & " C03 nvarchar (50) Null,"
                myStr = myStr & " C04 int Null,"
                myStr = myStr & " C05 int Null,"
                myStr = myStr & " C06 nchar (1) Null,"
                myStr = myStr & " C07 int Null,"
                myStr = myStr & " C08 nvarchar (1000) Null,"
                myStr = myStr & " C09 nchar (1) Null,"
                myStr = myStr & " C10 nvarchar (50) Null,"
                myStr = myStr & " C11 nchar (12) Null,"
                myStr = myStr & " C12 int Null,"
                myStr = myStr & " C13 int Null,"
                myStr = myStr & " C14 nvarchar (255) Null,"
                myStr = myStr & " C15 nvarchar (255) Null,"
                myStr = myStr & " C16 nvarchar (255) Null,"
                myStr = myStr & " C17 nvarchar (255) Null,"
                myStr = myStr & " C18 nchar (1) Null,"
                myStr = myStr & " C19 nchar (1) Null,"
                myStr = myStr & " C20 nchar (1) Null,"
                myStr = myStr & " C21 nchar (1) Null,"
                myStr = myStr & " C22 int Null,"
                myStr = myStr & " C23 int Null,"
                myStr = myStr & " C24 int Null,"
                myStr = myStr & " C25 int Null"
                myStr = myStr & " PRIMARY KEY  (C01))"
                sb.AppendLine(myStr)
                ' The two ALTERs are appended before the UPDATE because statements run in append
                ' order, and the UPDATE references C64 and C65.
                sb.AppendLine("alter table TBB009L add C64 char(10) Null")
                sb.AppendLine("alter table TBB009L add C65 char(8) Null")
                ' With no WHERE clause this sets both new columns to empty strings on every
                ' existing row instead of leaving them NULL.
                sb.AppendLine("Update TBB009L Set C64='',C65='' ")
            Case Else
                sb.Clear()

                myStr = " Create Table T028"
                myStr = myStr & " (C01 char (5),"
                myStr = myStr & " C02 varchar (50) Null,"
                myStr = myStr & " PRIMARY KEY  (C01))"
                sb.AppendLine(myStr)
                myStr = " Create Table T020"
                myStr = myStr & " (C01 int,"
                myStr = myStr & " C02 varchar (50) Null,"
                myStr = myStr & " C03 varchar (50) Null,"
                myStr = myStr & " C04 int Null,"
                myStr = myStr & " C05 int Null,"
                myStr = myStr & " C06 char (1) Null,"
                myStr = myStr & " C07 int Null,"
                myStr = myStr & " C08 note Null,"
                myStr = myStr & " C09 char (1) Null,"
                myStr = myStr & " C10 varchar (50) Null,"
                myStr = myStr & " C11 char (12) Null,"
                myStr = myStr & " C12 int Null,"
                myStr = myStr & " C13 int Null,"
                myStr = myStr & " C14 varchar (255) Null,"
                myStr = myStr & " C15 varchar (255) Null,"
                myStr = myStr & " C16 varchar (255) Null,"
                myStr = myStr & " C17 varchar (255) Null,"
                myStr = myStr & " C18 char (1) Null,"
                myStr = myStr & " C19 char (1) Null,"
                myStr = myStr & " C20 char (1) Null,"
                myStr = myStr & " C21 char (1) Null,"
                myStr = myStr & " C22 int Null,"
                myStr = myStr & " C23 int Null,"
                myStr = myStr & " C24 int Null,"
                myStr = myStr & " C25 int Null,"
                myStr = myStr & " PRIMARY KEY  (C01))"
                sb.AppendLine(myStr)
                sb.AppendLine("alter table TBB009L add C64 char(10) Null")
                sb.AppendLine("alter table TBB009L add C65 char(8) Null")
                sb.AppendLine("Update TBB009L Set C64='',C65='' ")
        End Select


        ' AppendLine ends each line with Environment.NewLine, which is CR followed by LF on
        ' Windows, and splitting on CR alone keeps the LF. For example, lines A, B and C give the
        ' pieces "A", LF+"B", LF+"C" and a lone LF; the leading LF is only whitespace to the SQL
        ' parser.
        Str = sb.ToString.Split(ControlChars.Cr)

        ' The loop stops at UBound - 1 so the trailing piece holding only the last LF is skipped.
        ' Here five lines were appended, Split returns six elements (0 to 5), and the loop runs
        ' indexes 0 to 4.
        For i As Integer = 0 To UBound(Str) - 1
            DB.objCmd.CommandText = Str(i)
            ' There is no error handling here. If a statement throws, the rest, the TBA021 stamp
            ' and the PcnMinDBNo assignment are all skipped, and this method does not undo
            ' statements that already ran.
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' bycNo is placed between single quotes as a string literal; with no WHERE clause, every
        ' row of TBA021 receives it in C06.
        sb.AppendLine(" Update TBA021 set C06=" & "'" & bycNo & "'")
        ' This single statement bypasses the split loop, so the trailing line break AppendLine
        ' added is sent as part of CommandText and only counts as whitespace.
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        ' Clearing again leaves sb empty for whichever upgrade step runs next.
        sb.Clear()
        '寫入本地資料庫檔案目前版號
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Creates TBA007WH and adds columns C17 and C18 to TBA002.
    ''' </summary>
    Private Sub Update10162(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        '創建倉庫帳前
        Dim Str() As String


        Dim myStr As String

        '判斷SQL版本
        Select Case PubDBType
            ' MSSQL stores C01 and C02 as decimal(16,2), fixed at two decimal places, while the
            ' Else branch uses double, a binary floating type, so the same values can round
            ' differently between the two engines.
            Case "MSSQL"
                sb.Clear()
                myStr = " Create Table TBA007WH"
                myStr = myStr & " (A01 nchar (5),"
                myStr = myStr & " A02 nchar (12),"
                myStr = myStr & " C01 decimal (16,2) Null,"
                myStr = myStr & " C02 decimal (16,2) Null,"
                myStr = myStr & " C03 nchar (1) Null,"
                myStr = myStr & " C04 nchar (1) Null,"
                myStr = myStr & " C05 nvarchar (50) Null,"
                myStr = myStr & " C06 nvarchar (50) Null"
                ' The key is the (A01, A02) pair, so inserting a row with a pair that already
                ' exists fails.
                myStr = myStr & " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(myStr)
                sb.AppendLine("alter table TBA002 add C17 nchar(5) Null")
                sb.AppendLine("alter table TBA002 add C18 nchar(1) Null")
                ' Without a WHERE clause every existing TBA002 row gets C17 set to '10010' and C18
                ' to an empty string; this must stay after the two ALTERs that create those
                ' columns.
                sb.AppendLine("Update TBA002 Set C17='10010',C18='' ")
            Case Else
                sb.Clear()
                myStr = " Create Table TBA007WH"
                myStr = myStr & " (A01 char (5),"
                myStr = myStr & " A02 char (12),"
                myStr = myStr & " C01 double Null,"
                myStr = myStr & " C02 double Null,"
                myStr = myStr & " C03 char (1) Null,"
                myStr = myStr & " C04 char (1) Null,"
                myStr = myStr & " C05 varchar (50) Null,"
                myStr = myStr & " C06 varchar (50) Null,"
                myStr = myStr & " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(myStr)
                sb.AppendLine("alter table TBA002 add C17 char(5) Null")
                sb.AppendLine("alter table TBA002 add C18 char(1) Null")
                sb.AppendLine("Update TBA002 Set C17='10010',C18='' ")
        End Select


        ' Four lines were appended (create, two alters, update), so Split yields five pieces and
        ' the loop runs indexes 0 to 3.
        Str = sb.ToString.Split(ControlChars.Cr)

        For i As Integer = 0 To UBound(Str) - 1
            DB.objCmd.CommandText = Str(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' Stamps the new version in TBA021 only after all four statements above succeeded.
        sb.AppendLine(" Update TBA021 set C06=" & "'" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        '寫入本地資料庫檔案目前版號
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Rebuilds T028 and T020 with new keys, discarding whatever rows they held.
    ''' </summary>
    Private Sub Update10164(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim Str() As String

        Dim myStr As String

        '判斷SQL版本
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' The drops come first because the CREATE statements reuse the same names. DROP
                ' TABLE fails when the table is absent, so these tables must already exist, as
                ' Update10160 leaves them.
                myStr = "Drop Table T028"
                sb.AppendLine(myStr)
                myStr = "Drop Table T020"
                sb.AppendLine(myStr)
                myStr = " Create Table T028"
                ' C01 of T028 is now int instead of the char(5) used in Update10160.
                myStr = myStr & " (C01 int,"
                myStr = myStr & " C02 nvarchar (50) Null"
                myStr = myStr & " PRIMARY KEY  (C01))"
                sb.AppendLine(myStr)
                myStr = " Create Table T020"
                myStr = myStr & " (C01 int,"
                myStr = myStr & " C02 nvarchar (50) Null,"
                myStr = myStr & " C03 nvarchar (50) Null,"
                myStr = myStr & " C04 int Null,"
                myStr = myStr & " C05 int Null,"
                myStr = myStr & " C06 nchar (1) Null,"
                myStr = myStr & " C07 int Null,"
                myStr = myStr & " C08 nvarchar (1000) Null,"
                myStr = myStr & " C09 nchar (1) Null,"
                myStr = myStr & " C10 nvarchar (50) Null,"
                myStr = myStr & " C11 nchar (12) Null,"
                ' C12 has no Null because it is now part of the primary key, and key columns
                ' cannot hold NULL.
                myStr = myStr & " C12 int,"
                myStr = myStr & " C13 int Null,"
                myStr = myStr & " C14 nvarchar (255) Null,"
                myStr = myStr & " C15 nvarchar (255) Null,"
                myStr = myStr & " C16 nvarchar (255) Null,"
                myStr = myStr & " C17 nvarchar (255) Null,"
                myStr = myStr & " C18 nchar (1) Null,"
                myStr = myStr & " C19 nchar (1) Null,"
                myStr = myStr & " C20 nchar (1) Null,"
                myStr = myStr & " C21 nchar (1) Null,"
                myStr = myStr & " C22 int Null,"
                myStr = myStr & " C23 int Null,"
                myStr = myStr & " C24 int Null,"
                myStr = myStr & " C25 int Null"
                ' T020 is now unique on the (C01, C12) pair, so the same C01 may repeat with
                ' different C12 values, which the single-column key of Update10160 did not allow.
                myStr = myStr & " PRIMARY KEY  (C01,C12))"
                sb.AppendLine(myStr)
            Case Else
                sb.Clear()
                myStr = "Drop Table T028"
                sb.AppendLine(myStr)
                myStr = "Drop Table T020"
                sb.AppendLine(myStr)
                myStr = " Create Table T028"
                myStr = myStr & " (C01 int,"
                myStr = myStr & " C02 varchar (50) Null,"
                myStr = myStr & " PRIMARY KEY  (C01))"
                sb.AppendLine(myStr)
                myStr = " Create Table T020"
                myStr = myStr & " (C01 int,"
                myStr = myStr & " C02 varchar (50) Null,"
                myStr = myStr & " C03 varchar (50) Null,"
                myStr = myStr & " C04 int Null,"
                myStr = myStr & " C05 int Null,"
                myStr = myStr & " C06 char (1) Null,"
                myStr = myStr & " C07 int Null,"
                myStr = myStr & " C08 note Null,"
                myStr = myStr & " C09 char (1) Null,"
                myStr = myStr & " C10 varchar (50) Null,"
                myStr = myStr & " C11 char (12) Null,"
                myStr = myStr & " C12 int,"
                myStr = myStr & " C13 int Null,"
                myStr = myStr & " C14 varchar (255) Null,"
                myStr = myStr & " C15 varchar (255) Null,"
                myStr = myStr & " C16 varchar (255) Null,"
                myStr = myStr & " C17 varchar (255) Null,"
                myStr = myStr & " C18 char (1) Null,"
                myStr = myStr & " C19 char (1) Null,"
                myStr = myStr & " C20 char (1) Null,"
                myStr = myStr & " C21 char (1) Null,"
                myStr = myStr & " C22 int Null,"
                myStr = myStr & " C23 int Null,"
                myStr = myStr & " C24 int Null,"
                myStr = myStr & " C25 int Null,"
                myStr = myStr & " PRIMARY KEY  (C01,C12))"
                sb.AppendLine(myStr)
        End Select


        ' Four lines (two drops, two creates) give five pieces, and the loop runs indexes 0 to 3
        ' in that order, so each drop runs before the create that reuses its name.
        Str = sb.ToString.Split(ControlChars.Cr)

        For i As Integer = 0 To UBound(Str) - 1
            DB.objCmd.CommandText = Str(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06=" & "'" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        '寫入本地資料庫檔案目前版號
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Creates table TBA107.
    ''' </summary>
    Private Sub Update10165(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim Str() As String


        Dim myStr As String

        '判斷SQL版本
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' Only C02 differs between the branches, nvarchar versus varchar; A01 and C01 are
                ' declared the same in both.
                myStr = " Create Table TBA107"
                myStr = myStr & " (A01 int,"
                myStr = myStr & " C01 char (3) Null,"
                myStr = myStr & " C02 nvarchar (100) Null,"
                myStr = myStr & " PRIMARY KEY  (A01))"
                sb.AppendLine(myStr)
            Case Else
                sb.Clear()
                myStr = " Create Table TBA107"
                myStr = myStr & " (A01 int,"
                myStr = myStr & " C01 char (3) Null,"
                myStr = myStr & " C02 varchar (100) Null,"
                myStr = myStr & " PRIMARY KEY  (A01))"
                sb.AppendLine(myStr)
        End Select

        ' A single appended line splits into two pieces, the statement and a lone LF, so the loop
        ' runs only index 0.
        Str = sb.ToString.Split(ControlChars.Cr)

        For i As Integer = 0 To UBound(Str) - 1
            DB.objCmd.CommandText = Str(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' Records bycNo in TBA021 once the CREATE has run.
        sb.AppendLine(" Update TBA021 set C06=" & "'" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        '寫入本地資料庫檔案目前版號
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Creates tables TBA108 and TBA109.
    ''' </summary>
    Private Sub Update10166(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim Str() As String


        Dim myStr As String

        '判斷SQL版本
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                myStr = " Create Table TBA108"
                myStr = myStr & " (A01 int,"
                myStr = myStr & " C01 nvarchar (100) Null,"
                myStr = myStr & " PRIMARY KEY  (A01))"
                sb.AppendLine(myStr)
                myStr = " Create Table TBA109"
                myStr = myStr & " (A01 int,"
                ' TBA109 holds only its key columns, so each row is just one distinct (A01, A02)
                ' pair; a repeated pair is rejected.
                myStr = myStr & " A02 char (3),"
                myStr = myStr & " PRIMARY KEY (A01,A02))"
                sb.AppendLine(myStr)
            Case Else
                sb.Clear()
                myStr = " Create Table TBA108"
                myStr = myStr & " (A01 int,"
                myStr = myStr & " C01 varchar (100) Null,"
                myStr = myStr & " PRIMARY KEY  (A01))"
                sb.AppendLine(myStr)
                myStr = " Create Table TBA109"
                myStr = myStr & " (A01 int,"
                myStr = myStr & " A02 char (3),"
                myStr = myStr & " PRIMARY KEY (A01,A02))"
                sb.AppendLine(myStr)
        End Select

        ' Two lines give three pieces, and the loop runs indexes 0 and 1, creating TBA108 before
        ' TBA109.
        Str = sb.ToString.Split(ControlChars.Cr)

        For i As Integer = 0 To UBound(Str) - 1
            DB.objCmd.CommandText = Str(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' Stamps the version only after both tables exist.
        sb.AppendLine(" Update TBA021 set C06=" & "'" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        '寫入本地資料庫檔案目前版號
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Creates tables TBB009T, TBB010T and TBB011T.
    ''' </summary>
    Private Sub Update10167(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim Str() As String


        Dim myStr As String

        '判斷SQL版本
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' The tab characters inside these strings are whitespace to SQL and do not affect
                ' the split, which cuts only at CR.
                myStr = " 	Create Table TBB009T"
                myStr = myStr & " 	(A01 nchar (12 ),"
                myStr = myStr & " 	A02 nchar (5),"
                myStr = myStr & " 	C01 nchar (10) Null,"
                myStr = myStr & " 	C02 nchar (5) Null,"
                myStr = myStr & " 	C03 nvarchar (1000) Null,"
                myStr = myStr & " 	C04 nchar (12) Null,"
                myStr = myStr & " 	C05 nchar (12) Null,"
                ' Amount columns use decimal(16,2) here, while the Else branch declares the same
                ' columns as double.
                myStr = myStr & " 	C10 decimal (16,2) Null,"
                myStr = myStr & " 	C11 decimal (16,2) Null,"
                myStr = myStr & " 	C12 decimal (16,2) Null,"
                myStr = myStr & " 	C13 decimal (16,2) Null,"
                myStr = myStr & " 	C14 decimal (16,2) Null,"
                myStr = myStr & " 	C15 decimal (16,2) Null,"
                myStr = myStr & " 	C23 nvarchar (32) Null,"
                myStr = myStr & " 	C24 nchar (8) Null,"
                myStr = myStr & " 	C25 decimal (16,2) Null,"
                myStr = myStr & " 	C26 decimal (16,2) Null,"
                myStr = myStr & " 	C27 nchar (12) Null,"
                myStr = myStr & " 	C30 decimal (16,2) Null,"
                myStr = myStr & " 	C31 decimal (16,2) Null,"
                myStr = myStr & " 	C32 decimal (16,2) Null,"
                myStr = myStr & " 	C33 nchar (12) Null,"
                myStr = myStr & " 	C34 nchar (12) Null,"
                myStr = myStr & " 	C35 decimal (16,2) Null,"
                myStr = myStr & " 	C36 decimal (16,2) Null,"
                myStr = myStr & " 	C37 decimal (16,2) Null,"
                myStr = myStr & " 	C38 decimal (16,2) Null,"
                myStr = myStr & " 	C39 nchar (6) Null,"
                myStr = myStr & " 	C40 nvarchar (30) Null,"
                myStr = myStr & " 	C41 decimal (16,2) Null,"
                myStr = myStr & " 	C42 nchar (15) Null,"
                myStr = myStr & " 	C43 nchar (5) Null,"
                myStr = myStr & " 	C44 nvarchar (20) Null,"
                myStr = myStr & " 	C45 nchar (20) Null"
                ' TBB009T is keyed on (A01, A02).
                myStr = myStr & " 	PRIMARY KEY  (A01,A02))"
                sb.AppendLine(myStr)
                myStr = "	 Create Table TBB010T"
                myStr = myStr & "	(A01 nchar (12 ),"
                myStr = myStr & "	A02 nchar (5),"
                myStr = myStr & "	A03 int,"
                myStr = myStr & "	C01 nchar (3) Null,"
                myStr = myStr & "	C02 decimal (16,2) Null,"
                myStr = myStr & "	C03 decimal (16,2) Null,"
                myStr = myStr & "	C04 nchar (12) Null,"
                myStr = myStr & "	C05 nchar (1) Null,"
                myStr = myStr & "	C07 decimal (16,2) Null,"
                myStr = myStr & "	C09 nchar (20) Null,"
                myStr = myStr & "	C10 nchar (1) Null,"
                myStr = myStr & "	C11 nvarchar (12) Null,"
                myStr = myStr & "	C12 nvarchar (12) Null,"
                myStr = myStr & "	C13 nvarchar (12) Null,"
                myStr = myStr & "	C14 nvarchar (12) Null,"
                myStr = myStr & "	C15 nchar (3) Null,"
                myStr = myStr & "	C17 nchar (3) Null,"
                myStr = myStr & "	C18 nvarchar (100) Null,"
                myStr = myStr & "	C19 nvarchar (100) Null,"
                myStr = myStr & "	C20 nvarchar (100) Null,"
                myStr = myStr & "	C21 decimal (16,2) Null,"
                myStr = myStr & "	C22 decimal (16,2) Null,"
                myStr = myStr & "	C23 decimal (16,2) Null"
                ' TBB010T adds A03 to the key, so many rows numbered by A03 can share one (A01,
                ' A02) pair.
                myStr = myStr & "	PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(myStr)
                myStr = "	 Create Table TBB011T"
                myStr = myStr & "	(A01 nchar (12 ),"
                myStr = myStr & "	A02 nchar (5),"
                myStr = myStr & "	A03 int,"
                myStr = myStr & "	C01 nchar (15) Null,"
                myStr = myStr & "	C02 decimal (16,2) Null,"
                myStr = myStr & "	C03 decimal (16,2) Null,"
                myStr = myStr & "	C04 decimal (16,2) Null,"
                myStr = myStr & "	C05 nchar (12) Null,"
                myStr = myStr & "	C06 decimal (16,2) Null,"
                myStr = myStr & "	C07 nchar (20) Null,"
                myStr = myStr & "	C08 nchar (1) Null,"
                myStr = myStr & "	C10 nchar (3) Null,"
                myStr = myStr & "	C11 nvarchar (100) Null,"
                myStr = myStr & "	C12 nvarchar (100) Null,"
                myStr = myStr & "	C13 nvarchar (100) Null,"
                myStr = myStr & "	C14 decimal (16,2) Null,"
                myStr = myStr & "	C15 decimal (16,2) Null,"
                myStr = myStr & "	C16 decimal (16,2) Null"
                ' TBB011T uses the same three-part key as TBB010T.
                myStr = myStr & "	PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(myStr)
            Case Else
                sb.Clear()
                myStr = " 	Create Table TBB009T"
                myStr = myStr & " 	(A01 char (12 ),"
                myStr = myStr & " 	A02 char (5),"
                myStr = myStr & " 	C01 char (10) Null,"
                myStr = myStr & " 	C02 char (5) Null,"
                myStr = myStr & " 	C03 note Null,"
                myStr = myStr & " 	C04 char (12) Null,"
                myStr = myStr & " 	C05 char (12) Null,"
                myStr = myStr & " 	C10 double Null,"
                myStr = myStr & " 	C11 double Null,"
                myStr = myStr & " 	C12 double Null,"
                myStr = myStr & " 	C13 double Null,"
                myStr = myStr & " 	C14 double Null,"
                myStr = myStr & " 	C15 double Null,"
                myStr = myStr & " 	C23 varchar (32) Null,"
                myStr = myStr & " 	C24 char (8) Null,"
                myStr = myStr & " 	C25 double Null,"
                myStr = myStr & " 	C26 double Null,"
                myStr = myStr & " 	C27 char (12) Null,"
                myStr = myStr & " 	C30 double Null,"
                myStr = myStr & " 	C31 double Null,"
                myStr = myStr & " 	C32 double Null,"
                myStr = myStr & " 	C33 char (12) Null,"
                myStr = myStr & " 	C34 char (12) Null,"
                myStr = myStr & " 	C35 double Null,"
                myStr = myStr & " 	C36 double Null,"
                myStr = myStr & " 	C37 double Null,"
                myStr = myStr & " 	C38 double Null,"
                myStr = myStr & " 	C39 char (6) Null,"
                myStr = myStr & " 	C40 varchar (30) Null,"
                myStr = myStr & " 	C41 double Null,"
                myStr = myStr & " 	C42 char (15) Null,"
                myStr = myStr & " 	C43 char (5) Null,"
                myStr = myStr & " 	C44 varchar (20) Null,"
                myStr = myStr & " 	C45 char (20) Null,"
                myStr = myStr & " 	PRIMARY KEY  (A01,A02))"
                sb.AppendLine(myStr)
                myStr = "	 Create Table TBB010T"
                myStr = myStr & "	(A01 char (12 ),"
                myStr = myStr & "	A02 char (5),"
                myStr = myStr & "	A03 int,"
                myStr = myStr & "	C01 char (3) Null,"
                myStr = myStr & "	C02 double Null,"
                myStr = myStr & "	C03 double Null,"
                myStr = myStr & "	C04 char (12) Null,"
                myStr = myStr & "	C05 char (1) Null,"
                myStr = myStr & "	C07 double Null,"
                myStr = myStr & "	C09 char (20) Null,"
                myStr = myStr & "	C10 char (1) Null,"
                myStr = myStr & "	C11 varchar (12) Null,"
                myStr = myStr & "	C12 varchar (12) Null,"
                myStr = myStr & "	C13 varchar (12) Null,"
                myStr = myStr & "	C14 varchar (12) Null,"
                myStr = myStr & "	C15 char (3) Null,"
                myStr = myStr & "	C17 char (3) Null,"
                myStr = myStr & "	C18 varchar (100) Null,"
                myStr = myStr & "	C19 varchar (100) Null,"
                myStr = myStr & "	C20 varchar (100) Null,"
                myStr = myStr & "	C21 double Null,"
                myStr = myStr & "	C22 double Null,"
                myStr = myStr & "	C23 double Null,"
                myStr = myStr & "	PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(myStr)
                myStr = "	 Create Table TBB011T"
                myStr = myStr & "	(A01 char (12 ),"
                myStr = myStr & "	A02 char (5),"
                myStr = myStr & "	A03 int,"
                myStr = myStr & "	C01 char (15) Null,"
                myStr = myStr & "	C02 double Null,"
                myStr = myStr & "	C03 double Null,"
                myStr = myStr & "	C04 double Null,"
                myStr = myStr & "	C05 char (12) Null,"
                myStr = myStr & "	C06 double Null,"
                myStr = myStr & "	C07 char (20) Null,"
                myStr = myStr & "	C08 char (1) Null,"
                myStr = myStr & "	C10 char (3) Null,"
                myStr = myStr & "	C11 varchar (100) Null,"
                myStr = myStr & "	C12 varchar (100) Null,"
                myStr = myStr & "	C13 varchar (100) Null,"
                myStr = myStr & "	C14 double Null,"
                myStr = myStr & "	C15 double Null,"
                myStr = myStr & "	C16 double Null,"
                myStr = myStr & "	PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(myStr)
        End Select

        ' Three lines give four pieces, and the loop runs indexes 0 to 2, one CREATE each.
        Str = sb.ToString.Split(ControlChars.Cr)

        For i As Integer = 0 To UBound(Str) - 1
            DB.objCmd.CommandText = Str(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06=" & "'" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        '寫入本地資料庫檔案目前版號
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds a nullable int column C99 to TBB009T; both branches append the identical statement.
    ''' </summary>
    Private Sub Update10168(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim Str() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' TBB009T must already exist, as Update10167 creates it; existing rows get NULL in
                ' C99 because no UPDATE follows.
                sb.AppendLine("alter table TBB009T add C99 int Null")
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBB009T add C99 int Null")
        End Select
        ' One line splits into the statement and a lone LF, so the loop runs only index 0.
        Str = sb.ToString.Split(ControlChars.Cr)
        For i As Integer = 0 To UBound(Str) - 1
            DB.objCmd.CommandText = Str(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' Records bycNo in TBA021 after C99 has been added.
        sb.AppendLine(" Update TBA021 set C06=" & "'" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        '寫入本地資料庫檔案目前版號
        PcnMinDBNo = bycNo
    End Sub

End Module
