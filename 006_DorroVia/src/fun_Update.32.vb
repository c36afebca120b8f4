' Applies a series of numbered database schema upgrades, one private method per level, each run
' against the connection held by the ClassDB argument. Each method shows a progress message, fills
' the module-level StringBuilder sb with one SQL statement per line, and picks the column types
' from PubDBType. It then splits the text back into statements and executes them one at a time
' through DB.objCmd. Only after every statement succeeds does it write bycNo into TBA021.C06 and
' copy it into PcnMinDBNo, so the stored level and the in-memory level advance together.
Imports System.Text
Imports EZTSlogic
Imports System.Data.OleDb

Partial Module fun_Update


    ''' <summary>
    ''' Adds five nullable columns to TBA021 and creates six tables, TBA121 through TBA125. All of
    ''' these statements are DDL.
    ''' </summary>
    Private Sub Update10452(ByRef DB As ClassDB, ByVal bycNo As String)
        ' The message reads "Upgrading 「bycNo」, please be patient". Refresh makes the form repaint
        ' now, because the statements below block the UI thread until they finish.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim Sql As String
        ' sb is shared by every method here, so it is cleared first. Text left over from a
        ' previous step would otherwise be split and executed again.
        sb.Clear()

        ' The test needs an exact match with "MSSQL". Any other value, including an empty one,
        ' takes the Case Else types.
        Select Case PubDBType
            Case "MSSQL"
                ' The new columns are nullable, so existing rows need no value. These ALTERs fail
                ' if the columns already exist, so each level can run only once against a
                ' database.
                sb.AppendLine("ALTER TABLE  TBA021 add C11 char(10) null")
                sb.AppendLine("ALTER TABLE  TBA021 add C12 char(10) null")
                sb.AppendLine("ALTER TABLE  TBA021 add C13 char(10) null")
                sb.AppendLine("ALTER TABLE  TBA021 add C14 varchar(20) null")
                sb.AppendLine("ALTER TABLE  TBA021 add C15 varchar(20) null")

                ' The pieces are joined without line breaks, so each CREATE TABLE stays a single
                ' line and becomes one array element after the split. The leading spaces keep the
                ' keywords apart.
                Sql = " Create Table TBA121"
                Sql &= "  (A01 char (10 ),"
                ' Only the MSSQL branch uses nvarchar for C01 and varchar(2000) for C02 to C05.
                ' The other branch declares these as varchar(100) and note.
                Sql &= "  C01 nvarchar (100) Null,"
                Sql &= "  C02 varchar (2000) Null,"
                Sql &= "  C03 varchar (2000) Null,"
                Sql &= "  C04 varchar (2000) Null,"
                Sql &= "  C05 varchar (2000) Null,"
                Sql &= "  C06 char (10) Null,"
                Sql &= "  C07 varchar (255) Null,"
                Sql &= "  C08 varchar (255) Null,"
                Sql &= "  PRIMARY KEY  (A01))"
                sb.AppendLine(Sql)

                ' TBA122M and TBA122L have identical layouts, each keyed on A01 plus a char(20)
                ' A02, so one A01 can own many rows in each table.
                Sql = "   Create Table TBA122M"
                Sql &= "  (A01 char (10 ),"
                Sql &= "  A02 char (20),"
                Sql &= "  C01 nvarchar (100) Null,"
                Sql &= "  C02 varchar (50) Null,"
                Sql &= "  C03 int Null,"
                Sql &= "  C04 char (10) Null,"
                Sql &= "  C05 varchar (255) Null,"
                Sql &= "  PRIMARY KEY  (A01,A02))"
                sb.AppendLine(Sql)

                Sql = "   Create Table TBA122L"
                Sql &= "  (A01 char (10 ),"
                Sql &= "  A02 char (20),"
                Sql &= "  C01 nvarchar (100) Null,"
                Sql &= "  C02 varchar (50) Null,"
                Sql &= "  C03 int Null,"
                Sql &= "  C04 char (10) Null,"
                Sql &= "  C05 varchar (255) Null,"
                Sql &= "  PRIMARY KEY  (A01,A02))"
                sb.AppendLine(Sql)

                Sql = "   Create Table TBA123"
                Sql &= "  (A01 char (10 ),"
                Sql &= "  C01 nvarchar (255) Null,"
                Sql &= "  C02 varchar (3) Null,"
                Sql &= "  C03 int Null,"
                Sql &= "  C04 int Null,"
                Sql &= "  C05 int Null,"
                Sql &= "  C06 int Null,"
                Sql &= "  C07 int Null,"
                Sql &= "  C08 int Null,"
                Sql &= "  C09 varchar (3) Null,"
                Sql &= "  C10 varchar (20) Null,"
                Sql &= "  PRIMARY KEY  (A01))"
                sb.AppendLine(Sql)

                ' TBA124 and TBA125 also share one layout, keyed on A01 plus an integer A02, so
                ' rows under the same A01 are told apart by number.
                Sql = "   Create Table TBA124"
                Sql &= "  (A01 char (10 ),"
                Sql &= "  A02 int,"
                Sql &= "  C01 char (20) Null,"
                Sql &= "  C02 varchar (3) Null,"
                Sql &= "  C03 int Null,"
                Sql &= "  C04 char (1) Null,"
                Sql &= "  C05 char (1) Null,"
                Sql &= "  C06 varchar (20) Null,"
                Sql &= "  C07 int Null,"
                Sql &= "  PRIMARY KEY  (A01,A02))"
                sb.AppendLine(Sql)

                Sql = "   Create Table TBA125"
                Sql &= "  (A01 char (10 ),"
                Sql &= "  A02 int,"
                Sql &= "  C01 char (20) Null,"
                Sql &= "  C02 varchar (3) Null,"
                Sql &= "  C03 int Null,"
                Sql &= "  C04 char (1) Null,"
                Sql &= "  C05 char (1) Null,"
                Sql &= "  C06 varchar (20) Null,"
                Sql &= "  C07 int Null,"
                Sql &= "  PRIMARY KEY  (A01,A02))"
                sb.AppendLine(Sql)
            ' This branch repeats the MSSQL statements in the same order and changes only the
            ' types, so a change to either branch must be copied to the other.
            Case Else
                sb.AppendLine("ALTER TABLE  TBA021 add C11 char(10) null")
                sb.AppendLine("ALTER TABLE  TBA021 add C12 char(10) null")
                sb.AppendLine("ALTER TABLE  TBA021 add C13 char(10) null")
                sb.AppendLine("ALTER TABLE  TBA021 add C14 varchar(20) null")
                sb.AppendLine("ALTER TABLE  TBA021 add C15 varchar(20) null")

                Sql = " Create Table TBA121"
                Sql &= "  (A01 char (10 ),"
                Sql &= "  C01 varchar (100) Null,"
                ' note replaces varchar(2000) here, and C01 is varchar rather than nvarchar.
                Sql &= "  C02 note Null,"
                Sql &= "  C03 note Null,"
                Sql &= "  C04 note Null,"
                Sql &= "  C05 note Null,"
                Sql &= "  C06 char (10) Null,"
                Sql &= "  C07 varchar (255) Null,"
                Sql &= "  C08 varchar (255) Null,"
                Sql &= "  PRIMARY KEY  (A01))"
                sb.AppendLine(Sql)

                Sql = "   Create Table TBA122M"
                Sql &= "  (A01 char (10 ),"
                Sql &= "  A02 char (20),"
                Sql &= "  C01 varchar (100) Null,"
                Sql &= "  C02 varchar (50) Null,"
                Sql &= "  C03 int Null,"
                Sql &= "  C04 char (10) Null,"
                Sql &= "  C05 varchar (255) Null,"
                Sql &= "  PRIMARY KEY  (A01,A02))"
                sb.AppendLine(Sql)

                Sql = "   Create Table TBA122L"
                Sql &= "  (A01 char (10 ),"
                Sql &= "  A02 char (20),"
                Sql &= "  C01 varchar (100) Null,"
                Sql &= "  C02 varchar (50) Null,"
                Sql &= "  C03 int Null,"
                Sql &= "  C04 char (10) Null,"
                Sql &= "  C05 varchar (255) Null,"
                Sql &= "  PRIMARY KEY  (A01,A02))"
                sb.AppendLine(Sql)

                Sql = "   Create Table TBA123"
                Sql &= "  (A01 char (10 ),"
                Sql &= "  C01 varchar (255) Null,"
                Sql &= "  C02 varchar (3) Null,"
                Sql &= "  C03 int Null,"
                Sql &= "  C04 int Null,"
                Sql &= "  C05 int Null,"
                Sql &= "  C06 int Null,"
                Sql &= "  C07 int Null,"
                Sql &= "  C08 int Null,"
                Sql &= "  C09 varchar (3) Null,"
                Sql &= "  C10 varchar (20) Null,"
                Sql &= "  PRIMARY KEY  (A01))"
                sb.AppendLine(Sql)

                Sql = "   Create Table TBA124"
                Sql &= "  (A01 char (10 ),"
                Sql &= "  A02 int,"
                Sql &= "  C01 char (20) Null,"
                Sql &= "  C02 varchar (3) Null,"
                Sql &= "  C03 int Null,"
                Sql &= "  C04 char (1) Null,"
                Sql &= "  C05 char (1) Null,"
                Sql &= "  C06 varchar (20) Null,"
                Sql &= "  C07 int Null,"
                Sql &= "  PRIMARY KEY  (A01,A02))"
                sb.AppendLine(Sql)

                Sql = "   Create Table TBA125"
                Sql &= "  (A01 char (10 ),"
                Sql &= "  A02 int,"
                Sql &= "  C01 char (20) Null,"
                Sql &= "  C02 varchar (3) Null,"
                Sql &= "  C03 int Null,"
                Sql &= "  C04 char (1) Null,"
                Sql &= "  C05 char (1) Null,"
                Sql &= "  C06 varchar (20) Null,"
                Sql &= "  C07 int Null,"
                Sql &= "  PRIMARY KEY  (A01,A02))"
                sb.AppendLine(Sql)
        End Select

        ' AppendLine ends every statement with a line break, so the last element of the split
        ' holds only what follows the final break and is not a statement.
        Dim ArySql() As String = sb.ToString.Split(vbCrLf)
        ' Stopping at UBound - 1 skips that trailing element. For example, the MSSQL list here has
        ' 5 ALTERs and 6 CREATEs, which split into 12 elements (UBound 11), so indexes 0 to 10 run
        ' all 11 statements.
        For i As Integer = 0 To UBound(ArySql) - 1
            DB.objCmd.CommandText = ArySql(i)
            ' Statements run one by one on the same command object. If one throws, the rest are
            ' skipped along with the level update below, and nothing in this method undoes the
            ' statements that already ran.
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' The level marker is written with no WHERE clause, so every row of TBA021 gets C06 =
        ' bycNo. The value is placed inside single quotes as text.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' This line is reached only when every statement above succeeded, so PcnMinDBNo never gets
        ' ahead of what the database holds.
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Creates the single table TBBEMAILSET, keyed on a varchar(100) A01, then records the level
    ''' the same way as the other steps.
    ''' </summary>
    Private Sub Update10454(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim Sql As String
        sb.Clear()

        Select Case PubDBType
            Case "MSSQL"

                ' With a single statement, the split yields two elements and the loop runs exactly
                ' once.
                Sql = " Create Table TBBEMAILSET"
                Sql &= " (A01 varchar (100 ),"
                Sql &= " C01 varchar (100) Null,"
                Sql &= " C02 varchar (100) Null,"
                Sql &= " C03 varchar (100) Null,"
                ' C04 and C05 are the only columns whose type differs between the two branches:
                ' nvarchar(255) here, varchar(255) in Case Else.
                Sql &= " C04 nvarchar (255) Null,"
                Sql &= " C05 nvarchar (255) Null,"
                Sql &= " C06 char (1) Null,"
                Sql &= " C07 int Null,"
                Sql &= " C08 int Null,"
                Sql &= " C09 varchar (255) Null,"
                Sql &= " C10 varchar (255) Null,"
                Sql &= " C11 varchar (255) Null,"
                Sql &= " C12 int Null,"
                Sql &= " C13 int Null,"
                Sql &= " PRIMARY KEY  (A01))"
                sb.AppendLine(Sql)
            Case Else
                Sql = " Create Table TBBEMAILSET"
                Sql &= " (A01 varchar (100 ),"
                Sql &= " C01 varchar (100) Null,"
                Sql &= " C02 varchar (100) Null,"
                Sql &= " C03 varchar (100) Null,"
                Sql &= " C04 varchar (255) Null,"
                Sql &= " C05 varchar (255) Null,"
                Sql &= " C06 char (1) Null,"
                Sql &= " C07 int Null,"
                Sql &= " C08 int Null,"
                Sql &= " C09 varchar (255) Null,"
                Sql &= " C10 varchar (255) Null,"
                Sql &= " C11 varchar (255) Null,"
                Sql &= " C12 int Null,"
                Sql &= " C13 int Null,"
                Sql &= " PRIMARY KEY  (A01))"
                sb.AppendLine(Sql)
        End Select

        Dim ArySql() As String = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArySql) - 1
            DB.objCmd.CommandText = ArySql(i)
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
    ''' Creates TBA126, keyed on A01 char(20) plus A02 char(10), and TBA127, keyed on a char(12)
    ''' A01.
    ''' </summary>
    Private Sub Update10456(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim Sql As String
        sb.Clear()

        Select Case PubDBType
            Case "MSSQL"
                Sql = " Create Table TBA126"
                Sql &= " (A01 char (20),"
                Sql &= " A02 char (10),"
                Sql &= " C01 varchar (30) Null,"
                ' C02 to C04 use nchar in this branch. Case Else declares them as fixed-width char
                ' of the same lengths.
                Sql &= " C02 nchar (20) Null,"
                Sql &= " C03 nchar (20) Null,"
                Sql &= " C04 nchar (40) Null,"
                Sql &= " C05 varchar (40) Null,"
                Sql &= " C06 varchar (20) Null,"
                Sql &= " C07 char (1) Null,"
                Sql &= " C08 char (1) Null,"
                Sql &= " C09 varchar (50) Null,"
                Sql &= " C10 char (10) Null,"
                Sql &= " C11 nvarchar (255) Null,"
                Sql &= " C12 nvarchar (255) Null"
                Sql &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(Sql)

                Sql = " Create Table TBA127"
                Sql &= " (A01 char (12),"
                Sql &= " C01 nvarchar (255) Null,"
                ' C02 holds up to 4000 Unicode characters here. The other branch uses note for the
                ' same column.
                Sql &= " C02 nvarchar (4000) Null,"
                Sql &= " C03 char (1) Null,"
                Sql &= " C04 char (1) Null,"
                Sql &= " C05 varchar (20) Null"
                Sql &= " PRIMARY KEY  (A01))"
                sb.AppendLine(Sql)
            Case Else
                Sql = " Create Table TBA126"
                Sql &= " (A01 char (20),"
                Sql &= " A02 char (10),"
                Sql &= " C01 varchar (30) Null,"
                Sql &= " C02 char (20) Null,"
                Sql &= " C03 char (20) Null,"
                Sql &= " C04 char (40) Null,"
                Sql &= " C05 varchar (40) Null,"
                Sql &= " C06 varchar (20) Null,"
                Sql &= " C07 char (1) Null,"
                Sql &= " C08 char (1) Null,"
                Sql &= " C09 varchar (50) Null,"
                Sql &= " C10 char (10) Null,"
                Sql &= " C11 varchar (255) Null,"
                Sql &= " C12 varchar (255) Null,"
                Sql &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(Sql)

                Sql = " Create Table TBA127"
                Sql &= " (A01 char (12),"
                Sql &= " C01 varchar (255) Null,"
                Sql &= " C02 note Null,"
                Sql &= " C03 char (1) Null,"
                Sql &= " C04 char (1) Null,"
                Sql &= " C05 varchar (20) Null,"
                Sql &= " PRIMARY KEY  (A01))"
                sb.AppendLine(Sql)
        End Select

        Dim ArySql() As String = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArySql) - 1
            DB.objCmd.CommandText = ArySql(i)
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
    ''' Adds two flag columns to TBA015 and fills them in. It then creates service and item lookup
    ''' tables plus matching TBB115 tables that refer to them by code width.
    ''' </summary>
    Private Sub Update10457(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim Sql As String
        sb.Clear()

        Select Case PubDBType
            Case "MSSQL"
                ' Both ALTERs come before the Update because the Update names the new columns. The
                ' Update sets C39 and C40 to 'N' only on rows that exist now, so rows inserted
                ' later start as null unless code writes them.
                sb.AppendLine("ALTER TABLE TBA015 add C39 char(1) null")
                sb.AppendLine("ALTER TABLE TBA015 add C40 char(1) null")
                sb.AppendLine("Update TBA015 set C39='N',C40='N'")
                ' TBA128Service.A01 is 8 characters wide and TBA128Item.A01 is 26.
                ' TBB115Service.C02 and TBB115Item.C02 use the same widths, so they can hold those
                ' codes.
                Sql = " Create Table TBA128Service"
                Sql &= " (A01 nchar (8),"
                Sql &= " A02 int,"
                Sql &= " C01 char (1) Null,"
                Sql &= " C02 nvarchar (255) Null,"
                Sql &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(Sql)

                Sql = "  Create Table TBA128Item"
                Sql &= " (A01 nchar (26),"
                Sql &= " A02 int,"
                Sql &= " C01 char (1) Null,"
                Sql &= " C02 nvarchar (255) Null,"
                Sql &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(Sql)

                Sql = " Create Table TBB115Service"
                Sql &= " (A01 char (12),"
                Sql &= " A02 int,"
                Sql &= " C01 char (10) Null,"
                Sql &= " C02 nchar (8) Null,"
                ' C03 is decimal(16,4) on MSSQL and double in Case Else, so the other branch
                ' stores the value as binary floating point rather than fixed to four decimals.
                Sql &= " C03 decimal (16,4) Null,"
                Sql &= " C04 int Null,"
                Sql &= " C05 char (10) Null,"
                Sql &= " C06 char (1) Null,"
                Sql &= " C07 nvarchar (255) Null,"
                Sql &= " C08 char (1) Null,"
                Sql &= " C09 nvarchar (255) Null,"
                Sql &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(Sql)

                Sql = " Create Table TBB115Item"
                Sql &= " (A01 char (12),"
                Sql &= " A02 int,"
                Sql &= " C01 char (10) Null,"
                Sql &= " C02 nchar (26) Null,"
                Sql &= " C03 decimal (16,4) Null,"
                Sql &= " C04 int Null,"
                Sql &= " C05 char (10) Null,"
                Sql &= " C06 char (1) Null,"
                Sql &= " C07 nvarchar (255) Null,"
                Sql &= " C08 char (1) Null,"
                Sql &= " C09 nvarchar (255) Null,"
                Sql &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(Sql)
            Case Else
                sb.AppendLine("ALTER TABLE TBA015 add C39 char(1) null")
                sb.AppendLine("ALTER TABLE TBA015 add C40 char(1) null")
                sb.AppendLine("Update TBA015 set C39='N',C40='N'")
                Sql = " Create Table TBA128Service"
                Sql &= " (A01 char (8),"
                Sql &= " A02 int,"
                Sql &= " C01 char (1) Null,"
                Sql &= " C02 varchar (255) Null,"
                Sql &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(Sql)

                Sql = "  Create Table TBA128Item"
                Sql &= " (A01 char (26),"
                Sql &= " A02 int,"
                Sql &= " C01 char (1) Null,"
                Sql &= " C02 varchar (255) Null,"
                Sql &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(Sql)

                Sql = " Create Table TBB115Service"
                Sql &= " (A01 char (12),"
                Sql &= " A02 int,"
                Sql &= " C01 char (10) Null,"
                Sql &= " C02 char (8) Null,"
                Sql &= " C03 double Null,"
                Sql &= " C04 int Null,"
                Sql &= " C05 char (10) Null,"
                Sql &= " C06 char (1) Null,"
                Sql &= " C07 varchar (255) Null,"
                Sql &= " C08 char (1) Null,"
                Sql &= " C09 varchar (255) Null,"
                Sql &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(Sql)

                Sql = " Create Table TBB115Item"
                Sql &= " (A01 char (12),"
                Sql &= " A02 int,"
                Sql &= " C01 char (10) Null,"
                Sql &= " C02 char (26) Null,"
                Sql &= " C03 double Null,"
                Sql &= " C04 int Null,"
                Sql &= " C05 char (10) Null,"
                Sql &= " C06 char (1) Null,"
                Sql &= " C07 varchar (255) Null,"
                Sql &= " C08 char (1) Null,"
                Sql &= " C09 varchar (255) Null,"
                Sql &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(Sql)
        End Select

        Dim ArySql() As String = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArySql) - 1
            DB.objCmd.CommandText = ArySql(i)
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
    ''' Adds C10 and C11 to TBB115Service and TBB115Item. Those tables are created by Update10457,
    ''' so this step fails with a missing table unless that level has already run.
    ''' </summary>
    Private Sub Update10458(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()

        Select Case PubDBType
            Case "MSSQL"
                ' No backfill follows, so existing rows keep null in the new columns.
                sb.AppendLine("ALTER TABLE TBB115Service add C10 nchar(13) null")
                sb.AppendLine("ALTER TABLE TBB115Service add C11 nchar(16) null")
                sb.AppendLine("ALTER TABLE TBB115Item add C10 nchar(13) null")
                sb.AppendLine("ALTER TABLE TBB115Item add C11 nchar(16) null")
            Case Else
                sb.AppendLine("ALTER TABLE TBB115Service add C10 char(13) null")
                sb.AppendLine("ALTER TABLE TBB115Service add C11 char(16) null")
                sb.AppendLine("ALTER TABLE TBB115Item add C10 char(13) null")
                sb.AppendLine("ALTER TABLE TBB115Item add C11 char(16) null")
        End Select

        Dim ArySql() As String = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArySql) - 1
            DB.objCmd.CommandText = ArySql(i)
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
    ''' Adds C12 to C14 to both TBB115 tables. As in the previous step, these tables must already
    ''' exist, and existing rows are left null.
    ''' </summary>
    Private Sub Update10459(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()

        Select Case PubDBType
            Case "MSSQL"
                ' Amounts use decimal(16,4) here and double in Case Else. C14 is nchar(1) versus
                ' char(1).
                sb.AppendLine("ALTER TABLE TBB115Service add C12 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB115Service add C13 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB115Service add C14 nchar(1) null")
                sb.AppendLine("ALTER TABLE TBB115Item add C12 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB115Item add C13 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBB115Item add C14 nchar(1) null")
            Case Else
                sb.AppendLine("ALTER TABLE TBB115Service add C12 double null")
                sb.AppendLine("ALTER TABLE TBB115Service add C13 double null")
                sb.AppendLine("ALTER TABLE TBB115Service add C14 char(1) null")
                sb.AppendLine("ALTER TABLE TBB115Item add C12 double null")
                sb.AppendLine("ALTER TABLE TBB115Item add C13 double null")
                sb.AppendLine("ALTER TABLE TBB115Item add C14 char(1) null")
        End Select

        Dim ArySql() As String = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArySql) - 1
            DB.objCmd.CommandText = ArySql(i)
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
    ''' Adds a flag and four numeric columns to TBA015, then gives every existing row a starting
    ''' value.
    ''' </summary>
    Private Sub Update10460(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()

        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("ALTER TABLE TBA015 add C41 char(1) null")
                sb.AppendLine("ALTER TABLE TBA015 add C42 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBA015 add C43 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBA015 add C44 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE TBA015 add C45 decimal(16,4) null")
                ' The backfill must come after the ALTERs. It sets C41 to 'N' and C42 to C45 to 0,
                ' so existing rows start with these values instead of null; both branches use the
                ' same Update text.
                sb.AppendLine("Update TBA015 set C41='N',C42=0,C43=0,C44=0,C45=0")
            Case Else
                sb.AppendLine("ALTER TABLE TBA015 add C41 char(1) null")
                sb.AppendLine("ALTER TABLE TBA015 add C42 double null")
                sb.AppendLine("ALTER TABLE TBA015 add C43 double null")
                sb.AppendLine("ALTER TABLE TBA015 add C44 double null")
                sb.AppendLine("ALTER TABLE TBA015 add C45 double null")
                sb.AppendLine("Update TBA015 set C41='N',C42=0,C43=0,C44=0,C45=0")
        End Select

        Dim ArySql() As String = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArySql) - 1
            DB.objCmd.CommandText = ArySql(i)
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
    ''' Adds four text columns to TBA015 and four to TBA011, fills existing rows with empty strings,
    ''' and sets TBA001M.C803.
    ''' </summary>
    Private Sub Update10461(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()

        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("ALTER TABLE TBA015 add C46 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA015 add C47 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA015 add C48 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA015 add C49 nvarchar(255) null")
                ' Existing rows get '' instead of null in C46 to C49.
                sb.AppendLine("Update TBA015 set C46='',C47='',C48='',C49=''")
                sb.AppendLine("ALTER TABLE TBA011 add C65 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA011 add C66 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA011 add C67 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA011 add C68 varchar(20) null")
                ' Does the same for TBA011: C65 to C67 are 255 wide and C68 is 20 wide, and all
                ' four are set to ''.
                sb.AppendLine("Update TBA011 set C65='',C66='',C67='',C68=''")
                ' No WHERE clause, so every TBA001M row gets C803 = 15 and any value it held is
                ' overwritten. This step adds no such column, so C803 must already exist.
                sb.AppendLine("Update TBA001M Set C803=15")
            Case Else
                sb.AppendLine("ALTER TABLE TBA015 add C46 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA015 add C47 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA015 add C48 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA015 add C49 varchar(255) null")
                sb.AppendLine("Update TBA015 set C46='',C47='',C48='',C49=''")
                sb.AppendLine("ALTER TABLE TBA011 add C65 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA011 add C66 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA011 add C67 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA011 add C68 varchar(20) null")
                sb.AppendLine("Update TBA011 set C65='',C66='',C67='',C68=''")
                sb.AppendLine("Update TBA001M Set C803=15")
        End Select

        Dim ArySql() As String = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArySql) - 1
            DB.objCmd.CommandText = ArySql(i)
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
    ''' Replaces the two TBA012 rows whose A01 equals PuCodeAc1101 or PuCodeAc1102 with freshly
    ''' inserted versions. Both branches build identical statements.
    ''' </summary>
    Private Sub Update10462(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()

        Select Case PubDBType
            Case "MSSQL"
                ' Deleting first means the inserts below cannot collide with rows that already use
                ' these codes, and the table ends up with exactly one row per code.
                sb.AppendLine(String.Format(" Delete from TBA012 where A01 in ({0},{1})", SqlInsert(PuCodeAc1101, False), SqlInsert(PuCodeAc1102, False)))
                ' The insert puts PuCodeAc1101 inside quotes directly, while the Delete passes the
                ' same code through SqlInsert. C01 is the label "cash put in", C02 is 0, and C07
                ' takes whatever Cdays() returns.
                sb.AppendLine(" insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08)" & String.Format(" values ('" & PuCodeAc1101 & "',{0},0,'B','B','Y','C','" & Cdays() & "','B')", SqlInsert("現金放入", False)))
                ' The second row uses PuCodeAc1102 and the label "cash taken out", with the other
                ' values the same as the first row.
                sb.AppendLine(" insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08)" & String.Format(" values ('" & PuCodeAc1102 & "',{0},0,'B','B','Y','C','" & Cdays() & "','B')", SqlInsert("現金取出", False)))
            Case Else
                sb.AppendLine(String.Format(" Delete from TBA012 where A01 in ({0},{1})", SqlInsert(PuCodeAc1101, False), SqlInsert(PuCodeAc1102, False)))
                sb.AppendLine(" insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08)" & String.Format(" values ('" & PuCodeAc1101 & "',{0},0,'B','B','Y','C','" & Cdays() & "','B')", SqlInsert("現金放入", False)))
                sb.AppendLine(" insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08)" & String.Format(" values ('" & PuCodeAc1102 & "',{0},0,'B','B','Y','C','" & Cdays() & "','B')", SqlInsert("現金取出", False)))
        End Select

        ' The three statements split into four elements, so the loop runs the Delete and both
        ' inserts in that order.
        Dim ArySql() As String = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArySql) - 1
            DB.objCmd.CommandText = ArySql(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' The level marker is written only after the rows are replaced, matching every other step.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

End Module
