' Brings the database schema forward one numbered upgrade step at a time, with each Update routine
' handling the step number passed in as bycNo. Each routine shows a progress message and fills the
' shared sb builder with DDL chosen by PubDBType: decimal and nvarchar types for "MSSQL", and
' double and varchar for any other value. It then runs those statements one by one through
' DB.objCmd, and only after that writes bycNo into TBA021.C06 and PcnMinDBNo. The steps build on
' each other in number order: 10520 alters the TBB154 table created in 10518, and 10519 and 10521
' rebuild TBB155 from 10518. So each routine expects the earlier steps to have run and its own
' tables and columns not to exist yet.
Imports EZTSlogic
Imports EZTSlogic.ClassDB
Imports EZTSlogic.ClsFunction
Imports System.Data.SqlClient
Imports System.Text
Imports EzTooL.Fun_Days

Partial Module fun_Update

    ''' <summary>
    ''' Adds C25 to C28 to each of the five TBB010 tables (Q, L, T, D and the base table), C13 to
    ''' C15 to TBA136 and C26 to C29 to TBB011Q. The new columns are created nullable, so existing
    ''' rows would hold NULL. Each group of ALTERs is therefore followed by an update that gives
    ''' every row 0 for numbers and empty text for strings.
    ''' </summary>
    Private Sub Update10509(ByRef DB As ClassDB, bycNo As String)
        ' The label shows the step being applied. Refresh redraws it at once, because the
        ' statements below run on the same thread and would otherwise hold off the repaint until
        ' the step ends.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        ' sb is shared by every step routine, so it is emptied before use to keep leftover text
        ' out of this step's statement list.
        sb.Clear()
        ' Only an exact "MSSQL" takes the first branch. Any other value, including an empty one,
        ' falls to Case Else.
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("ALTER TABLE TBB010Q add C25 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB010Q add C26 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB010Q add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB010Q add C28 nvarchar(100) null")
                ' This update has no WHERE clause, so it fills every existing row. Each line later
                ' runs as its own command, so the ALTERs that create C25 to C28 have completed
                ' before this statement references them.
                sb.AppendLine("update TBB010Q set C25=0,C26=0,C27=0,C28=''")

                sb.AppendLine("ALTER TABLE TBB010L add C25 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB010L add C26 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB010L add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB010L add C28 nvarchar(100) null")
                sb.AppendLine("update TBB010L set C25=0,C26=0,C27=0,C28=''")

                sb.AppendLine("ALTER TABLE TBB010T add C25 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB010T add C26 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB010T add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB010T add C28 nvarchar(100) null")
                sb.AppendLine("update TBB010T set C25=0,C26=0,C27=0,C28=''")

                sb.AppendLine("ALTER TABLE TBB010D add C25 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB010D add C26 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB010D add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB010D add C28 nvarchar(100) null")
                sb.AppendLine("update TBB010D set C25=0,C26=0,C27=0,C28=''")

                sb.AppendLine("ALTER TABLE TBB010 add C25 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB010 add C26 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB010 add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB010 add C28 nvarchar(100) null")
                sb.AppendLine("update TBB010 set C25=0,C26=0,C27=0,C28=''")

                ' On MSSQL, C13 is the Unicode nchar(26). The other branch uses char(26) for the
                ' same column.
                sb.AppendLine("ALTER TABLE TBA136 add C13 nchar(26) null")
                sb.AppendLine("ALTER TABLE TBA136 add C14 char(8) null")
                sb.AppendLine("ALTER TABLE TBA136 add C15 decimal(10,4) null")
                sb.AppendLine("update TBA136 set C13='',C14='',C15=0")


                ' These are the same four numeric columns, C26 to C29, that Update10515 adds to
                ' TBB011QGR.
                sb.AppendLine("ALTER TABLE TBB011Q add C26 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB011Q add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB011Q add C28 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB011Q add C29 decimal(16,4) null")
                sb.AppendLine("update TBB011Q set C26=0,C27=0,C28=0,C29=0")

            Case Else
                ' The same tables and columns as the MSSQL branch, in the same order, with double
                ' in place of decimal(16,4) and varchar in place of nvarchar.
                sb.AppendLine("ALTER TABLE TBB010Q add C25 double null")
                sb.AppendLine("ALTER TABLE TBB010Q add C26 double null")
                sb.AppendLine("ALTER TABLE TBB010Q add C27 double null")
                sb.AppendLine("ALTER TABLE TBB010Q add C28 varchar(100) null")
                sb.AppendLine("update TBB010Q set C25=0,C26=0,C27=0,C28=''")

                sb.AppendLine("ALTER TABLE TBB010L add C25 double null")
                sb.AppendLine("ALTER TABLE TBB010L add C26 double null")
                sb.AppendLine("ALTER TABLE TBB010L add C27 double null")
                sb.AppendLine("ALTER TABLE TBB010L add C28 varchar(100) null")
                sb.AppendLine("update TBB010L set C25=0,C26=0,C27=0,C28=''")

                sb.AppendLine("ALTER TABLE TBB010T add C25 double null")
                sb.AppendLine("ALTER TABLE TBB010T add C26 double null")
                sb.AppendLine("ALTER TABLE TBB010T add C27 double null")
                sb.AppendLine("ALTER TABLE TBB010T add C28 varchar(100) null")
                sb.AppendLine("update TBB010T set C25=0,C26=0,C27=0,C28=''")

                sb.AppendLine("ALTER TABLE TBB010D add C25 double null")
                sb.AppendLine("ALTER TABLE TBB010D add C26 double null")
                sb.AppendLine("ALTER TABLE TBB010D add C27 double null")
                sb.AppendLine("ALTER TABLE TBB010D add C28 varchar(100) null")
                sb.AppendLine("update TBB010D set C25=0,C26=0,C27=0,C28=''")

                sb.AppendLine("ALTER TABLE TBB010 add C25 double null")
                sb.AppendLine("ALTER TABLE TBB010 add C26 double null")
                sb.AppendLine("ALTER TABLE TBB010 add C27 double null")
                sb.AppendLine("ALTER TABLE TBB010 add C28 varchar(100) null")
                sb.AppendLine("update TBB010 set C25=0,C26=0,C27=0,C28=''")

                sb.AppendLine("ALTER TABLE TBA136 add C13 char(26) null")
                sb.AppendLine("ALTER TABLE TBA136 add C14 char(8) null")
                sb.AppendLine("ALTER TABLE TBA136 add C15 double null")
                sb.AppendLine("update TBA136 set C13='',C14='',C15=0")


                sb.AppendLine("ALTER TABLE TBB011Q add C26 double null")
                sb.AppendLine("ALTER TABLE TBB011Q add C27 double null")
                sb.AppendLine("ALTER TABLE TBB011Q add C28 double null")
                sb.AppendLine("ALTER TABLE TBB011Q add C29 double null")
                sb.AppendLine("update TBB011Q set C26=0,C27=0,C28=0,C29=0")

        End Select

        ' Every AppendLine ends a statement with a line terminator, so splitting gives one piece
        ' per statement plus a final piece after the last terminator that holds no statement. In
        ' the MSSQL branch there are 25 TBB010 lines, 4 TBA136 lines and 5 TBB011Q lines, so 34
        ' statements give 35 pieces.
        Dim startidx = sb.ToString.Split(vbCrLf)
        ' Stopping at UBound - 1 skips that final empty piece. For 35 pieces, UBound is 34 and the
        ' loop executes indexes 0 to 33, which is all 34 statements.
        For index = 0 To UBound(startidx) - 1
            DB.objCmd.CommandText = startidx(index)
            ' There is no Try here. An exception from any statement leaves the routine before
            ' TBA021 and PcnMinDBNo are updated, so the step is not recorded as reached.
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' Doubling each single quote keeps bycNo inside the SQL literal: a value a'b is written as
        ' 'a''b'. With no WHERE clause, every row of TBA021 gets this step number in C06.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' This keeps the in-memory step number in line with what was just written to TBA021.
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Creates TBB152, keyed on A01 alone, and TBB153, keyed on the pair A01 and A02, then records
    ''' bycNo.
    ''' </summary>
    Private Sub Update10514(ByRef DB As ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim strSQL As String
        Select Case PubDBType
            Case "MSSQL"
                ' Each CREATE TABLE is built up with &= into a single string and appended once.
                ' That keeps the whole statement on one line of sb, so the split below does not
                ' cut it into pieces.
                strSQL = " Create Table TBB152"
                strSQL &= " (A01 char (12 ),"
                strSQL &= " C01 char (10) Null,"
                strSQL &= " C02 char (12) Null,"
                strSQL &= " C03 char (13) Null,"
                strSQL &= " C04 char (10) Null,"
                strSQL &= " C05 decimal (16,4) Null,"
                strSQL &= " C06 decimal (16,4) Null,"
                strSQL &= " C07 decimal (16,4) Null,"
                strSQL &= " C08 int Null,"
                strSQL &= " C09 int Null,"
                strSQL &= " C10 nvarchar (255) Null,"
                strSQL &= " C11 char (1) Null,"
                strSQL &= " C12 int Null,"
                strSQL &= " C13 decimal (16,4) Null,"
                ' A01 carries no Null marker because it forms the primary key.
                strSQL &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSQL)

                strSQL = "Create Table TBB153"
                strSQL &= " (A01 char (12 ),"
                ' A02 also has no Null marker, since it joins A01 in this table's composite key.
                strSQL &= " A02 int,"
                strSQL &= " C01 char (10) Null,"
                strSQL &= " C02 char (12) Null,"
                strSQL &= " C03 char (10) Null,"
                strSQL &= " C04 decimal (16,4) Null,"
                strSQL &= " C05 nvarchar (255) Null,"
                strSQL &= " C06 char (1) Null,"
                strSQL &= " C07 int Null,"
                strSQL &= " C08 decimal (16,4) Null,"
                strSQL &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strSQL)
            Case Else
                ' Other database types get the same layout, with double for the decimal(16,4)
                ' columns and varchar(255) for C10.
                strSQL = " Create Table TBB152"
                strSQL &= " (A01 char (12 ),"
                strSQL &= " C01 char (10) Null,"
                strSQL &= " C02 char (12) Null,"
                strSQL &= " C03 char (13) Null,"
                strSQL &= " C04 char (10) Null,"
                strSQL &= " C05 double Null,"
                strSQL &= " C06 double Null,"
                strSQL &= " C07 double Null,"
                strSQL &= " C08 int Null,"
                strSQL &= " C09 int Null,"
                strSQL &= " C10 varchar (255) Null,"
                strSQL &= " C11 char (1) Null,"
                strSQL &= " C12 int Null,"
                strSQL &= " C13 double Null,"
                strSQL &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSQL)

                ' TBB153 has the same composite key as in the MSSQL branch, with C04 and C08 as
                ' double and C05 as varchar.
                strSQL = "Create Table TBB153"
                strSQL &= " (A01 char (12 ),"
                strSQL &= " A02 int,"
                strSQL &= " C01 char (10) Null,"
                strSQL &= " C02 char (12) Null,"
                strSQL &= " C03 char (10) Null,"
                strSQL &= " C04 double Null,"
                strSQL &= " C05 varchar (255) Null,"
                strSQL &= " C06 char (1) Null,"
                strSQL &= " C07 int Null,"
                strSQL &= " C08 double Null,"
                strSQL &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strSQL)
        End Select

        ' There are two CREATE statements and a trailing empty piece, so the loop executes indexes
        ' 0 and 1.
        Dim startidx = sb.ToString.Split(vbCrLf)
        For index = 0 To UBound(startidx) - 1
            DB.objCmd.CommandText = startidx(index)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' Stores the step number only after both tables exist.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Adds the same four numeric columns C26 to C29 to TBB011QGR that Update10509 adds to TBB011Q,
    ''' and zeroes them in existing rows.
    ''' </summary>
    Private Sub Update10515(ByRef DB As ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"

                sb.AppendLine("ALTER TABLE TBB011QGR add C26 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB011QGR add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB011QGR add C28 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB011QGR add C29 decimal(16,4) null")
                ' This runs after the four ALTERs, so all four columns exist when every row is set
                ' to 0.
                sb.AppendLine("update TBB011QGR set C26=0,C27=0,C28=0,C29=0")

            Case Else
                sb.AppendLine("ALTER TABLE TBB011QGR add C26 double null")
                sb.AppendLine("ALTER TABLE TBB011QGR add C27 double null")
                sb.AppendLine("ALTER TABLE TBB011QGR add C28 double null")
                sb.AppendLine("ALTER TABLE TBB011QGR add C29 double null")
                sb.AppendLine("update TBB011QGR set C26=0,C27=0,C28=0,C29=0")

        End Select

        ' Four ALTERs and one update give five statements, so the loop runs indexes 0 to 4.
        Dim startidx = sb.ToString.Split(vbCrLf)
        For index = 0 To UBound(startidx) - 1
            DB.objCmd.CommandText = startidx(index)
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
    ''' Redefines TBB005.C02 as a nullable varchar(20).
    ''' </summary>
    Private Sub Update10516(ByRef DB As ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"

                ' Both branches send this identical statement, so PubDBType does not change the
                ' outcome of this step.
                sb.AppendLine("ALTER TABLE TBB005 ALTER COLUMN C02 varchar(20) Null")

            Case Else
                sb.AppendLine("ALTER TABLE TBB005 ALTER COLUMN C02 varchar(20) Null")

        End Select

        ' One statement gives two pieces, so the loop executes only index 0.
        Dim startidx = sb.ToString.Split(vbCrLf)
        For index = 0 To UBound(startidx) - 1
            DB.objCmd.CommandText = startidx(index)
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
    ''' Creates TBA137 and TBA138, both keyed on A01 and A02. The two share a layout and differ only
    ''' in C01's width, 15 in TBA137 against 5 in TBA138.
    ''' </summary>
    Private Sub Update10517(ByRef DB As ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim strSQL As String
        Select Case PubDBType
            Case "MSSQL"
                ' On MSSQL, A02 and C02 are nvarchar and TBA137.C01 is nchar, while C05 holds two
                ' decimal places, as decimal(16,2).
                strSQL = " Create Table TBA137"
                strSQL &= " (A01 char (40),"
                strSQL &= " A02 nvarchar (100),"
                strSQL &= " C01 nchar (15) Null,"
                strSQL &= " C02 nvarchar (255) Null,"
                strSQL &= " C03 char (1) Null,"
                strSQL &= " C04 int Null,"
                strSQL &= " C05 decimal (16,2) Null"
                strSQL &= " PRIMARY KEY (A01,A02))"
                sb.AppendLine(strSQL)

                strSQL = " Create Table TBA138"
                strSQL &= " (A01 char (40),"
                strSQL &= " A02 nvarchar (100),"
                strSQL &= " C01 char (5) Null,"
                strSQL &= " C02 nvarchar (255) Null,"
                strSQL &= " C03 char (1) Null,"
                strSQL &= " C04 int Null,"
                strSQL &= " C05 decimal (16,2) Null"
                strSQL &= " PRIMARY KEY (A01,A02))"
                sb.AppendLine(strSQL)
            Case Else
                ' Here the Unicode types become varchar and char, and C05 becomes double.
                strSQL = " Create Table TBA137"
                strSQL &= " (A01 char (40),"
                strSQL &= " A02 varchar (100),"
                strSQL &= " C01 char (15) Null,"
                strSQL &= " C02 varchar (255) Null,"
                strSQL &= " C03 char (1) Null,"
                strSQL &= " C04 int Null,"
                strSQL &= " C05 double Null,"
                strSQL &= " PRIMARY KEY (A01,A02))"
                sb.AppendLine(strSQL)

                strSQL = " Create Table TBA138"
                strSQL &= " (A01 char (40),"
                strSQL &= " A02 varchar (100),"
                strSQL &= " C01 char (5) Null,"
                strSQL &= " C02 varchar (255) Null,"
                strSQL &= " C03 char (1) Null,"
                strSQL &= " C04 int Null,"
                strSQL &= " C05 double Null,"
                strSQL &= " PRIMARY KEY (A01,A02))"
                sb.AppendLine(strSQL)


        End Select

        ' Two CREATE statements, so the loop executes indexes 0 and 1.
        Dim startidx = sb.ToString.Split(vbCrLf)
        For index = 0 To UBound(startidx) - 1
            DB.objCmd.CommandText = startidx(index)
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
    ''' Creates four tables in one step: TBB154 and TBB155, each keyed on A01, and the two smaller
    ''' tables TBA139 and TBA140.
    ''' </summary>
    Private Sub Update10518(ByRef DB As ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim strSQL As String
        Select Case PubDBType
            Case "MSSQL"
                strSQL = " Create Table TBB154"
                strSQL &= " (A01 char (15),"
                strSQL &= " C01 char (10) Null,"
                strSQL &= " C02 char (5) Null,"
                strSQL &= " C03 char (5) Null,"
                strSQL &= " C04 nchar (5) Null,"
                strSQL &= " C05 char (15) Null,"
                strSQL &= " C06 char (10) Null,"
                strSQL &= " C07 char (10) Null,"
                strSQL &= " C08 char (10) Null,"
                strSQL &= " C09 int Null,"
                strSQL &= " C10 char (1) Null,"
                strSQL &= " C11 char (19) Null,"
                strSQL &= " C12 char (1) Null,"
                strSQL &= " C13 char (19) Null,"
                strSQL &= " C14 char (1) Null,"
                strSQL &= " C15 char (19) Null,"
                strSQL &= " C16 char (1) Null,"
                strSQL &= " C17 char (20) Null,"
                strSQL &= " C18 char (20) Null,"
                strSQL &= " C19 varchar (20) Null,"
                strSQL &= " C20 varchar (20) Null,"
                strSQL &= " C21 char (19) Null,"
                strSQL &= " C22 char (19) Null,"
                strSQL &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSQL)

                strSQL = "  Create Table TBB155"
                ' In this MSSQL branch TBB155.A01 is bigint, while the other branch uses char(15).
                ' Update10519 later recreates the table with char(15) on MSSQL as well.
                strSQL &= " (A01 bigint,"
                strSQL &= " A02 int Null,"
                strSQL &= " C01 char (20) Null,"
                strSQL &= " C02 char (1) Null,"
                strSQL &= " C03 decimal (16,4) Null,"
                strSQL &= " C04 nvarchar (255) Null,"
                strSQL &= " C05 char (5) Null,"
                strSQL &= " C06 char (5) Null,"
                strSQL &= " C07 nchar (5) Null,"
                strSQL &= " C08 char (20) Null,"
                strSQL &= " C09 char (20) Null,"
                strSQL &= " C10 int Null,"
                strSQL &= " C11 nvarchar (255) Null,"
                strSQL &= " C12 char (1) Null,"
                strSQL &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSQL)


                ' TBA139 holds only a key and one name-sized text column.
                strSQL = "  Create Table TBA139"
                strSQL &= " (A01 char (10 ),"
                strSQL &= " C01 nvarchar (50) Null,"
                strSQL &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSQL)

                strSQL = "  Create Table TBA140"
                strSQL &= " (A01 char (20 ),"
                strSQL &= " C01 nvarchar (50) Null,"
                strSQL &= " C02 char (10) Null,"
                strSQL &= " C03 char (1) Null,"
                strSQL &= " C04 char (1) Null,"
                strSQL &= " C05 char (1) Null,"
                strSQL &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSQL)
            Case Else
                strSQL = " Create Table TBB154"
                strSQL &= " (A01 char (15),"
                strSQL &= " C01 char (10) Null,"
                strSQL &= " C02 char (5) Null,"
                strSQL &= " C03 char (5) Null,"
                strSQL &= " C04 char (5) Null,"
                strSQL &= " C05 char (15) Null,"
                strSQL &= " C06 char (10) Null,"
                strSQL &= " C07 char (10) Null,"
                strSQL &= " C08 char (10) Null,"
                strSQL &= " C09 int Null,"
                strSQL &= " C10 char (1) Null,"
                strSQL &= " C11 char (19) Null,"
                strSQL &= " C12 char (1) Null,"
                strSQL &= " C13 char (19) Null,"
                strSQL &= " C14 char (1) Null,"
                strSQL &= " C15 char (19) Null,"
                strSQL &= " C16 char (1) Null,"
                strSQL &= " C17 char (20) Null,"
                strSQL &= " C18 char (20) Null,"
                strSQL &= " C19 varchar (20) Null,"
                strSQL &= " C20 varchar (20) Null,"
                strSQL &= " C21 char (19) Null,"
                strSQL &= " C22 char (19) Null,"
                strSQL &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSQL)

                ' For other database types TBB155.A01 is char(15) from the start, and the decimal
                ' and nvarchar columns become double and varchar.
                strSQL = "  Create Table TBB155"
                strSQL &= " (A01 char (15),"
                strSQL &= " A02 int Null,"
                strSQL &= " C01 char (20) Null,"
                strSQL &= " C02 char (1) Null,"
                strSQL &= " C03 double Null,"
                strSQL &= " C04 varchar (255) Null,"
                strSQL &= " C05 char (5) Null,"
                strSQL &= " C06 char (5) Null,"
                strSQL &= " C07 char (5) Null,"
                strSQL &= " C08 char (20) Null,"
                strSQL &= " C09 char (20) Null,"
                strSQL &= " C10 int Null,"
                strSQL &= " C11 varchar (255) Null,"
                strSQL &= " C12 char (1) Null,"
                strSQL &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSQL)


                strSQL = "  Create Table TBA139"
                strSQL &= " (A01 char (10 ),"
                strSQL &= " C01 varchar (50) Null,"
                strSQL &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSQL)

                strSQL = "  Create Table TBA140"
                strSQL &= " (A01 char (20 ),"
                strSQL &= " C01 varchar (50) Null,"
                strSQL &= " C02 char (10) Null,"
                strSQL &= " C03 char (1) Null,"
                strSQL &= " C04 char (1) Null,"
                strSQL &= " C05 char (1) Null,"
                strSQL &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSQL)


        End Select

        ' Four CREATE statements, so the loop executes indexes 0 to 3.
        Dim startidx = sb.ToString.Split(vbCrLf)
        For index = 0 To UBound(startidx) - 1
            DB.objCmd.CommandText = startidx(index)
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
    ''' Replaces TBB155 by dropping it and creating it again. On MSSQL, A01 becomes char(15) instead
    ''' of the bigint from Update10518.
    ''' </summary>
    Private Sub Update10519(ByRef DB As ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim strSQL As String
        Select Case PubDBType
            Case "MSSQL"
                ' The drop is appended first, and pieces run in the order they were appended, so
                ' the old table is gone before the CREATE with the same name runs. Any rows in
                ' TBB155 are discarded.
                strSQL = " drop table TBB155"
                sb.AppendLine(strSQL)

                strSQL = "  Create Table TBB155"
                strSQL &= " ( A01 char (15),"
                strSQL &= " A02 int Null,"
                strSQL &= " C01 char (20) Null,"
                strSQL &= " C02 char (1) Null,"
                strSQL &= " C03 decimal (16,4) Null,"
                strSQL &= " C04 nvarchar (255) Null,"
                strSQL &= " C05 char (5) Null,"
                strSQL &= " C06 char (5) Null,"
                strSQL &= " C07 nchar (5) Null,"
                strSQL &= " C08 char (20) Null,"
                strSQL &= " C09 char (20) Null,"
                strSQL &= " C10 int Null,"
                strSQL &= " C11 nvarchar (255) Null,"
                strSQL &= " C12 char (1) Null,"
                strSQL &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSQL)

            Case Else
                ' This branch repeats the drop and create with an unchanged layout, so here the
                ' rebuild only empties the table.
                strSQL = " drop table TBB155"
                sb.AppendLine(strSQL)

                strSQL = "  Create Table TBB155"
                strSQL &= " (A01 char (15),"
                strSQL &= " A02 int Null,"
                strSQL &= " C01 char (20) Null,"
                strSQL &= " C02 char (1) Null,"
                strSQL &= " C03 double Null,"
                strSQL &= " C04 varchar (255) Null,"
                strSQL &= " C05 char (5) Null,"
                strSQL &= " C06 char (5) Null,"
                strSQL &= " C07 char (5) Null,"
                strSQL &= " C08 char (20) Null,"
                strSQL &= " C09 char (20) Null,"
                strSQL &= " C10 int Null,"
                strSQL &= " C11 varchar (255) Null,"
                strSQL &= " C12 char (1) Null,"
                strSQL &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSQL)

        End Select

        ' A drop and a create give two pieces before the trailing one, so the loop runs twice.
        Dim startidx = sb.ToString.Split(vbCrLf)
        For index = 0 To UBound(startidx) - 1
            DB.objCmd.CommandText = startidx(index)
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
    ''' Adds the text column C23 to TBB154, which Update10518 created.
    ''' </summary>
    Private Sub Update10520(ByRef DB As ClassDB, bycNo As String)

        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                ' On MSSQL the column is nvarchar(1000). The other branch uses the type name note.
                sb.AppendLine(" ALTER TABLE  TBB154 add C23 nvarchar(1000) null")
            Case Else
                sb.AppendLine(" ALTER TABLE  TBB154 add C23 note null")
        End Select
        ' One statement, so only index 0 executes.
        Dim startidx = sb.ToString.Split(vbCrLf)
        For index = 0 To UBound(startidx) - 1
            DB.objCmd.CommandText = startidx(index)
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
    ''' Rebuilds TBB155 a second time. A02 loses its Null marker and joins A01 in the primary key,
    ''' so several rows may now share an A01 value as long as their A02 values differ.
    ''' </summary>
    Private Sub Update10521(ByRef DB As ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim strSQL As String
        Select Case PubDBType
            Case "MSSQL"
                ' This drop discards every row stored since Update10519 recreated the table.
                strSQL = " drop table TBB155"
                sb.AppendLine(strSQL)

                strSQL = "  Create Table TBB155"
                strSQL &= " ( A01 char (15),"
                strSQL &= " A02 int ,"
                strSQL &= " C01 char (20) Null,"
                strSQL &= " C02 char (1) Null,"
                strSQL &= " C03 decimal (16,4) Null,"
                strSQL &= " C04 nvarchar (255) Null,"
                strSQL &= " C05 char (5) Null,"
                strSQL &= " C06 char (5) Null,"
                strSQL &= " C07 nchar (5) Null,"
                strSQL &= " C08 char (20) Null,"
                strSQL &= " C09 char (20) Null,"
                strSQL &= " C10 int Null,"
                strSQL &= " C11 nvarchar (255) Null,"
                strSQL &= " C12 char (1) Null,"
                ' With the key (A01,A02), rows (X,1) and (X,2) can both be stored. Under the
                ' earlier A01-only key, the second would be rejected as a duplicate.
                strSQL &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strSQL)


            Case Else
                strSQL = " drop table TBB155"
                sb.AppendLine(strSQL)

                strSQL = "  Create Table TBB155"
                strSQL &= " (A01 char (15),"
                strSQL &= " A02 int ,"
                strSQL &= " C01 char (20) Null,"
                strSQL &= " C02 char (1) Null,"
                strSQL &= " C03 double Null,"
                strSQL &= " C04 varchar (255) Null,"
                strSQL &= " C05 char (5) Null,"
                strSQL &= " C06 char (5) Null,"
                strSQL &= " C07 char (5) Null,"
                strSQL &= " C08 char (20) Null,"
                strSQL &= " C09 char (20) Null,"
                strSQL &= " C10 int Null,"
                strSQL &= " C11 varchar (255) Null,"
                strSQL &= " C12 char (1) Null,"
                strSQL &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strSQL)

        End Select

        Dim startidx = sb.ToString.Split(vbCrLf)
        For index = 0 To UBound(startidx) - 1
            DB.objCmd.CommandText = startidx(index)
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
    ''' Creates TBA141, keyed on a 40-character A01, with three short varchar fields, two longer
    ''' text fields, three one-character fields, an int and a number.
    ''' </summary>
    Private Sub Update10522(ByRef DB As ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim strSQL As String
        Select Case PubDBType
            Case "MSSQL"
                strSQL = " Create Table TBA141"
                strSQL &= " (A01 char (40),"
                strSQL &= " C01 varchar (20) Null,"
                strSQL &= " C02 varchar (20) Null,"
                strSQL &= " C03 varchar (20) Null,"
                strSQL &= " C04 nvarchar (255) Null,"
                strSQL &= " C05 nvarchar (255) Null,"
                strSQL &= " C06 char (1) Null,"
                strSQL &= " C07 char (1) Null,"
                strSQL &= " C08 char (1) Null,"
                strSQL &= " C09 int Null,"
                ' On MSSQL, C10 is decimal(16,4). The other branch below stores it as double and
                ' uses varchar for C04 and C05.
                strSQL &= " C10 decimal (16,4) Null,"
                strSQL &= " PRIMARY KEY (A01))"
                sb.AppendLine(strSQL)

            Case Else
                strSQL = " Create Table TBA141"
                strSQL &= " (A01 char (40),"
                strSQL &= " C01 varchar (20) Null,"
                strSQL &= " C02 varchar (20) Null,"
                strSQL &= " C03 varchar (20) Null,"
                strSQL &= " C04 varchar (255) Null,"
                strSQL &= " C05 varchar (255) Null,"
                strSQL &= " C06 char (1) Null,"
                strSQL &= " C07 char (1) Null,"
                strSQL &= " C08 char (1) Null,"
                strSQL &= " C09 int Null,"
                strSQL &= " C10 double Null,"
                strSQL &= " PRIMARY KEY (A01))"
                sb.AppendLine(strSQL)

        End Select

        ' One CREATE statement, so the loop executes index 0 only.
        Dim startidx = sb.ToString.Split(vbCrLf)
        For index = 0 To UBound(startidx) - 1
            DB.objCmd.CommandText = startidx(index)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' As in every step, the step number is written only after its statements have all run
        ' without an exception.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' This is the last step in this file, so PcnMinDBNo is left holding its number.
        PcnMinDBNo = bycNo
    End Sub


End Module
