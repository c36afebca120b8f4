' Applies numbered database schema upgrade steps through the ClassDB command object passed in.
' Every step takes the same path. It shows a progress message on frmLogImage and fills the shared
' builder sb with one SQL statement per line. The SQL uses nchar, nvarchar and decimal types when
' PubDBType is "MSSQL", and char, varchar, double or note types otherwise. It runs those
' statements one at a time, then writes bycNo into TBA021.C06 and into PcnMinDBNo. sb and
' PcnMinDBNo are module-level state shared by all steps, so steps must not run at the same time,
' and each one clears sb before and after use.
Imports EZTSlogic
Imports Microsoft.VisualBasic.PowerPacks
Partial Module fun_Update
#Region "手表升級"
    ''' <summary>
    ''' Creates TBA015Item and TBA129, both keyed on the pair (A01,A02), so an insert repeating an
    ''' existing pair fails. On the MSSQL path, decimal(16,4) keeps 4 digits after the point and 12
    ''' before, so the largest value is 999999999999.9999; the other path stores those columns as
    ''' double. Each CREATE is built up in str and appended as one line, so the split below turns it
    ''' into exactly one command.
    ''' </summary>
    Private Sub Update10463(ByRef DB As ClassDB, ByVal bycNo As String)
        ' Refresh repaints the form right away, so the step number is visible before the
        ' statements below start running.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 " : frmLogImage.Refresh()
        ' sb is shared with every other step; clearing it first keeps leftover text from an
        ' earlier step from being executed here.
        sb.Clear()
        Dim cmd() As String, str As String
        ' PubDBType picks the column type dialect: exactly "MSSQL" takes the first branch, and any
        ' other value takes Case Else.
        Select Case PubDBType
            Case "MSSQL"
                str = " Create Table TBA015Item"
                str &= "(A01 nchar (8),"
                str &= "A02 nchar (26),"
                str &= "C01 decimal (16,4) Null,"
                str &= "C02 decimal (16,4) Null,"
                str &= "C03 decimal (16,4) Null,"
                str &= "C04 int Null,"
                str &= "C05 decimal (16,4) Null,"
                str &= "C06 nvarchar (255) Null,"
                str &= "C07 char (1) Null,"
                str &= "PRIMARY KEY  (A01,A02))"
                sb.AppendLine(str)
                str = " Create Table TBA129"
                str &= "(A01 char (40),"
                str &= "A02 char (40),"
                str &= "C01 char (1) Null,"
                str &= "C02 nvarchar (100) Null,"
                str &= "C03 char (3) Null,"
                str &= "C04 decimal (16,4) Null,"
                str &= "C05 char (1) Null,"
                str &= "C06 nvarchar (255) Null,"
                str &= "C07 char (10) Null,"
                str &= "PRIMARY KEY  (A01,A02))"
                sb.AppendLine(str)
            Case Else
                str = " Create Table TBA015Item"
                str &= "(A01 char (8),"
                str &= "A02 char (26),"
                str &= "C01 double Null,"
                str &= "C02 double Null,"
                str &= "C03 double Null,"
                str &= "C04 int Null,"
                str &= "C05 double Null,"
                str &= "C06 varchar (255) Null,"
                str &= "C07 char (1) Null,"
                str &= "PRIMARY KEY  (A01,A02))"
                sb.AppendLine(str)
                str = " Create Table TBA129"
                str &= "(A01 char (40),"
                str &= "A02 char (40),"
                str &= "C01 char (1) Null,"
                str &= "C02 varchar (100) Null,"
                str &= "C03 char (3) Null,"
                str &= "C04 double Null,"
                str &= "C05 char (1) Null,"
                str &= "C06 varchar (255) Null,"
                str &= "C07 char (10) Null,"
                str &= "PRIMARY KEY  (A01,A02))"
                sb.AppendLine(str)
        End Select
        ' AppendLine ends each statement with CR LF, so splitting on CR yields the statements plus
        ' one trailing piece holding only the last LF. For the two CREATEs here, "A CRLF B CRLF"
        ' splits into "A", LF+"B" and LF, so UBound is 2.
        cmd = sb.ToString.Split(ControlChars.Cr)
        ' Stopping at UBound - 1 skips that trailing LF piece, so exactly two commands run; the LF
        ' left at the start of each later statement is only whitespace to the SQL parser.
        For Icount = 0 To UBound(cmd) - 1
            ' The same command object is reused for every statement; if ExecuteNonQuery throws,
            ' nothing here catches it, so the step ends before the version stamp below is written.
            DB.objCmd.CommandText = cmd(Icount)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' Writes this step's number into C06 of every row of TBA021, since there is no WHERE
        ' clause; it is reached only after all schema statements above have run.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' Keeps the in-memory version number matching the stamp just written to TBA021.
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Adds nullable int columns C09 and C10 to TBB114 and sets both to 1 on all existing rows;
    ''' both PubDBType branches issue identical SQL.
    ''' </summary>
    Private Sub Update10465(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 " : frmLogImage.Refresh()
        sb.Clear()
        Dim cmd() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("ALTER TABLE TBB114 add C09 int null")
                sb.AppendLine("ALTER TABLE TBB114 add C10 int null")
                ' Must come after the two ALTERs because it names the new columns; it runs as its
                ' own command once they exist, giving old rows 1 instead of NULL.
                sb.AppendLine("Update TBB114 set C09=1,C10=1")
            Case Else
                sb.AppendLine("ALTER TABLE TBB114 add C09 int null")
                sb.AppendLine("ALTER TABLE TBB114 add C10 int null")
                sb.AppendLine("Update TBB114 set C09=1,C10=1")
        End Select
        ' Three appended lines split into four pieces (UBound 3), so the loop runs indices 0 to 2,
        ' one per statement.
        cmd = sb.ToString.Split(ControlChars.Cr)
        For Icount = 0 To UBound(cmd) - 1
            DB.objCmd.CommandText = cmd(Icount)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' Same stamp as in the other steps, reached only if all three statements above succeeded.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Adds columns C26 to C31 to TBB022 and TBB022L, but only C30 and C31 to TBB022Q. It then
    ''' fills them on existing rows with '' for text columns and 0 for numeric ones. The MSSQL path
    ''' uses nchar, decimal(16,4) and nvarchar; the other path uses char, double and varchar.
    ''' </summary>
    Private Sub Update10466(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 " : frmLogImage.Refresh()
        sb.Clear()
        Dim cmd() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("ALTER TABLE TBB022 add C26 nchar(10) null")
                sb.AppendLine("ALTER TABLE TBB022 add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB022 add C28 int null")
                sb.AppendLine("ALTER TABLE TBB022 add C29 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB022 add C30 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBB022 add C31 nvarchar(255) null")
                ' Each Update follows the ALTERs for its own table, because it references columns
                ' that do not exist until those ALTERs have run.
                sb.AppendLine("Update TBB022 set C26='',C27=0,C28=0,C29=0,C30='',C31=''")
                sb.AppendLine("ALTER TABLE TBB022Q add C30 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBB022Q add C31 nvarchar(255) null")
                sb.AppendLine("Update TBB022Q set C30='',C31=''")
                sb.AppendLine("ALTER TABLE TBB022L add C26 nchar(10) null")
                sb.AppendLine("ALTER TABLE TBB022L add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB022L add C28 int null")
                sb.AppendLine("ALTER TABLE TBB022L add C29 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB022L add C30 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBB022L add C31 nvarchar(255) null")
                sb.AppendLine("Update TBB022L set C26='',C27=0,C28=0,C29=0,C30='',C31=''")
            Case Else
                sb.AppendLine("ALTER TABLE TBB022 add C26 char(10) null")
                sb.AppendLine("ALTER TABLE TBB022 add C27 double null")
                sb.AppendLine("ALTER TABLE TBB022 add C28 int null")
                sb.AppendLine("ALTER TABLE TBB022 add C29 double null")
                sb.AppendLine("ALTER TABLE TBB022 add C30 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBB022 add C31 varchar(255) null")
                sb.AppendLine("Update TBB022 set C26='',C27=0,C28=0,C29=0,C30='',C31=''")
                sb.AppendLine("ALTER TABLE TBB022Q add C30 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBB022Q add C31 varchar(255) null")
                sb.AppendLine("Update TBB022Q set C30='',C31=''")
                sb.AppendLine("ALTER TABLE TBB022L add C26 char(10) null")
                sb.AppendLine("ALTER TABLE TBB022L add C27 double null")
                sb.AppendLine("ALTER TABLE TBB022L add C28 int null")
                sb.AppendLine("ALTER TABLE TBB022L add C29 double null")
                sb.AppendLine("ALTER TABLE TBB022L add C30 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBB022L add C31 varchar(255) null")
                sb.AppendLine("Update TBB022L set C26='',C27=0,C28=0,C29=0,C30='',C31=''")
        End Select
        ' Seventeen statements give eighteen pieces, and the loop runs the first seventeen in the
        ' order appended. A failure partway through leaves the earlier tables already altered and
        ' TBA021 not yet stamped.
        cmd = sb.ToString.Split(ControlChars.Cr)
        For Icount = 0 To UBound(cmd) - 1
            DB.objCmd.CommandText = cmd(Icount)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' Reached only after all seventeen statements succeed, so the stamp never names this step
        ' while its columns are only partly added.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Changes long text columns in the TBB010, TBB011, TBB015 and TBB023 table groups to
    ''' nvarchar(4000) on MSSQL and to the note type otherwise. Only column types change, so no
    ''' Update of existing values follows.
    ''' </summary>
    Private Sub Update10468(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 " : frmLogImage.Refresh()
        sb.Clear()
        Dim cmd() As String
        Select Case PubDBType
            Case "MSSQL"
                ' Fifteen ALTERs run as fifteen separate commands; if any listed table or column
                ' is absent from the database, its ALTER throws and the step stops before TBA021
                ' is stamped.
                sb.AppendLine("ALTER TABLE TBB010Q ALTER COLUMN C14 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB011Q ALTER COLUMN C18 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB010L ALTER COLUMN C14 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB011L ALTER COLUMN C18 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB010T ALTER COLUMN C14 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB011T ALTER COLUMN C18 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB010 ALTER COLUMN C14 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB011 ALTER COLUMN C18 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB011R ALTER COLUMN C18 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB010D ALTER COLUMN C14 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB011D ALTER COLUMN C18 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB015 ALTER COLUMN C13 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB023 ALTER COLUMN C07 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB023Q ALTER COLUMN C07 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB023L ALTER COLUMN C07 nvarchar(4000) null")
            Case Else
                sb.AppendLine("ALTER TABLE TBB010Q ALTER COLUMN C14 note null")
                sb.AppendLine("ALTER TABLE TBB011Q ALTER COLUMN C18 note null")
                sb.AppendLine("ALTER TABLE TBB010L ALTER COLUMN C14 note null")
                sb.AppendLine("ALTER TABLE TBB011L ALTER COLUMN C18 note null")
                sb.AppendLine("ALTER TABLE TBB010T ALTER COLUMN C14 note null")
                sb.AppendLine("ALTER TABLE TBB011T ALTER COLUMN C18 note null")
                sb.AppendLine("ALTER TABLE TBB010 ALTER COLUMN C14 note null")
                sb.AppendLine("ALTER TABLE TBB011 ALTER COLUMN C18 note null")
                sb.AppendLine("ALTER TABLE TBB011R ALTER COLUMN C18 note null")
                sb.AppendLine("ALTER TABLE TBB010D ALTER COLUMN C14 note null")
                sb.AppendLine("ALTER TABLE TBB011D ALTER COLUMN C18 note null")
                sb.AppendLine("ALTER TABLE TBB015 ALTER COLUMN C13 note null")
                sb.AppendLine("ALTER TABLE TBB023 ALTER COLUMN C07 note null")
                sb.AppendLine("ALTER TABLE TBB023Q ALTER COLUMN C07 note null")
                sb.AppendLine("ALTER TABLE TBB023L ALTER COLUMN C07 note null")
        End Select
        cmd = sb.ToString.Split(ControlChars.Cr)
        For Icount = 0 To UBound(cmd) - 1
            DB.objCmd.CommandText = cmd(Icount)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Gives column C18 of the six TBB011 GR tables the same type change as Update10468:
    ''' nvarchar(4000) on MSSQL and note otherwise.
    ''' </summary>
    Private Sub Update10469(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 " : frmLogImage.Refresh()
        sb.Clear()
        Dim cmd() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("ALTER TABLE TBB011QGR ALTER COLUMN C18 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB011LGR ALTER COLUMN C18 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB011TGR ALTER COLUMN C18 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB011GR ALTER COLUMN C18 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB011RGR ALTER COLUMN C18 nvarchar(4000) null")
                sb.AppendLine("ALTER TABLE TBB011GRD ALTER COLUMN C18 nvarchar(4000) null")
            Case Else
                sb.AppendLine("ALTER TABLE TBB011QGR ALTER COLUMN C18 note null")
                sb.AppendLine("ALTER TABLE TBB011LGR ALTER COLUMN C18 note null")
                sb.AppendLine("ALTER TABLE TBB011TGR ALTER COLUMN C18 note null")
                sb.AppendLine("ALTER TABLE TBB011GR ALTER COLUMN C18 note null")
                sb.AppendLine("ALTER TABLE TBB011RGR ALTER COLUMN C18 note null")
                sb.AppendLine("ALTER TABLE TBB011GRD ALTER COLUMN C18 note null")
        End Select
        ' Six statements split into seven pieces; the loop runs indices 0 to 5.
        cmd = sb.ToString.Split(ControlChars.Cr)
        For Icount = 0 To UBound(cmd) - 1
            DB.objCmd.CommandText = cmd(Icount)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Creates TBA129M with A01 as its only key column, so each A01 value can appear once. Unlike
    ''' TBA129 from Update10463, its column types are the same on both PubDBType paths.
    ''' </summary>
    Private Sub Update10472(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 " : frmLogImage.Refresh()
        sb.Clear()
        Dim cmd() As String, str As String
        Select Case PubDBType
            Case "MSSQL"
                str = " Create Table TBA129M"
                str &= " (A01 char (40 ),"
                str &= " C01 int Null,"
                str &= " C02 char (3) Null,"
                str &= " C03 int Null,"
                str &= " C04 char (1) Null,"
                str &= " C05 char (10) Null"
                str &= " PRIMARY KEY  (A01))"
                sb.AppendLine(str)
            Case Else
                str = " Create Table TBA129M"
                str &= " (A01 char (40 ),"
                str &= " C01 int Null,"
                str &= " C02 char (3) Null,"
                str &= " C03 int Null,"
                str &= " C04 char (1) Null,"
                str &= " C05 char (10) Null,"
                str &= " PRIMARY KEY  (A01))"
                sb.AppendLine(str)
        End Select
        ' The CREATE is one appended line, so the split gives the statement plus a lone LF, and
        ' only index 0 runs.
        cmd = sb.ToString.Split(ControlChars.Cr)
        For Icount = 0 To UBound(cmd) - 1
            DB.objCmd.CommandText = cmd(Icount)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Creates TBB014Dep keyed on the triple (A01,A02,A03): two text columns and an int. As key
    ''' columns they must all be non-null, so every row needs all three. C02 to C04 are
    ''' decimal(16,4) on MSSQL and double otherwise.
    ''' </summary>
    Private Sub Update10473(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 " : frmLogImage.Refresh()
        sb.Clear()
        Dim cmd() As String, str As String
        Select Case PubDBType
            Case "MSSQL"
                str = " Create Table TBB014Dep"
                str &= " (A01 nchar (12),"
                str &= " A02 nchar (5),"
                str &= " A03 int,"
                str &= " C01 nchar (12) Null,"
                str &= " C02 decimal (16,4) Null,"
                str &= " C03 decimal (16,4) Null,"
                str &= " C04 decimal (16,4) Null,"
                str &= " C05 char (1) Null"
                str &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(str)
            Case Else
                str = " Create Table TBB014Dep"
                str &= " (A01 char (12),"
                str &= " A02 char (5),"
                str &= " A03 int,"
                str &= " C01 char (12) Null,"
                str &= " C02 double Null,"
                str &= " C03 double Null,"
                str &= " C04 double Null,"
                str &= " C05 char (1) Null,"
                str &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(str)
        End Select
        ' One CREATE line yields two pieces, so the loop body runs once.
        cmd = sb.ToString.Split(ControlChars.Cr)
        For Icount = 0 To UBound(cmd) - 1
            DB.objCmd.CommandText = cmd(Icount)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Sets C08 to the empty string on every row of TBB023, since there is no WHERE clause; both
    ''' branches issue the same statement. There is no schema change, so running the step again only
    ''' blanks C08 again and re-stamps the version.
    ''' </summary>
    Private Sub Update10479(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 " : frmLogImage.Refresh()
        sb.Clear()
        Dim cmd() As String, str As String
        Select Case PubDBType
            Case "MSSQL"
                str = "update TBB023 set C08=''"
                sb.AppendLine(str)
            Case Else
                str = "update TBB023 set C08=''"
                sb.AppendLine(str)
        End Select
        cmd = sb.ToString.Split(ControlChars.Cr)
        For Icount = 0 To UBound(cmd) - 1
            DB.objCmd.CommandText = cmd(Icount)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Adds ten columns C811 to C820 to TBA001M (five char(10), five 255-character text) and five
    ''' columns C21 to C25 to TBA002. It then sets them on existing rows to '' for text and 0 for
    ''' C25. The paths differ only in nvarchar and decimal(16,4) on MSSQL versus varchar and double
    ''' otherwise; the char columns match on both.
    ''' </summary>
    Private Sub Update10480(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 " : frmLogImage.Refresh()
        sb.Clear()
        Dim cmd() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("ALTER TABLE TBA001M add C811 char(10) null")
                sb.AppendLine("ALTER TABLE TBA001M add C812 char(10) null")
                sb.AppendLine("ALTER TABLE TBA001M add C813 char(10) null")
                sb.AppendLine("ALTER TABLE TBA001M add C814 char(10) null")
                sb.AppendLine("ALTER TABLE TBA001M add C815 char(10) null")
                sb.AppendLine("ALTER TABLE TBA001M add C816 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001M add C817 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001M add C818 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001M add C819 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001M add C820 nvarchar(255) null")
                ' Comes after the ten ALTERs that create the columns it sets. If a statement in
                ' the TBA002 group below fails, the loop stops after this TBA001M work has already
                ' run.
                sb.AppendLine("Update TBA001M Set C811='',C812='',C813='',C814='',C815='',C816='',C817='',C818='',C819='',C820=''")
                sb.AppendLine("ALTER TABLE TBA002 add C21 char(1) null")
                sb.AppendLine("ALTER TABLE TBA002 add C22 char(1) null")
                sb.AppendLine("ALTER TABLE TBA002 add C23 char(1) null")
                sb.AppendLine("ALTER TABLE TBA002 add C24 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA002 add C25 decimal(16,4) null")
                sb.AppendLine("Update TBA002 Set C21='',C22='',C23='',C24='',C25=0")
            Case Else
                sb.AppendLine("ALTER TABLE TBA001M add C811 char(10) null")
                sb.AppendLine("ALTER TABLE TBA001M add C812 char(10) null")
                sb.AppendLine("ALTER TABLE TBA001M add C813 char(10) null")
                sb.AppendLine("ALTER TABLE TBA001M add C814 char(10) null")
                sb.AppendLine("ALTER TABLE TBA001M add C815 char(10) null")
                sb.AppendLine("ALTER TABLE TBA001M add C816 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001M add C817 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001M add C818 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001M add C819 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001M add C820 varchar(255) null")
                sb.AppendLine("Update TBA001M Set C811='',C812='',C813='',C814='',C815='',C816='',C817='',C818='',C819='',C820=''")
                sb.AppendLine("ALTER TABLE TBA002 add C21 char(1) null")
                sb.AppendLine("ALTER TABLE TBA002 add C22 char(1) null")
                sb.AppendLine("ALTER TABLE TBA002 add C23 char(1) null")
                sb.AppendLine("ALTER TABLE TBA002 add C24 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA002 add C25 double null")
                sb.AppendLine("Update TBA002 Set C21='',C22='',C23='',C24='',C25=0")
        End Select
        ' Seventeen statements give eighteen pieces; indices 0 to 16 run in the order appended.
        cmd = sb.ToString.Split(ControlChars.Cr)
        For Icount = 0 To UBound(cmd) - 1
            DB.objCmd.CommandText = cmd(Icount)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Makes TBA015.C01 a 60-character text column, nvarchar on MSSQL and varchar otherwise, then
    ''' stamps the version like the other steps.
    ''' </summary>
    Private Sub Update10481(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 " : frmLogImage.Refresh()
        sb.Clear()
        Dim cmd() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("ALTER TABLE TBA015 ALTER COLUMN C01 nvarchar(60) Null")
            Case Else
                sb.AppendLine("ALTER TABLE TBA015 ALTER COLUMN C01 varchar(60) Null")
        End Select
        ' A single appended statement splits into the statement and a lone LF, so the loop runs
        ' only index 0.
        cmd = sb.ToString.Split(ControlChars.Cr)
        For Icount = 0 To UBound(cmd) - 1
            DB.objCmd.CommandText = cmd(Icount)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' As in every step, the stamp is written only after the ALTER above has completed.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

#End Region
End Module
