' Upgrades the database schema one numbered step at a time. Each step is a private Sub named after
' its step number, and it takes an open ClassDB and the step number as text. Every step shows a
' progress message and builds its SQL statements line by line in the module's shared sb builder.
' It uses SQL Server column types when Fun_Days.PubDBType is "MSSQL" and char/varchar/double style
' types otherwise, then splits the text back into single statements and runs them through
' DB.objCmd in order. Only after all of them complete does it write the step number into
' TBA021.C06 and Fun_Days.PcnMinDBNo, so a step that throws leaves the recorded number at the
' previous step. Later steps alter tables and columns that earlier steps create.
Partial Module fun_Update
    ''' <summary>
    ''' Recomputes TBB014.C16 on every row as the sum of C04, C12, C13 and C14, using the same
    ''' statement for both database types. Like several later steps, it appends to sb without
    ''' clearing it first. It therefore relies on sb being empty on entry, which holds when the
    ''' previous step reached its final sb.Clear.
    ''' </summary>
    Private Sub Update10136(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' The label is set and the form repainted before any SQL runs, so the step number is
        ' visible while the statements below run synchronously.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim strStr() As String
        Dim strCmd As String
        ' Any value other than "MSSQL", including an empty or unexpected one, falls through to
        ' Case Else and gets the non-SQL Server syntax.
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                sb.AppendLine("Update TBB014 Set C16=C04+C12+C13+C14")
            Case Else
                sb.AppendLine("Update TBB014 Set C16=C04+C12+C13+C14")

        End Select
        ' Each AppendLine ends its statement with a line break, so splitting on that break gives
        ' one piece per statement plus an empty piece after the last break.
        strStr = sb.ToString.Split(vbCrLf)

        ' Stopping at UBound - 1 skips that trailing empty piece. Here one statement gives two
        ' pieces, UBound is 1, and only J = 0 runs. A statement that fails makes ExecuteNonQuery
        ' throw, and nothing after it in this step runs, including the version stamp.
        For J As Integer = 0 To UBound(strStr) - 1
            ' The same command object is reused for every statement; only its CommandText is
            ' replaced before each execution.
            DB.objCmd.CommandText = strStr(J)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' The UPDATE has no WHERE clause, so every row of TBA021 gets bycNo in C06. It is reached
        ' only when every schema statement above has succeeded.
        strCmd = " Update TBA021 set C06='" + bycNo + "'"
        sb.AppendLine(strCmd)
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' Keeps the in-memory step number matching what was just written to TBA021.
        Fun_Days.PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds 3-character columns (C62 on TBB009L, C42 on TBB009 and TBB009R) and 5-character columns
    ''' (C63, C43) to the three TBB009 tables. It then blanks them together with the older C59/C60
    ''' or C39/C40 columns.
    ''' </summary>
    Private Sub Update10138(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim strStr() As String
        Dim strCmd As String
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                ' The ALTER statements come first because the UPDATE statements at the end of the
                ' list name the columns they add; the updates would fail if run before them.
                sb.AppendLine("alter table TBB009L add C62 nchar(3) Null")
                sb.AppendLine("alter table TBB009 add C42 nchar(3) Null")
                sb.AppendLine("alter table TBB009R add C42 nchar(3) Null")
                sb.AppendLine("alter table TBB009L add C63 nchar(5) Null")
                sb.AppendLine("alter table TBB009 add C43 nchar(5) Null")
                sb.AppendLine("alter table TBB009R add C43 nchar(5) Null")
                sb.AppendLine("Update TBB009L Set C59='',C60='',C62='',C63=''")
                sb.AppendLine("Update TBB009  Set C39='',C40='',C42='',C43=''")
                sb.AppendLine("Update TBB009R Set C39='',C40='',C42='',C43=''")

            Case Else
                sb.AppendLine("alter table TBB009L add C62 char(3) Null")
                sb.AppendLine("alter table TBB009 add C42 char(3) Null")
                sb.AppendLine("alter table TBB009R add C42 char(3) Null")
                sb.AppendLine("alter table TBB009L add C63 char(5) Null")
                sb.AppendLine("alter table TBB009 add C43 char(5) Null")
                sb.AppendLine("alter table TBB009R add C43 char(5) Null")

                sb.AppendLine("Update TBB009L Set C59='',C60='',C62='',C63=''")
                sb.AppendLine("Update TBB009  Set C39='',C40='',C42='',C43=''")
                sb.AppendLine("Update TBB009R Set C39='',C40='',C42='',C43=''")
        End Select
        strStr = sb.ToString.Split(vbCrLf)

        ' Nine statements give ten pieces and UBound 9, so J runs 0 through 8.
        For J As Integer = 0 To UBound(strStr) - 1
            DB.objCmd.CommandText = strStr(J)
            DB.objCmd.ExecuteNonQuery()
        Next
        ' SubAddTBA003 runs with the fixed argument "1056" after the schema changes and before the
        ' stamp, so if it throws this step number is not recorded.
        SubAddTBA003(DB, "1056")
        sb.Clear()
        strCmd = " Update TBA021 set C06='" + bycNo + "'"
        sb.AppendLine(strCmd)
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        Fun_Days.PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds two text columns, C39 and C40, to TBA011 and sets them to empty strings. SQL Server
    ''' gets nvarchar(500) and other databases the note type.
    ''' </summary>
    Private Sub Update10139(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim strStr() As String
        Dim strCmd As String
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                sb.AppendLine("alter table TBA011 add C39 nvarchar(500) Null")
                sb.AppendLine("alter table TBA011 add C40 nvarchar(500) Null")
                sb.AppendLine("Update TBA011 Set C39='',C40=''")

            Case Else
                sb.AppendLine("alter table TBA011 add C39 note Null")
                sb.AppendLine("alter table TBA011 add C40 note Null")
                sb.AppendLine("Update TBA011 Set C39='',C40=''")
        End Select
        strStr = sb.ToString.Split(vbCrLf)

        For J As Integer = 0 To UBound(strStr) - 1
            DB.objCmd.CommandText = strStr(J)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        strCmd = " Update TBA021 set C06='" + bycNo + "'"
        sb.AppendLine(strCmd)
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        Fun_Days.PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Creates three new tables: TBA106 keyed on A01, TBB107 keyed on A01, and TBB108 keyed on the
    ''' pair A01, A02. The amount column C02 of TBB108 is decimal(16,2) on SQL Server and double
    ''' elsewhere.
    ''' </summary>
    Private Sub Update10140(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim strStr() As String
        Dim strCmd As String
        Select Case Fun_Days.PubDBType
            Case "MSSQL"

                ' Each CREATE TABLE is assembled in strCmd with no line breaks and appended once,
                ' so the split below keeps the whole definition as a single statement.
                strCmd = " Create Table TBA106"
                strCmd += " (A01 nchar (5 ),"
                strCmd += " C01 nvarchar (50) Null,"
                strCmd += " C02 nchar (12) Null,"
                strCmd += " C03 nvarchar (20) Null,"
                strCmd += " C04 nvarchar (20) Null,"
                strCmd += " C05 nvarchar (20) Null,"
                strCmd += " C06 nvarchar (200) Null"
                strCmd += " PRIMARY KEY  (A01))"
                sb.AppendLine(strCmd)

                strCmd = "  Create Table TBB107"
                strCmd += " (A01 nchar (12 ),"
                strCmd += " C01 nchar (10) Null,"
                strCmd += " C02 nchar (5) Null,"
                strCmd += " C03 nchar (5) Null,"
                strCmd += " C04 nchar (12) Null,"
                strCmd += " C05 nvarchar (255) Null"
                strCmd += " PRIMARY KEY  (A01))"
                sb.AppendLine(strCmd)

                strCmd = " Create Table TBB108"
                strCmd += " (A01 nchar (12 ),"
                strCmd += " A02 int,"
                strCmd += " C01 nchar (15) Null,"
                strCmd += " C02 decimal (16,2) Null,"
                strCmd += " C03 nchar (15) Null"
                strCmd += " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strCmd)


            Case Else
                strCmd = " Create Table TBA106"
                strCmd += " (A01 char (5 ),"
                strCmd += " C01 varchar (50) Null,"
                strCmd += " C02 char (12) Null,"
                strCmd += " C03 varchar (20) Null,"
                strCmd += " C04 varchar (20) Null,"
                strCmd += " C05 varchar (20) Null,"
                strCmd += " C06 varchar (200) Null,"
                strCmd += " PRIMARY KEY  (A01))"
                sb.AppendLine(strCmd)

                strCmd = "  Create Table TBB107"
                strCmd += " (A01 char (12 ),"
                strCmd += " C01 char (10) Null,"
                strCmd += " C02 char (5) Null,"
                strCmd += " C03 char (5) Null,"
                strCmd += " C04 char (12) Null,"
                strCmd += " C05 varchar (255) Null,"
                strCmd += " PRIMARY KEY  (A01))"
                sb.AppendLine(strCmd)

                strCmd = " Create Table TBB108"
                strCmd += " (A01 char (12 ),"
                strCmd += " A02 int,"
                strCmd += " C01 char (15) Null,"
                strCmd += " C02 double Null,"
                strCmd += " C03 char (15) Null,"
                strCmd += " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strCmd)


        End Select
        ' Three CREATE statements give four pieces, so the loop runs J = 0, 1 and 2. If any of the
        ' three tables already exists, its CREATE fails and the step stops before the stamp.
        strStr = sb.ToString.Split(vbCrLf)

        For J As Integer = 0 To UBound(strStr) - 1
            DB.objCmd.CommandText = strStr(J)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        strCmd = " Update TBA021 set C06='" + bycNo + "'"
        sb.AppendLine(strCmd)
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        Fun_Days.PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds one 5-character column to each of TBB006, TBB014, TBB016, TBB018 and TBB020, then sets
    ''' it to an empty string on every existing row. All five ALTERs precede the five UPDATEs that
    ''' name the new columns.
    ''' </summary>
    Private Sub Update10141(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim strStr() As String
        Dim strCmd As String

        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                sb.AppendLine("alter table TBB006 add C13 nchar(5) Null")
                sb.AppendLine("alter table TBB014 add C18 nchar(5) Null")
                sb.AppendLine("alter table TBB016 add C13 nchar(5) Null")
                sb.AppendLine("alter table TBB018 add C11 nchar(5) Null")
                sb.AppendLine("alter table TBB020 add C10 nchar(5) Null")
                sb.AppendLine("Update TBB006 Set C13=''")
                sb.AppendLine("Update TBB014 Set C18=''")
                sb.AppendLine("Update TBB016 Set C13=''")
                sb.AppendLine("Update TBB018 Set C11=''")
                sb.AppendLine("Update TBB020 Set C10=''")
            Case Else
                sb.AppendLine("alter table TBB006 add C13 char(5) Null")
                sb.AppendLine("alter table TBB014 add C18 char(5) Null")
                sb.AppendLine("alter table TBB016 add C13 char(5) Null")
                sb.AppendLine("alter table TBB018 add C11 char(5) Null")
                sb.AppendLine("alter table TBB020 add C10 char(5) Null")
                sb.AppendLine("Update TBB006 Set C13=''")
                sb.AppendLine("Update TBB014 Set C18=''")
                sb.AppendLine("Update TBB016 Set C13=''")
                sb.AppendLine("Update TBB018 Set C11=''")
                sb.AppendLine("Update TBB020 Set C10=''")
        End Select
        strStr = sb.ToString.Split(vbCrLf)

        For J As Integer = 0 To UBound(strStr) - 1
            DB.objCmd.CommandText = strStr(J)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        strCmd = " Update TBA021 set C06='" + bycNo + "'"
        sb.AppendLine(strCmd)
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        Fun_Days.PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Changes TBA037 columns C02 and C03 to variable-length text of up to 100 characters, keeping
    ''' them nullable.
    ''' </summary>
    Private Sub Update10142(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim strStr() As String
        Dim strCmd As String
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                ' Clearing here as well as at the end of the step means leftover text in sb is not
                ' sent with these statements.
                sb.Clear()
                sb.AppendLine(" ALTER TABLE TBA037 ALTER COLUMN C02 nvarchar(100) Null")
                sb.AppendLine(" ALTER TABLE TBA037 ALTER COLUMN C03 nvarchar(100) Null")


            Case Else
                sb.Clear()
                sb.AppendLine(" ALTER TABLE TBA037 ALTER COLUMN C02 varchar(100) null")
                sb.AppendLine(" ALTER TABLE TBA037 ALTER COLUMN C03 varchar(100) null")
        End Select
        strStr = sb.ToString.Split(vbCrLf)

        ' Two ALTER COLUMN statements give three pieces, so J runs 0 and 1.
        For J As Integer = 0 To UBound(strStr) - 1
            DB.objCmd.CommandText = strStr(J)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        strCmd = " Update TBA021 set C06='" + bycNo + "'"
        sb.AppendLine(strCmd)
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        Fun_Days.PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds thirty one-character columns, C113 through C142, to TBA001. A single UPDATE then sets
    ''' all of them to 'B' on every existing row.
    ''' </summary>
    Private Sub Update10143(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim strStr() As String
        Dim strCmd As String

        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C113 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C114 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C115 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C116 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C117 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C118 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C119 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C120 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C121 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C122 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C123 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C124 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C125 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C126 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C127 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C128 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C129 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C130 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C131 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C132 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C133 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C134 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C135 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C136 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C137 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C138 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C139 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C140 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C141 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C142 nchar(1) Null")
                ' The thirty assignments are joined into one UPDATE line. With the thirty ALTERs
                ' that makes 31 statements and 32 pieces after the split, so J runs 0 through 30.
                strCmd = " Update TBA001 SET "
                strCmd += " C113='B',C114='B',C115='B',C116='B',C117='B',C118='B',C119='B',"
                strCmd += " C120='B',C121='B',C122='B',C123='B',C124='B',C125='B',C126='B',"
                strCmd += " C127='B',C128='B',C129='B',C130='B',C131='B',C132='B',C133='B',"
                strCmd += " C134='B',C135='B',C136='B',C137='B',C138='B',C139='B',C140='B',"
                strCmd += " C141='B',C142='B'"
                sb.AppendLine(strCmd)
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C113 char(1) Null")
                sb.AppendLine("alter table TBA001 add C114 char(1) Null")
                sb.AppendLine("alter table TBA001 add C115 char(1) Null")
                sb.AppendLine("alter table TBA001 add C116 char(1) Null")
                sb.AppendLine("alter table TBA001 add C117 char(1) Null")
                sb.AppendLine("alter table TBA001 add C118 char(1) Null")
                sb.AppendLine("alter table TBA001 add C119 char(1) Null")
                sb.AppendLine("alter table TBA001 add C120 char(1) Null")
                sb.AppendLine("alter table TBA001 add C121 char(1) Null")
                sb.AppendLine("alter table TBA001 add C122 char(1) Null")
                sb.AppendLine("alter table TBA001 add C123 char(1) Null")
                sb.AppendLine("alter table TBA001 add C124 char(1) Null")
                sb.AppendLine("alter table TBA001 add C125 char(1) Null")
                sb.AppendLine("alter table TBA001 add C126 char(1) Null")
                sb.AppendLine("alter table TBA001 add C127 char(1) Null")
                sb.AppendLine("alter table TBA001 add C128 char(1) Null")
                sb.AppendLine("alter table TBA001 add C129 char(1) Null")
                sb.AppendLine("alter table TBA001 add C130 char(1) Null")
                sb.AppendLine("alter table TBA001 add C131 char(1) Null")
                sb.AppendLine("alter table TBA001 add C132 char(1) Null")
                sb.AppendLine("alter table TBA001 add C133 char(1) Null")
                sb.AppendLine("alter table TBA001 add C134 char(1) Null")
                sb.AppendLine("alter table TBA001 add C135 char(1) Null")
                sb.AppendLine("alter table TBA001 add C136 char(1) Null")
                sb.AppendLine("alter table TBA001 add C137 char(1) Null")
                sb.AppendLine("alter table TBA001 add C138 char(1) Null")
                sb.AppendLine("alter table TBA001 add C139 char(1) Null")
                sb.AppendLine("alter table TBA001 add C140 char(1) Null")
                sb.AppendLine("alter table TBA001 add C141 char(1) Null")
                sb.AppendLine("alter table TBA001 add C142 char(1) Null")
                strCmd = " Update TBA001 SET "
                strCmd += " C113='B',C114='B',C115='B',C116='B',C117='B',C118='B',C119='B',"
                strCmd += " C120='B',C121='B',C122='B',C123='B',C124='B',C125='B',C126='B',"
                strCmd += " C127='B',C128='B',C129='B',C130='B',C131='B',C132='B',C133='B',"
                strCmd += " C134='B',C135='B',C136='B',C137='B',C138='B',C139='B',C140='B',"
                strCmd += " C141='B',C142='B'"
                sb.AppendLine(strCmd)
        End Select


        strStr = sb.ToString.Split(vbCrLf)

        For J As Integer = 0 To UBound(strStr) - 1
            DB.objCmd.CommandText = strStr(J)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        strCmd = " Update TBA021 set C06='" + bycNo + "'"
        sb.AppendLine(strCmd)
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        Fun_Days.PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Widens the C62 and C42 columns that step 10138 added to TBB009L, TBB009 and TBB009R from 3
    ''' to 15 characters. It then drops TBA104 and recreates it with A01 as primary key. Dropping
    ''' the table discards every row it held, and the DROP needs TBA104 to exist or the step stops
    ''' before the stamp.
    ''' </summary>
    Private Sub Update10144(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim strStr() As String
        Dim strCmd As String
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine(" ALTER TABLE TBB009L ALTER COLUMN C62 nchar(15) Null")
                sb.AppendLine(" ALTER TABLE TBB009  ALTER COLUMN C42 nchar(15) Null")
                sb.AppendLine(" ALTER TABLE TBB009R ALTER COLUMN C42 nchar(15) Null")
                strCmd = " Drop Table TBA104"
                sb.AppendLine(strCmd)
                strCmd = "  Create Table TBA104"
                strCmd += " (A01 nchar (6 ),"
                strCmd += " A02 nchar (15),"
                strCmd += " C01 nvarchar (30) Null,"
                strCmd += " C02 decimal (16,2) Null,"
                strCmd += " C03 decimal (16,2) Null,"
                strCmd += " PRIMARY KEY  (A01))"
                sb.AppendLine(strCmd)
            Case Else
                sb.Clear()
                ' Both branches use nchar(15) for these three columns; only the TBA104 definition
                ' differs between the database types.
                sb.AppendLine(" ALTER TABLE TBB009L ALTER COLUMN C62 nchar(15) Null")
                sb.AppendLine(" ALTER TABLE TBB009  ALTER COLUMN C42 nchar(15) Null")
                sb.AppendLine(" ALTER TABLE TBB009R ALTER COLUMN C42 nchar(15) Null")
                strCmd = " Drop Table TBA104"
                sb.AppendLine(strCmd)
                strCmd = "  Create Table TBA104"
                strCmd += " (A01 char (6),"
                strCmd += " A02 char (15),"
                strCmd += " C01 varchar (30) Null,"
                strCmd += " C02 double Null,"
                strCmd += " C03 double Null,"
                strCmd += " PRIMARY KEY  (A01))"
                sb.AppendLine(strCmd)
        End Select


        ' Three ALTERs, the DROP and the CREATE give five statements and six pieces. The DROP must
        ' run before the CREATE because both use the name TBA104.
        strStr = sb.ToString.Split(vbCrLf)

        For J As Integer = 0 To UBound(strStr) - 1
            DB.objCmd.CommandText = strStr(J)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        strCmd = " Update TBA021 set C06='" + bycNo + "'"
        sb.AppendLine(strCmd)
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        Fun_Days.PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Blanks the widened C62 and C42 columns, removes every row from TBA103, and drops and
    ''' recreates TBA104 again. This time the primary key is A02 instead of A01, so the new table
    ''' starts empty and each A02 value stored later must be unique.
    ''' </summary>
    Private Sub Update10145(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim strStr() As String
        Dim strCmd As String
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                strCmd = "Update TBB009L Set C62=''"
                sb.AppendLine(strCmd)
                strCmd = "Update TBB009 Set C42=''"
                sb.AppendLine(strCmd)
                strCmd = "Update TBB009R Set C42=''"
                sb.AppendLine(strCmd)
                ' SQL Server accepts DELETE without FROM; the other branch writes Delete From for
                ' the same removal of all rows.
                strCmd = "Delete TBA103"
                sb.AppendLine(strCmd)
                strCmd = " Drop Table TBA104"
                sb.AppendLine(strCmd)
                strCmd = "  Create Table TBA104"
                strCmd += " (A01 nchar (6 ),"
                strCmd += " A02 nchar (15),"
                strCmd += " C01 nvarchar (30) Null,"
                strCmd += " C02 decimal (16,2) Null,"
                strCmd += " C03 decimal (16,2) Null,"
                strCmd += " PRIMARY KEY  (A02))"
                sb.AppendLine(strCmd)
            Case Else
                strCmd = "Update TBB009L Set C62=''"
                sb.AppendLine(strCmd)
                strCmd = "Update TBB009 Set C42=''"
                sb.AppendLine(strCmd)
                strCmd = "Update TBB009R Set C42=''"
                sb.AppendLine(strCmd)
                strCmd = "Delete From TBA103"
                sb.AppendLine(strCmd)
                strCmd = " Drop Table TBA104"
                sb.AppendLine(strCmd)
                strCmd = "  Create Table TBA104"
                strCmd += " (A01 char (6),"
                strCmd += " A02 char (15),"
                strCmd += " C01 varchar (30) Null,"
                strCmd += " C02 double Null,"
                strCmd += " C03 double Null,"
                strCmd += " PRIMARY KEY  (A02))"
                sb.AppendLine(strCmd)
        End Select

        ' Six statements give seven pieces, so J runs 0 through 5, and the TBA103 rows are already
        ' gone before TBA104 is dropped.
        strStr = sb.ToString.Split(vbCrLf)

        For J As Integer = 0 To UBound(strStr) - 1
            DB.objCmd.CommandText = strStr(J)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        strCmd = " Update TBA021 set C06='" + bycNo + "'"
        sb.AppendLine(strCmd)
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        Fun_Days.PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Widens TBA103 columns C04 to C06 to 255 characters. It adds C41 (8 characters) and C42 to
    ''' C44 (255 characters) to TBA011 and blanks those four new columns.
    ''' </summary>
    Private Sub Update10146(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim strStr() As String
        Dim strCmd As String
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine(" ALTER TABLE TBA103 ALTER COLUMN C04 nvarchar(255) Null")
                sb.AppendLine(" ALTER TABLE TBA103 ALTER COLUMN C05 nvarchar(255) Null")
                sb.AppendLine(" ALTER TABLE TBA103 ALTER COLUMN C06 nvarchar(255) Null")
                ' The TBA011 UPDATE at the end names all four added columns, so it must stay after
                ' these four ALTERs.
                sb.AppendLine("alter table TBA011  add C41 nchar(8) Null")
                sb.AppendLine("alter table TBA011  add C42 nvarchar(255) Null")
                sb.AppendLine("alter table TBA011  add C43 nvarchar(255) Null")
                sb.AppendLine("alter table TBA011  add C44 nvarchar(255) Null")
                sb.AppendLine("Update TBA011 Set C41='',C42='',C43='',C44=''")

            Case Else
                sb.Clear()
                sb.AppendLine(" ALTER TABLE TBA103 ALTER COLUMN C04 varchar(255) Null")
                sb.AppendLine(" ALTER TABLE TBA103 ALTER COLUMN C05 varchar(255) Null")
                sb.AppendLine(" ALTER TABLE TBA103 ALTER COLUMN C06 varchar(255) Null")
                sb.AppendLine("alter table TBA011  add C41 char(8) Null")
                sb.AppendLine("alter table TBA011  add C42 varchar(255) Null")
                sb.AppendLine("alter table TBA011  add C43 varchar(255) Null")
                sb.AppendLine("alter table TBA011  add C44 varchar(255) Null")
                sb.AppendLine("Update TBA011 Set C41='',C42='',C43='',C44=''")
        End Select
        strStr = sb.ToString.Split(vbCrLf)

        ' Eight statements give nine pieces, so the loop runs J = 0 through 7.
        For J As Integer = 0 To UBound(strStr) - 1
            DB.objCmd.CommandText = strStr(J)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        strCmd = " Update TBA021 set C06='" + bycNo + "'"
        sb.AppendLine(strCmd)
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        Fun_Days.PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds an 8-character column C19 to TBB014 and fills every row with '00:00:00'. That value is
    ''' exactly eight characters, matching the column width.
    ''' </summary>
    Private Sub Update10147(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim strStr() As String
        Dim strCmd As String
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBB014  add C19 nchar(8) Null")
                sb.AppendLine("Update TBB014 Set C19='00:00:00'")

            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBB014  add C19 char(8) Null")
                sb.AppendLine("Update TBB014 Set C19='00:00:00'")
        End Select
        strStr = sb.ToString.Split(vbCrLf)

        ' Two statements give three pieces and UBound 2, so the loop runs J = 0 and 1.
        For J As Integer = 0 To UBound(strStr) - 1
            DB.objCmd.CommandText = strStr(J)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        strCmd = " Update TBA021 set C06='" + bycNo + "'"
        sb.AppendLine(strCmd)
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        Fun_Days.PcnMinDBNo = bycNo
    End Sub

End Module
