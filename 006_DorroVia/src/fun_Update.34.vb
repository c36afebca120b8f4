' Applies a series of database upgrade steps, one private routine per step, each given the ClassDB
' object whose objCmd runs the statements and the step identifier bycNo. Every routine follows the
' same path. It shows a progress message on frmLogImage, builds SQL text in the shared
' module-level StringBuilder sb (choosing the dialect by PubDBType), splits that text into lines
' and executes them one by one. Only after every statement has run without an exception does it
' write bycNo into column C06 of TBA021 and copy it into PcnMinDBNo. Because sb is shared between
' routines, each routine clears it before building and again when done.
Imports System.Data.SqlClient
Imports Ionic.Zip
Imports Microsoft.VisualBasic.FileIO
Partial Module fun_Update

    'V1.0.482-20200219
    Private Sub Update10482(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' Puts the step identifier into the TL label. The Refresh right after makes the form
        ' repaint before the statements below start and hold up the thread.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        ' sb is module-level state; clearing it first keeps text left by an earlier step from
        ' being executed again here.
        sb.Clear()
        Dim strSql As String

        ' "MSSQL" gets nvarchar for each C01 text column, while every other value gets varchar.
        ' Table names, keys and all other columns are the same in both branches.
        Select Case PubDBType
            Case "MSSQL" '20170321
                ' TBA130 is keyed by A01 alone, so a second row with the same 20-character A01 is
                ' rejected.
                strSql = " Create Table TBA130"
                strSql &= " (A01 char (20),"
                strSql &= " C01 nvarchar (100) Null,"
                strSql &= " C02 varchar (255) Null,"
                strSql &= " C03 varchar (255) Null,"
                strSql &= " C04 varchar (255) Null,"
                strSql &= " C05 varchar (255) Null,"
                strSql &= " C06 char (10) Null,"
                strSql &= " C07 varchar (255) Null,"
                strSql &= " C08 varchar (255) Null,"
                strSql &= " PRIMARY KEY (A01))"
                sb.AppendLine(strSql)
                ' TBA131M and TBA131L share an identical column layout and a composite key on A01
                ' plus A02.
                strSql = " Create Table TBA131M"
                strSql &= " (A01 char (20),"
                strSql &= " A02 char (20),"
                strSql &= " C01 nvarchar (100) Null,"
                strSql &= " C02 varchar (50) Null,"
                strSql &= " C03 int Null,"
                strSql &= " C04 char (10) Null,"
                strSql &= " C05 varchar (255) Null,"
                strSql &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strSql)
                strSql = " Create Table TBA131L"
                strSql &= " (A01 char (20),"
                strSql &= " A02 char (20),"
                strSql &= " C01 nvarchar (100) Null,"
                strSql &= " C02 varchar (50) Null,"
                strSql &= " C03 int Null,"
                strSql &= " C04 char (10) Null,"
                strSql &= " C05 varchar (255) Null,"
                strSql &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strSql)
                ' TBA132 keys on A01 plus a 5-character A02. TBA133 and TBA134 add integer A03 to
                ' that key, so one A01/A02 pair can hold many rows told apart by A03.
                strSql = " Create Table TBA132"
                strSql &= " (A01 char (20),"
                strSql &= " A02 char (5),"
                strSql &= " C01 nvarchar (100) Null,"
                strSql &= " C02 nvarchar (255) Null,"
                strSql &= " C03 varchar (3) Null,"
                strSql &= " C04 int Null,"
                strSql &= " C05 char (1) Null,"
                strSql &= " C06 varchar (20) Null,"
                strSql &= " C07 char (1) Null,"
                strSql &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strSql)
                strSql = " Create Table TBA133"
                strSql &= " (A01 char (20),"
                strSql &= " A02 char (5),"
                strSql &= " A03 int,"
                strSql &= " C01 char (20) Null,"
                strSql &= " C02 varchar (3) Null,"
                strSql &= " C03 int Null,"
                strSql &= " C04 char (1) Null,"
                strSql &= " C05 char (1) Null,"
                strSql &= " C06 varchar (20) Null,"
                strSql &= " C07 int Null,"
                strSql &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(strSql)
                strSql = " Create Table TBA134"
                strSql &= " (A01 char (20),"
                strSql &= " A02 char (5),"
                strSql &= " A03 int,"
                strSql &= " C01 char (20) Null,"
                strSql &= " C02 varchar (3) Null,"
                strSql &= " C03 int Null,"
                strSql &= " C04 char (1) Null,"
                strSql &= " C05 char (1) Null,"
                strSql &= " C06 varchar (20) Null,"
                strSql &= " C07 int Null,"
                strSql &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(strSql)
            ' Any PubDBType other than "MSSQL" lands here, including an empty or unexpected value.
            Case Else
                strSql = " Create Table TBA130"
                strSql &= " (A01 char (20),"
                strSql &= " C01 varchar (100) Null,"
                strSql &= " C02 varchar (255) Null,"
                strSql &= " C03 varchar (255) Null,"
                strSql &= " C04 varchar (255) Null,"
                strSql &= " C05 varchar (255) Null,"
                strSql &= " C06 char (10) Null,"
                strSql &= " C07 varchar (255) Null,"
                strSql &= " C08 varchar (255) Null,"
                strSql &= " PRIMARY KEY (A01))"
                sb.AppendLine(strSql)
                strSql = " Create Table TBA131M"
                strSql &= " (A01 char (20),"
                strSql &= " A02 char (20),"
                strSql &= " C01 varchar (100) Null,"
                strSql &= " C02 varchar (50) Null,"
                strSql &= " C03 int Null,"
                strSql &= " C04 char (10) Null,"
                strSql &= " C05 varchar (255) Null,"
                strSql &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strSql)
                strSql = " Create Table TBA131L"
                strSql &= " (A01 char (20),"
                strSql &= " A02 char (20),"
                strSql &= " C01 varchar (100) Null,"
                strSql &= " C02 varchar (50) Null,"
                strSql &= " C03 int Null,"
                strSql &= " C04 char (10) Null,"
                strSql &= " C05 varchar (255) Null,"
                strSql &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strSql)
                strSql = " Create Table TBA132"
                strSql &= " (A01 char (20),"
                strSql &= " A02 char (5),"
                strSql &= " C01 varchar (100) Null,"
                strSql &= " C02 varchar (255) Null,"
                strSql &= " C03 varchar (3) Null,"
                strSql &= " C04 int Null,"
                strSql &= " C05 char (1) Null,"
                strSql &= " C06 varchar (20) Null,"
                strSql &= " C07 char (1) Null,"
                strSql &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strSql)
                strSql = " Create Table TBA133"
                strSql &= " (A01 char (20),"
                strSql &= " A02 char (5),"
                strSql &= " A03 int,"
                strSql &= " C01 char (20) Null,"
                strSql &= " C02 varchar (3) Null,"
                strSql &= " C03 int Null,"
                strSql &= " C04 char (1) Null,"
                strSql &= " C05 char (1) Null,"
                strSql &= " C06 varchar (20) Null,"
                strSql &= " C07 int Null,"
                strSql &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(strSql)
                strSql = " Create Table TBA134"
                strSql &= " (A01 char (20),"
                strSql &= " A02 char (5),"
                strSql &= " A03 int,"
                strSql &= " C01 char (20) Null,"
                strSql &= " C02 varchar (3) Null,"
                strSql &= " C03 int Null,"
                strSql &= " C04 char (1) Null,"
                strSql &= " C05 char (1) Null,"
                strSql &= " C06 varchar (20) Null,"
                strSql &= " C07 int Null,"
                strSql &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(strSql)
        End Select
        ' Each AppendLine ended its statement with a line break, so splitting gives one piece per
        ' statement plus a trailing piece after the final break.
        Dim tmpaSql As String()
        tmpaSql = sb.ToString.Split(vbCrLf)
        ' Stopping at UBound - 1 skips that trailing piece. Six CREATE statements split into seven
        ' elements, UBound is 6, and the loop runs tmpi 0 through 5. If any statement throws, for
        ' example because the table already exists, execution leaves the routine and the stamp
        ' below is never written.
        For tmpi As Integer = 0 To UBound(tmpaSql) - 1
            DB.objCmd.CommandText = tmpaSql(tmpi)
            DB.objCmd.ExecuteNonQuery()
        Next
        ' Cleared again so the stamp runs as a command of its own instead of being appended after
        ' the DDL text.
        sb.Clear()
        ' With no WHERE clause this writes bycNo into C06 of every row in TBA021, quoted as a
        ' string literal. Here the whole builder text, trailing line break included, is sent as
        ' one command instead of being split.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' Reached only when every statement above succeeded, so PcnMinDBNo and the stored C06
        ' value change together.
        PcnMinDBNo = bycNo
    End Sub

    'V1.0.483-20200316
    Private Sub Update10483(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()

        ' Both branches set C37 and C49 of TBB009L to 60 characters with Null allowed; they differ
        ' only in nvarchar versus varchar.
        Select Case PubDBType
            Case "MSSQL" '20170321
                sb.AppendLine("ALTER TABLE TBB009L ALTER COLUMN C37 nvarchar(60) Null")
                sb.AppendLine("ALTER TABLE TBB009L ALTER COLUMN C49 nvarchar(60) Null")
            Case Else
                sb.AppendLine("ALTER TABLE TBB009L ALTER COLUMN C37 varchar(60) Null")
                sb.AppendLine("ALTER TABLE TBB009L ALTER COLUMN C49 varchar(60) Null")
        End Select
        Dim tmpaSql As String()
        tmpaSql = sb.ToString.Split(vbCrLf)
        ' Two statements split into three elements, UBound 2, so tmpi runs 0 and 1.
        For tmpi As Integer = 0 To UBound(tmpaSql) - 1
            DB.objCmd.CommandText = tmpaSql(tmpi)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    'V1.0.484-20200327
    Private Sub Update10484(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()

        ' Both branches append the identical statement, so the outcome does not depend on
        ' PubDBType. C778 becomes 'B' on every row of TBA001M, overwriting what each row held.
        Select Case PubDBType
            Case "MSSQL" '20170321
                sb.AppendLine("Update TBA001M set C778='B'")
                '20200331-拿掉Default
            Case Else
                sb.AppendLine("Update TBA001M set C778='B'")
                '20200331-拿掉Default
        End Select
        Dim tmpaSql As String()
        tmpaSql = sb.ToString.Split(vbCrLf)
        ' A single statement splits into two elements, UBound 1, so only tmpi 0 runs.
        For tmpi As Integer = 0 To UBound(tmpaSql) - 1
            DB.objCmd.CommandText = tmpaSql(tmpi)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    'V1.0.485-20200327
    Private Sub Update10485(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        ' This step builds no statements of its own; its only change is the call to SubAddTBA003
        ' with code "1078". sb is cleared after the call, before the stamp is built.
        SubAddTBA003(DB, "1078")

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub


    'V1.0.487-20200533
    Private Sub Update10487(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        sb.Clear()
        Dim strSql As String

        ' TBB116 gets a numeric A01 key, decimal(16,0) for MSSQL and double elsewhere. C06 holds
        ' long text as nvarchar(2000) or note respectively.
        Select Case PubDBType
            Case "MSSQL" '20170321
                strSql = " Create Table TBB116"
                strSql &= " (A01 decimal (16,0),"
                strSql &= " C01 varchar (20) Null,"
                strSql &= " C02 char (20) Null,"
                strSql &= " C03 char (50) Null,"
                strSql &= " C04 nvarchar (255) Null,"
                strSql &= " C05 char (19) Null,"
                strSql &= " C06 nvarchar (2000) Null,"
                strSql &= " C07 char (1) Null,"
                strSql &= " C08 char (1) Null"
                strSql &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSql)
            Case Else
                strSql = " Create Table TBB116"
                strSql &= " (A01 double,"
                strSql &= " C01 varchar (20) Null,"
                strSql &= " C02 char (20) Null,"
                strSql &= " C03 char (50) Null,"
                strSql &= " C04 varchar (255) Null,"
                strSql &= " C05 char (19) Null,"
                strSql &= " C06 note Null,"
                strSql &= " C07 char (1) Null,"
                strSql &= " C08 char (1) Null,"
                strSql &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSql)
        End Select
        Dim tmpaSql As String()
        tmpaSql = sb.ToString.Split(vbCrLf)
        ' One CREATE statement, so the loop runs once with tmpi 0.
        For tmpi As Integer = 0 To UBound(tmpaSql) - 1
            DB.objCmd.CommandText = tmpaSql(tmpi)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    'V1.0.488-20200901
    Private Sub Update10488(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim strSql As String

        ' Both branches are identical: C779 through C783 are set to 'A' on every TBA001M row.
        Select Case PubDBType
            Case "MSSQL" '20170321
                strSql = "Update TBA001M SET C779='A',C780='A',C781='A',C782='A',C783='A'"
                sb.AppendLine(strSql)
            Case Else
                strSql = "Update TBA001M SET C779='A',C780='A',C781='A',C782='A',C783='A'"
                sb.AppendLine(strSql)
        End Select
        Dim tmpaSql As String()
        tmpaSql = sb.ToString.Split(vbCrLf)
        ' One UPDATE statement gives two split elements, so the loop executes only index 0.
        For tmpi As Integer = 0 To UBound(tmpaSql) - 1
            DB.objCmd.CommandText = tmpaSql(tmpi)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    'V1.0.489-20200901
    Private Sub Update10489(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim strSql As String

        Select Case PubDBType
            Case "MSSQL" '20170321
                ' The Drop is appended before the Create and the loop runs in append order. The
                ' existing TBB116 and every row in it are discarded before the table is rebuilt;
                ' with the order reversed, the Create would fail on the existing name.
                strSql = "Drop Table TBB116"
                sb.AppendLine(strSql)
                ' Compared with the table from Update10487, C02 widens from char(20) to char(50)
                ' and the key becomes the pair A01, C01, so one A01 may appear once per distinct
                ' C01. C01 loses its Null marker now that it is part of the key.
                strSql = " Create Table TBB116"
                strSql &= " (A01 decimal (16,0),"
                strSql &= " C01 varchar (20) ,"
                strSql &= " C02 char (50) Null,"
                strSql &= " C03 char (50) Null,"
                strSql &= " C04 nvarchar (255) Null,"
                strSql &= " C05 char (19) Null,"
                strSql &= " C06 nvarchar (2000) Null,"
                strSql &= " C07 char (1) Null,"
                strSql &= " C08 char (1) Null"
                strSql &= " PRIMARY KEY  (A01,C01))"
                sb.AppendLine(strSql)
            Case Else
                strSql = "Drop Table TBB116"
                sb.AppendLine(strSql)
                ' Same rebuild for other databases, with double for A01 and note for C06 as in
                ' Update10487.
                strSql = " Create Table TBB116"
                strSql &= " (A01 double,"
                strSql &= " C01 varchar (20) ,"
                strSql &= " C02 char (50) Null,"
                strSql &= " C03 char (50) Null,"
                strSql &= " C04 varchar (255) Null,"
                strSql &= " C05 char (19) Null,"
                strSql &= " C06 note Null,"
                strSql &= " C07 char (1) Null,"
                strSql &= " C08 char (1) Null,"
                strSql &= " PRIMARY KEY  (A01,C01))"
                sb.AppendLine(strSql)
        End Select
        Dim tmpaSql As String()
        tmpaSql = sb.ToString.Split(vbCrLf)
        ' Drop then Create give tmpi 0 and 1. If the Drop fails, for instance because TBB116 does
        ' not exist, the Create never runs and the stamp is not written.
        For tmpi As Integer = 0 To UBound(tmpaSql) - 1
            DB.objCmd.CommandText = tmpaSql(tmpi)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    'V1.0.490-20201028
    Private Sub Update10490(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()

        ' Like Update10485, this step's only change is the call to SubAddTBA003, here with code
        ' "1079".
        SubAddTBA003(DB, "1079")

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    'V1.0.493-20210310
    Private Sub Update10493(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim strSql As String

        ' Four tables are created. TBA135 is keyed by a 5-character A01, TBA135CUS and TBA135ITEM
        ' have keys that begin with a 5-character A01, and TBA136 is keyed by an integer. MSSQL
        ' stores fractional amounts as decimal(16,2) or decimal(10,2) where other databases use
        ' double. The decimal(16,0) and decimal(8,0) columns stay decimal in both branches.
        Select Case PubDBType
            Case "MSSQL" '20170321
                strSql = " Create Table TBA135"
                strSql &= " (A01 char (5),"
                strSql &= " C01 nvarchar (30) Null,"
                strSql &= " C02 decimal (16,2) Null,"
                strSql &= " C03 decimal (16,2) Null,"
                strSql &= " C04 decimal (16,0) Null,"
                strSql &= " C05 decimal (16,0) Null,"
                strSql &= " C06 char (1) Null,"
                strSql &= " C07 nvarchar (255) Null,"
                strSql &= " C08 char (1) Null,"
                strSql &= " C09 char (10) Null,"
                strSql &= " C10 char (10) Null,"
                strSql &= " C11 nvarchar (255) Null,"
                strSql &= " C12 nvarchar (255) Null,"
                strSql &= " C13 char (1) Null,"
                strSql &= " C14 char (1) Null,"
                strSql &= " C15 char (1) Null,"
                strSql &= " C16 char (1) Null,"
                strSql &= " C17 char (10) Null,"
                strSql &= " C18 char (10) Null,"
                strSql &= " C19 decimal (8,0) Null,"
                strSql &= " C20 char (11) Null,"
                strSql &= " C21 char (9) Null,"
                strSql &= " C22 char (9) Null,"
                strSql &= " C23 decimal (10,2) Null,"
                strSql &= " C24 decimal (10,2) Null,"
                strSql &= " C25 char (9) Null,"
                strSql &= " C26 char (1) Null,"
                strSql &= " C27 int Null,"
                strSql &= " C28 int Null,"
                strSql &= " C29 char (1) Null,"
                strSql &= " C30 char (1) Null"
                strSql &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSql)
                ' TBA135CUS has no columns outside its key: each row is just a pair of codes, and
                ' the primary key forbids repeating a pair.
                strSql = " Create Table TBA135CUS"
                strSql &= " (A01 char (5 ),"
                strSql &= " A02 char (5)"
                strSql &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strSql)
                ' A03 is part of the TBA135ITEM key, so the same A01/A02 pair may appear once for
                ' each distinct one-character A03.
                strSql = " Create Table TBA135ITEM"
                strSql &= " (A01 char (5 ),"
                ' A02 is nchar(26) in both branches, as are C02 and C03 of TBA136. These columns
                ' do not switch between Unicode and non-Unicode types the way the other text
                ' columns do.
                strSql &= " A02 nchar (26),"
                strSql &= " A03 char (1)"
                strSql &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(strSql)
                ' A01 is a plain int with no identity clause, so every inserted row must supply
                ' its own key value.
                strSql = " Create Table TBA136"
                strSql &= " (A01 int,"
                strSql &= " C01 nvarchar (60) Null,"
                strSql &= " C02 nchar (26) Null,"
                strSql &= " C03 nchar (26) Null,"
                strSql &= " C04 char (1) Null,"
                strSql &= " C05 char (1) Null,"
                strSql &= " C06 decimal (10,2) Null,"
                strSql &= " C07 decimal (10,2) Null,"
                strSql &= " C08 decimal (10,2) Null,"
                strSql &= " C09 char (1) Null,"
                strSql &= " C10 decimal (10,2) Null,"
                strSql &= " C11 decimal (10,2) Null,"
                strSql &= " C12 nvarchar (255) Null"
                strSql &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSql)
            ' Same four tables for any other PubDBType, with varchar text and double amounts in
            ' place of nvarchar and the fractional decimals.
            Case Else
                strSql = " Create Table TBA135"
                strSql &= " (A01 char (5),"
                strSql &= " C01 varchar (30) Null,"
                strSql &= " C02 double Null,"
                strSql &= " C03 double Null,"
                strSql &= " C04 decimal (16,0) Null,"
                strSql &= " C05 decimal (16,0) Null,"
                strSql &= " C06 char (1) Null,"
                strSql &= " C07 varchar (255) Null,"
                strSql &= " C08 char (1) Null,"
                strSql &= " C09 char (10) Null,"
                strSql &= " C10 char (10) Null,"
                strSql &= " C11 varchar (255) Null,"
                strSql &= " C12 varchar (255) Null,"
                strSql &= " C13 char (1) Null,"
                strSql &= " C14 char (1) Null,"
                strSql &= " C15 char (1) Null,"
                strSql &= " C16 char (1) Null,"
                strSql &= " C17 char (10) Null,"
                strSql &= " C18 char (10) Null,"
                strSql &= " C19 decimal (8,0) Null,"
                strSql &= " C20 char (11) Null,"
                strSql &= " C21 char (9) Null,"
                strSql &= " C22 char (9) Null,"
                strSql &= " C23 double Null,"
                strSql &= " C24 double Null,"
                strSql &= " C25 char (9) Null,"
                strSql &= " C26 char (1) Null,"
                strSql &= " C27 int Null,"
                strSql &= " C28 int Null,"
                strSql &= " C29 char (1) Null,"
                strSql &= " C30 char (1) Null,"
                strSql &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSql)
                strSql = " Create Table TBA135CUS"
                strSql &= " (A01 char (5 ),"
                strSql &= " A02 char (5),"
                strSql &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strSql)
                strSql = " Create Table TBA135ITEM"
                strSql &= " (A01 char (5 ),"
                strSql &= " A02 nchar (26),"
                strSql &= " A03 char (1),"
                strSql &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(strSql)
                strSql = " Create Table TBA136"
                strSql &= " (A01 int,"
                strSql &= " C01 varchar (60) Null,"
                strSql &= " C02 nchar (26) Null,"
                strSql &= " C03 nchar (26) Null,"
                strSql &= " C04 char (1) Null,"
                strSql &= " C05 char (1) Null,"
                strSql &= " C06 double Null,"
                strSql &= " C07 double Null,"
                strSql &= " C08 double Null,"
                strSql &= " C09 char (1) Null,"
                strSql &= " C10 double Null,"
                strSql &= " C11 double Null,"
                strSql &= " C12 varchar (255) Null,"
                strSql &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSql)
        End Select
        Dim tmpaSql As String()
        tmpaSql = sb.ToString.Split(vbCrLf)
        ' Four CREATE statements split into five elements, so tmpi runs 0 through 3. A failure on
        ' a later table leaves the earlier ones created and the stamp unwritten.
        For tmpi As Integer = 0 To UBound(tmpaSql) - 1
            DB.objCmd.CommandText = tmpaSql(tmpi)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' From here on PcnMinDBNo holds this step's identifier, matching the value just written to
        ' TBA021.
        PcnMinDBNo = bycNo
    End Sub

End Module
