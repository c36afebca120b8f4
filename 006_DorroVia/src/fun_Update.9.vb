' Applies a chain of database schema upgrades, one private procedure per upgrade number, each
' bringing the database to the version passed in bycNo. Each procedure shows a progress message
' and picks column types by PubDBType: the MSSQL branch uses nchar/nvarchar and decimal, the other
' branch char/varchar, double and note. It queues its DDL and fill statements one per line in the
' shared StringBuilder sb, splits that text at carriage returns and runs each piece through
' DB.objCmd. Only after they all run without throwing does it write bycNo into TBA021.C06 and copy
' it to PcnMinDBNo. Several procedures depend on tables made by earlier ones: TBA011Pr is created
' in Update10085, altered in Update10093 and rebuilt in Update10094, so they must run in ascending
' order.
Imports System.Data.SqlClient
Imports EZTSlogic.ClassDB
Imports EZTSlogic.FunUtl
Imports EZTSlogic.FunStr
Imports EZTSlogic.FunChk
Imports EZTSlogic.FunCV
Imports EZTdwAES.ClassdwAES
Imports System.Text
Partial Module fun_Update
    ''' <summary>
    ''' Upgrade step that adds column C42 to TBA037 and replaces TBA011Pr and TBA011dt with fresh,
    ''' empty tables keyed on (A01,A02). Like every sibling here, it appends to sb without clearing
    ''' it first, so it relies on sb being empty on entry. The previous step's closing sb.Clear() is
    ''' what guarantees that.
    ''' </summary>
    Private Sub Update10085(ByRef DB As ClassDB, ByVal bycNo As String)
        '104.12.04.XX
        frmLogImage.TL.Text = "升級中" & "「" & bycNo & "」" & "，請耐心等待。 "
        ' Refresh repaints the label at once, so the message with bycNo shows before the blocking
        ' statements below start.
        frmLogImage.Refresh()
        Dim SqlTxt As String
        ' Only the exact string "MSSQL" takes the first branch. Any other value, including an
        ' empty or differently cased one, gets the char/varchar/double type set.
        Select Case PubDBType
            Case "MSSQL"
                ' No Update follows this ALTER, so existing TBA037 rows keep C42 as null, unlike
                ' later steps that fill their new columns.
                SqlTxt = " alter table TBA037 add C42 nchar(5) Null"
                sb.AppendLine(SqlTxt)

                ' Drop runs before Create so the new definitions do not collide with existing
                ' tables. Any rows in TBA011Pr and TBA011dt are discarded. With no error handling
                ' here, a failing Drop throws out of this procedure before the version stamp is
                ' written.
                SqlTxt = " Drop Table TBA011Pr "
                sb.AppendLine(SqlTxt)
                SqlTxt = " Drop Table TBA011dt "
                sb.AppendLine(SqlTxt)
                ' Both tables get the same shape: a two-part key (A01 up to 5 chars, A02 up to 20)
                ' plus a numeric C01 and a one-char flag C02.
                SqlTxt = "Create Table TBA011Pr"
                SqlTxt = SqlTxt & " (A01 nchar(5),"
                SqlTxt = SqlTxt & " A02 nchar(20) ,"
                SqlTxt = SqlTxt & " C01 decimal(16,2) Null,"
                SqlTxt = SqlTxt & " C02 char(1) Null,"
                SqlTxt = SqlTxt & " PRIMARY KEY (A01,A02))"
                sb.AppendLine(SqlTxt)
                SqlTxt = "Create Table TBA011dt"
                SqlTxt = SqlTxt & " (A01 nchar(5),"
                SqlTxt = SqlTxt & " A02 nchar(20) ,"
                SqlTxt = SqlTxt & " C01 decimal(16,2) Null,"
                SqlTxt = SqlTxt & " C02 char(1) Null,"
                SqlTxt = SqlTxt & " PRIMARY KEY (A01,A02))"
                sb.AppendLine(SqlTxt)
            Case Else
                ' Same statements as the MSSQL branch, but with char instead of nchar and double
                ' instead of decimal(16,2).
                SqlTxt = " alter table TBA037 add C42 char(5) Null"
                sb.AppendLine(SqlTxt)

                SqlTxt = " Drop Table TBA011Pr "
                sb.AppendLine(SqlTxt)
                SqlTxt = " Drop Table TBA011dt "
                sb.AppendLine(SqlTxt)
                SqlTxt = "Create Table TBA011Pr"
                SqlTxt = SqlTxt & " (A01 char(5),"
                SqlTxt = SqlTxt & " A02 char(20) ,"
                SqlTxt = SqlTxt & " C01 double Null,"
                SqlTxt = SqlTxt & " C02 char(1) Null,"
                SqlTxt = SqlTxt & " PRIMARY KEY (A01,A02))"
                sb.AppendLine(SqlTxt)
                SqlTxt = "Create Table TBA011dt"
                SqlTxt = SqlTxt & " (A01 char(5),"
                SqlTxt = SqlTxt & " A02 char(20) ,"
                SqlTxt = SqlTxt & " C01 double Null,"
                SqlTxt = SqlTxt & " C02 char(1) Null,"
                SqlTxt = SqlTxt & " PRIMARY KEY (A01,A02))"
                sb.AppendLine(SqlTxt)
        End Select
        ' AppendLine ends each statement with CR+LF, so splitting on CR alone leaves the LF at the
        ' start of the next piece. For two statements "a\r\nb\r\n", the result is {"a", "\nb",
        ' "\n"}. The leading LF is whitespace to the SQL parser.
        Dim mySplit() As String = sb.ToString.Split(Chr(13))
        ' Stopping at UBound - 1 skips the last element, which is only the trailing LF left after
        ' the final CR. In the three-element example above, statements 0 and 1 run and element 2
        ' does not.
        For w_i = 0 To UBound(mySplit) - 1
            DB.objCmd.CommandText = mySplit(w_i)
            DB.objCmd.ExecuteNonQuery()
        Next
        ' Clearing here discards the statements already executed, so sb can carry just the version
        ' stamp.
        sb.Clear()
        ' The version number goes straight into the SQL text. It updates every row of TBA021, and
        ' it runs only if all schema statements above completed.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()

        ' Keeps the in-memory version in step with the value just stored in TBA021.C06.
        PcnMinDBNo = bycNo

    End Sub

    ''' <summary>
    ''' Upgrade step that adds C53 and C54 to TBB009L, fills them, then calls SubAddTBA003 with
    ''' "1051" before stamping the version. It shares the same sb and stamp sequence as Update10085.
    ''' </summary>
    Private Sub Update10087(ByRef DB As ClassDB, ByVal bycNo As String)
        '104.12.23.01
        frmLogImage.TL.Text = "升級中" & "「" & bycNo & "」" & "，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SqlTxt As String
        Select Case PubDBType
            Case "MSSQL"
                SqlTxt = " alter table TBB009L add C53 nchar(10) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB009L add C54 nchar(5) Null"
                sb.AppendLine(SqlTxt)
                ' The new columns are null in existing rows. This sets every row of TBB009L to 'B'
                ' in both columns.
                SqlTxt = " Update TBB009L SET C53='B',C54='B'"
                sb.AppendLine(SqlTxt)
            Case Else
                SqlTxt = " alter table TBB009L add C53 char(10) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB009L add C54 char(5) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " Update TBB009L SET C53='B',C54='B'"
                sb.AppendLine(SqlTxt)
        End Select
        ' Same CR split as in Update10085: three appended statements give four pieces, and the
        ' loop runs the first three.
        Dim mySplit() As String = sb.ToString.Split(Chr(13))
        For w_i = 0 To UBound(mySplit) - 1
            DB.objCmd.CommandText = mySplit(w_i)
            DB.objCmd.ExecuteNonQuery()
        Next
        '==104.12.07.新增廠商聯絡人 20160128==
        SubAddTBA003(DB, "1051")
        ' sb still held the schema statements just executed while SubAddTBA003 ran. It is cleared
        ' only now, before the stamp is built.
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()

        ' Reached only if SubAddTBA003 returned normally and the stamp statement ran.
        PcnMinDBNo = bycNo

    End Sub

    ''' <summary>
    ''' Upgrade step that creates TBB039 and adds flag column C03 to TBA011Pr. That ALTER needs
    ''' TBA011Pr to exist, which Update10085 provides.
    ''' </summary>
    Private Sub Update10093(ByRef DB As ClassDB, ByVal bycNo As String)
        '104.12.25.01

        frmLogImage.TL.Text = "升級中" & "「" & bycNo & "」" & "，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SqlTxt As String
        Select Case PubDBType
            Case "MSSQL"
                ' TBB039 is keyed on four columns (A01, A02, A03, A04). C01 and C02 are nullable
                ' text.
                SqlTxt = "Create Table TBB039"
                SqlTxt = SqlTxt & " (A01 nchar(10),"
                SqlTxt = SqlTxt & " A02 nchar(8) ,"
                SqlTxt = SqlTxt & " A03 nchar(5),"
                SqlTxt = SqlTxt & " A04 nchar(12) ,"
                SqlTxt = SqlTxt & " C01 nvarchar(10) Null,"
                SqlTxt = SqlTxt & " C02 nvarchar(100) Null,"
                SqlTxt = SqlTxt & " PRIMARY KEY (A01,A02,A03,A04))"
                sb.AppendLine(SqlTxt)

                ' The column added here is short-lived: Update10094 drops TBA011Pr and recreates
                ' it with its own C03, so whatever is written here does not survive that step.
                SqlTxt = " alter table TBA011Pr add C03 nchar(1) Null"
                sb.AppendLine(SqlTxt)
                ' Fills C03 with 'B' in every existing row of TBA011Pr.
                SqlTxt = " Update TBA011Pr SET C03='B'"
                sb.AppendLine(SqlTxt)
            Case Else
                SqlTxt = "Create Table TBB039"
                SqlTxt = SqlTxt & " (A01 char(10),"
                SqlTxt = SqlTxt & " A02 char(8) ,"
                SqlTxt = SqlTxt & " A03 char(5),"
                SqlTxt = SqlTxt & " A04 char(12) ,"
                SqlTxt = SqlTxt & " C01 varchar(10) Null,"
                SqlTxt = SqlTxt & " C02 varchar(100) Null,"
                SqlTxt = SqlTxt & " PRIMARY KEY (A01,A02,A03,A04))"
                sb.AppendLine(SqlTxt)

                SqlTxt = " alter table TBA011Pr add C03 char(1) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " Update TBA011Pr SET C03='B'"
                sb.AppendLine(SqlTxt)
        End Select
        Dim mySplit() As String = sb.ToString.Split(Chr(13))
        For w_i = 0 To UBound(mySplit) - 1
            DB.objCmd.CommandText = mySplit(w_i)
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
    ''' Upgrade step that rebuilds TBA011Pr with an extra key column A03. Dropping first discards
    ''' all rows, including the C03 values set in Update10093.
    ''' </summary>
    Private Sub Update10094(ByRef DB As ClassDB, ByVal bycNo As String)
        '104.12.31.01
        frmLogImage.TL.Text = "升級中" & "「" & bycNo & "」" & "，請耐心等待。 "
        frmLogImage.Refresh()

        Dim SqlTxt As String
        Select Case PubDBType
            Case "MSSQL"
                ' Unlike Update10085, only TBA011Pr is rebuilt. TBA011dt keeps its two-part key.
                SqlTxt = " Drop Table TBA011Pr"
                sb.AppendLine(SqlTxt)
                SqlTxt = "Create Table TBA011Pr"
                SqlTxt = SqlTxt & " (A01 nchar(5),"
                SqlTxt = SqlTxt & " A02 nchar(20) ,"
                SqlTxt = SqlTxt & " A03 nchar(1),"
                SqlTxt = SqlTxt & " C01 decimal(16,2) Null,"
                SqlTxt = SqlTxt & " C02 nchar(1) Null,"
                SqlTxt = SqlTxt & " C03 nchar(1) Null,"
                ' The key widens from (A01,A02) to (A01,A02,A03), so one A01/A02 pair can now hold
                ' one row per single-character A03 value.
                SqlTxt = SqlTxt & " PRIMARY KEY (A01,A02,A03))"
                sb.AppendLine(SqlTxt)
            Case Else
                SqlTxt = " Drop Table TBA011Pr"
                sb.AppendLine(SqlTxt)
                SqlTxt = "Create Table TBA011Pr"
                SqlTxt = SqlTxt & " (A01 char(5),"
                SqlTxt = SqlTxt & " A02 char(20) ,"
                SqlTxt = SqlTxt & " A03 char(1),"
                SqlTxt = SqlTxt & " C01 double Null,"
                ' In this branch C02 stays char(1), while the MSSQL branch switches it to
                ' nchar(1).
                SqlTxt = SqlTxt & " C02 char(1) Null,"
                SqlTxt = SqlTxt & " C03 char(1) Null,"
                SqlTxt = SqlTxt & " PRIMARY KEY (A01,A02,A03))"
                sb.AppendLine(SqlTxt)
        End Select
        ' Two statements (Drop, Create) give three pieces after the CR split, and the loop runs
        ' pieces 0 and 1.
        Dim mySplit() As String = sb.ToString.Split(Chr(13))
        For w_i = 0 To UBound(mySplit) - 1
            DB.objCmd.CommandText = mySplit(w_i)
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
    ''' Upgrade step that adds three text columns to TBA037 and four columns to TBB009L, filling
    ''' each group right after it is added.
    ''' </summary>
    Private Sub Update10095(ByRef DB As ClassDB, ByVal bycNo As String)
        '105.01.25.01
        frmLogImage.TL.Text = "升級中" & "「" & bycNo & "」" & "，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SqlTxt As String
        Select Case PubDBType
            Case "MSSQL"
                SqlTxt = " alter table TBA037 add C43 nvarchar(20) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBA037 add C44 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBA037 add C45 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                ' The Update must follow the three ALTERs in this order, because it names C43–C45,
                ' which do not exist until those statements have run.
                SqlTxt = " Update TBA037 Set C43='B',C44='B',C45='B'"
                sb.AppendLine(SqlTxt)

                SqlTxt = " alter table TBB009L add C55 nvarchar(20) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB009L add C56 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB009L add C57 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                ' C58 is the only integer among the new columns. Its fill value is 0 rather than
                ' 'B'.
                SqlTxt = " alter table TBB009L add C58 Int Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " Update TBB009L Set C55='B',C56='B',C57='B',C58=0"
                sb.AppendLine(SqlTxt)
            Case Else
                SqlTxt = " alter table TBA037 add C43 varchar(20) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBA037 add C44 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBA037 add C45 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " Update TBA037 Set C43='B',C44='B',C45='B'"
                sb.AppendLine(SqlTxt)

                SqlTxt = " alter table TBB009L add C55 varchar(20) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB009L add C56 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB009L add C57 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                ' The int type is the same in both branches. Only the text columns switch between
                ' nvarchar and varchar.
                SqlTxt = " alter table TBB009L add C58 Int Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " Update TBB009L Set C55='B',C56='B',C57='B',C58=0"
                sb.AppendLine(SqlTxt)
        End Select
        ' Nine statements in this branch give ten pieces, and the loop runs indexes 0 to 8.
        Dim mySplit() As String = sb.ToString.Split(Chr(13))
        For w_i = 0 To UBound(mySplit) - 1
            DB.objCmd.CommandText = mySplit(w_i)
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
    ''' Upgrade step that adds the same pattern to five tables (TBB010, TBB010L, TBB011, TBB011L,
    ''' TBB011R): three 100-char text columns and three numeric columns, followed by an Update that
    ''' sets the text columns to 'B' and the numbers to 0.
    ''' </summary>
    Private Sub Update10096(ByRef DB As ClassDB, ByVal bycNo As String)
        '105.01.26.01
        frmLogImage.TL.Text = "升級中" & "「" & bycNo & "」" & "，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SqlTxt As String
        Select Case PubDBType
            Case "MSSQL"
                SqlTxt = " alter table TBB010 add C18 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010 add C19 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010 add C20 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010 add C21 decimal(16,2) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010 add C22 decimal(16,2) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010 add C23 decimal(16,2) Null"
                sb.AppendLine(SqlTxt)
                ' This Update lacks the leading space the ALTERs have. That does not matter here:
                ' after the CR split it starts with the LF left from the previous line.
                SqlTxt = "Update TBB010 Set C18='B',C19='B',C20='B',C21=0,C22=0,C23=0"
                sb.AppendLine(SqlTxt)

                ' TBB010L receives the same C18–C23 columns as TBB010, so rows in both tables
                ' carry matching fields.
                SqlTxt = " alter table TBB010L add C18 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010L add C19 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010L add C20 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010L add C21 decimal(16,2) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010L add C22 decimal(16,2) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010L add C23 decimal(16,2) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = "Update TBB010L Set C18='B',C19='B',C20='B',C21=0,C22=0,C23=0"
                sb.AppendLine(SqlTxt)

                ' The TBB011 family gets its new columns as C11–C16 instead of C18–C23, but the
                ' types follow the same three-text, three-numeric order.
                SqlTxt = " alter table TBB011 add C11 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011 add C12 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011 add C13 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011 add C14 decimal(16,2) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011 add C15 decimal(16,2) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011 add C16 decimal(16,2) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = "Update TBB011 Set C11='B',C12='B',C13='B',C14=0,C15=0,C16=0"
                sb.AppendLine(SqlTxt)

                SqlTxt = " alter table TBB011L add C11 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011L add C12 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011L add C13 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011L add C14 decimal(16,2) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011L add C15 decimal(16,2) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011L add C16 decimal(16,2) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = "Update TBB011L Set C11='B',C12='B',C13='B',C14=0,C15=0,C16=0"
                sb.AppendLine(SqlTxt)

                ' TBB011R is the fifth table. In total this branch queues 35 statements: 5 tables
                ' × (6 ALTERs + 1 Update).
                SqlTxt = " alter table TBB011R add C11 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011R add C12 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011R add C13 nvarchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011R add C14 decimal(16,2) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011R add C15 decimal(16,2) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011R add C16 decimal(16,2) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = "Update TBB011R Set C11='B',C12='B',C13='B',C14=0,C15=0,C16=0"
                sb.AppendLine(SqlTxt)
            Case Else
                SqlTxt = " alter table TBB010 add C18 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010 add C19 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010 add C20 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                ' In this branch the numeric columns are double. The fill value 0 is the same in
                ' both branches.
                SqlTxt = " alter table TBB010 add C21 double Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010 add C22 double Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010 add C23 double Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = "Update TBB010 Set C18='B',C19='B',C20='B',C21=0,C22=0,C23=0"
                sb.AppendLine(SqlTxt)

                SqlTxt = " alter table TBB010L add C18 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010L add C19 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010L add C20 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010L add C21 double Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010L add C22 double Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB010L add C23 double Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = "Update TBB010L Set C18='B',C19='B',C20='B',C21=0,C22=0,C23=0"
                sb.AppendLine(SqlTxt)

                SqlTxt = " alter table TBB011 add C11 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011 add C12 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011 add C13 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011 add C14 double Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011 add C15 double Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011 add C16 double Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = "Update TBB011 Set C11='B',C12='B',C13='B',C14=0,C15=0,C16=0"
                sb.AppendLine(SqlTxt)

                SqlTxt = " alter table TBB011L add C11 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011L add C12 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011L add C13 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011L add C14 double Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011L add C15 double Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011L add C16 double Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = "Update TBB011L Set C11='B',C12='B',C13='B',C14=0,C15=0,C16=0"
                sb.AppendLine(SqlTxt)

                SqlTxt = " alter table TBB011R add C11 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011R add C12 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011R add C13 varchar(100) Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011R add C14 double Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011R add C15 double Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = " alter table TBB011R add C16 double Null"
                sb.AppendLine(SqlTxt)
                SqlTxt = "Update TBB011R Set C11='B',C12='B',C13='B',C14=0,C15=0,C16=0"
                sb.AppendLine(SqlTxt)
        End Select
        ' With 35 statements the split yields 36 pieces, and the loop runs the first 35.
        Dim mySplit() As String = sb.ToString.Split(Chr(13))
        For w_i = 0 To UBound(mySplit) - 1
            DB.objCmd.CommandText = mySplit(w_i)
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
    ''' Upgrade step that creates table TBA001BK with twenty nullable columns C01–C20. The table has
    ''' no primary key.
    ''' </summary>
    Private Sub Update10097(ByRef DB As ClassDB, ByVal bycNo As String)
        '105.02.01.01

        frmLogImage.TL.Text = "升級中" & "「" & bycNo & "」" & "，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SqlTxt As String
        Select Case PubDBType
            Case "MSSQL"
                ' No space separates the table name from the opening parenthesis or the column
                ' lists. The statement is still one line, so the CR split keeps it whole.
                SqlTxt = "Create Table TBA001BK"
                SqlTxt = SqlTxt & "(C01 decimal(16,2) Null,"
                ' This branch uses varchar rather than nvarchar for its long text columns, unlike
                ' the other steps' MSSQL branches.
                SqlTxt = SqlTxt & "C02 varchar (500) Null,"
                SqlTxt = SqlTxt & "C03 varchar (500) Null,"
                SqlTxt = SqlTxt & "C04 varchar (500) Null,"
                SqlTxt = SqlTxt & "C05 decimal(16,2) Null,"
                SqlTxt = SqlTxt & "C06 char (1) Null,"
                SqlTxt = SqlTxt & "C07 char (1) Null,"
                SqlTxt = SqlTxt & "C08 char (1) Null,"
                SqlTxt = SqlTxt & "C09 char (1) Null,"
                SqlTxt = SqlTxt & "C10 char (1) Null,"
                SqlTxt = SqlTxt & "C11 varchar (500) Null,"
                SqlTxt = SqlTxt & "C12 varchar (500) Null,"
                SqlTxt = SqlTxt & "C13 varchar (500) Null,"
                SqlTxt = SqlTxt & "C14 varchar (255) Null,"
                SqlTxt = SqlTxt & "C15 varchar (255) Null,"
                SqlTxt = SqlTxt & "C16 varchar (255) Null,"
                SqlTxt = SqlTxt & "C17 decimal(16,2) Null,"
                SqlTxt = SqlTxt & "C18 decimal(16,2) Null,"
                SqlTxt = SqlTxt & "C19 decimal(16,2) Null,"
                SqlTxt = SqlTxt & "C20 decimal(16,2) Null)"
                sb.AppendLine(SqlTxt)
            Case Else
                SqlTxt = "Create Table TBA001BK"
                SqlTxt = SqlTxt & "(C01 double Null,"
                ' Columns that are varchar(500) in the MSSQL branch use the note type here.
                ' C14–C16 stay varchar(255) in both branches.
                SqlTxt = SqlTxt & "C02 note Null,"
                SqlTxt = SqlTxt & "C03 note Null,"
                SqlTxt = SqlTxt & "C04 note Null,"
                SqlTxt = SqlTxt & "C05 double Null,"
                SqlTxt = SqlTxt & "C06 char (1) Null,"
                SqlTxt = SqlTxt & "C07 char (1) Null,"
                SqlTxt = SqlTxt & "C08 char (1) Null,"
                SqlTxt = SqlTxt & "C09 char (1) Null,"
                SqlTxt = SqlTxt & "C10 char (1) Null,"
                SqlTxt = SqlTxt & "C11 note Null,"
                SqlTxt = SqlTxt & "C12 note Null,"
                SqlTxt = SqlTxt & "C13 note Null,"
                SqlTxt = SqlTxt & "C14 varchar (255) Null,"
                SqlTxt = SqlTxt & "C15 varchar (255) Null,"
                SqlTxt = SqlTxt & "C16 varchar (255) Null,"
                SqlTxt = SqlTxt & "C17 double Null,"
                SqlTxt = SqlTxt & "C18 double Null,"
                SqlTxt = SqlTxt & "C19 double Null,"
                SqlTxt = SqlTxt & "C20 double Null)"
                sb.AppendLine(SqlTxt)
        End Select
        ' A single Create statement gives two pieces after the split, so the loop runs once.
        Dim mySplit() As String = sb.ToString.Split(Chr(13))
        For w_i = 0 To UBound(mySplit) - 1
            DB.objCmd.CommandText = mySplit(w_i)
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
    ''' Upgrade step that adds 24 columns to TBA001 (C76–C89 text, C90–C99 numeric), fills them, and
    ''' adds C15 to TBB014.
    ''' </summary>
    Private Sub Update10098(ByRef DB As ClassDB, ByVal bycNo As String)
        '105.02.22.01

        frmLogImage.TL.Text = "升級中" & "「" & bycNo & "」" & "，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SqlTxt As String
        Select Case PubDBType
            Case "MSSQL"
                ' This is the only step that clears sb before appending. Any leftover text from an
                ' earlier caller is therefore dropped rather than executed.
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C76 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C77 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C78 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C79 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C80 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C81 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C82 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C83 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C84 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C85 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C86 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C87 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C88 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C89 nvarchar(255) Null")

                ' The ten numeric columns are decimal(16,2) here and double in the other branch.
                sb.AppendLine("alter table TBA001 add C90 decimal(16,2) Null")
                sb.AppendLine("alter table TBA001 add C91 decimal(16,2) Null")
                sb.AppendLine("alter table TBA001 add C92 decimal(16,2) Null")
                sb.AppendLine("alter table TBA001 add C93 decimal(16,2) Null")
                sb.AppendLine("alter table TBA001 add C94 decimal(16,2) Null")
                sb.AppendLine("alter table TBA001 add C95 decimal(16,2) Null")
                sb.AppendLine("alter table TBA001 add C96 decimal(16,2) Null")
                sb.AppendLine("alter table TBA001 add C97 decimal(16,2) Null")
                sb.AppendLine("alter table TBA001 add C98 decimal(16,2) Null")
                sb.AppendLine("alter table TBA001 add C99 decimal(16,2) Null")

                ' One Update fills all 24 new columns at once: 14 text columns get 'B' and 10
                ' numeric ones get 0. It must come after all 24 ALTERs above.
                SqlTxt = "Update TBA001 Set C76='B',C77='B',C78='B',C79='B',C80='B',"
                SqlTxt = SqlTxt & "C81='B',C82='B',C83='B',C84='B',C85='B',"
                SqlTxt = SqlTxt & "C86='B',C87='B',C88='B',C89='B',C90=0,"
                SqlTxt = SqlTxt & "C91=0,C92=0,C93=0,C94=0,C95=0,"
                SqlTxt = SqlTxt & "C96=0,C97=0,C98=0,C99=0"
                sb.AppendLine(SqlTxt)

                ' TBB014 gets a single 40-char column, filled with 'B' right after it is added.
                sb.AppendLine("alter table TBB014 add C15 nvarchar(40) Null")
                sb.AppendLine("Update TBB014 Set C15='B'")
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C76 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C77 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C78 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C79 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C80 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C81 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C82 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C83 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C84 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C85 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C86 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C87 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C88 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C89 varchar(255) Null")

                sb.AppendLine("alter table TBA001 add C90 double Null")
                sb.AppendLine("alter table TBA001 add C91 double Null")
                sb.AppendLine("alter table TBA001 add C92 double Null")
                sb.AppendLine("alter table TBA001 add C93 double Null")
                sb.AppendLine("alter table TBA001 add C94 double Null")
                sb.AppendLine("alter table TBA001 add C95 double Null")
                sb.AppendLine("alter table TBA001 add C96 double Null")
                sb.AppendLine("alter table TBA001 add C97 double Null")
                sb.AppendLine("alter table TBA001 add C98 double Null")
                sb.AppendLine("alter table TBA001 add C99 double Null")

                SqlTxt = "Update TBA001 Set C76='B',C77='B',C78='B',C79='B',C80='B',"
                SqlTxt = SqlTxt & "C81='B',C82='B',C83='B',C84='B',C85='B',"
                SqlTxt = SqlTxt & "C86='B',C87='B',C88='B',C89='B',C90=0,"
                SqlTxt = SqlTxt & "C91=0,C92=0,C93=0,C94=0,C95=0,"
                SqlTxt = SqlTxt & "C96=0,C97=0,C98=0,C99=0"
                sb.AppendLine(SqlTxt)

                sb.AppendLine("alter table TBB014 add C15 varchar(40) Null")
                sb.AppendLine("Update TBB014 Set C15='B'")
        End Select
        ' 24 ALTERs + 1 Update on TBA001 + 2 statements on TBB014 make 27 statements, so there are
        ' 28 split pieces, and the loop runs 27.
        Dim mySplit() As String = sb.ToString.Split(Chr(13))
        For w_i = 0 To UBound(mySplit) - 1
            DB.objCmd.CommandText = mySplit(w_i)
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
    ''' Upgrade step that creates TBB010LF and TBB011LF, two tables with the same four-part key and
    ''' two nullable detail columns.
    ''' </summary>
    Private Sub Update10099(ByRef DB As ClassDB, ByVal bycNo As String)
        '105.03.03.01

        frmLogImage.TL.Text = "升級中" & "「" & bycNo & "」" & "，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SqlTxt As String
        Select Case PubDBType
            Case "MSSQL"
                ' A03 and A04 are int key parts. In both branches they are declared without a
                ' length, unlike the text key columns.
                SqlTxt = "Create Table TBB010LF"
                SqlTxt = SqlTxt & " (A01 nchar(12),"
                SqlTxt = SqlTxt & " A02 nchar(5) ,"
                SqlTxt = SqlTxt & " A03 int,"
                SqlTxt = SqlTxt & " A04 int,"
                SqlTxt = SqlTxt & " C01 nchar(3) Null,"
                SqlTxt = SqlTxt & " C02 nvarchar(50) Null,"
                SqlTxt = SqlTxt & " PRIMARY KEY (A01,A02,A03,A04))"
                sb.AppendLine(SqlTxt)
                SqlTxt = "Create Table TBB011LF"
                SqlTxt = SqlTxt & " (A01 nchar(12),"
                SqlTxt = SqlTxt & " A02 nchar(5) ,"
                SqlTxt = SqlTxt & " A03 int,"
                SqlTxt = SqlTxt & " A04 int,"
                ' The only difference from TBB010LF is C01's width: 15 characters here versus 3
                ' there.
                SqlTxt = SqlTxt & " C01 nchar(15) Null,"
                SqlTxt = SqlTxt & " C02 nvarchar(50) Null,"
                SqlTxt = SqlTxt & " PRIMARY KEY (A01,A02,A03,A04))"
                sb.AppendLine(SqlTxt)
            Case Else
                SqlTxt = "Create Table TBB010LF"
                SqlTxt = SqlTxt & " (A01 char(12),"
                SqlTxt = SqlTxt & " A02 char(5) ,"
                SqlTxt = SqlTxt & " A03 int,"
                SqlTxt = SqlTxt & " A04 int,"
                SqlTxt = SqlTxt & " C01 char(3) Null,"
                SqlTxt = SqlTxt & " C02 varchar(50) Null,"
                SqlTxt = SqlTxt & " PRIMARY KEY (A01,A02,A03,A04))"
                sb.AppendLine(SqlTxt)
                SqlTxt = "Create Table TBB011LF"
                SqlTxt = SqlTxt & " (A01 char(12),"
                SqlTxt = SqlTxt & " A02 char(5) ,"
                SqlTxt = SqlTxt & " A03 int,"
                SqlTxt = SqlTxt & " A04 int,"
                SqlTxt = SqlTxt & " C01 char(15) Null,"
                SqlTxt = SqlTxt & " C02 varchar(50) Null,"
                SqlTxt = SqlTxt & " PRIMARY KEY (A01,A02,A03,A04))"
                sb.AppendLine(SqlTxt)
        End Select
        ' Two Create statements give three pieces after the split, and the loop runs the first
        ' two.
        Dim mySplit() As String = sb.ToString.Split(Chr(13))
        For w_i = 0 To UBound(mySplit) - 1
            DB.objCmd.CommandText = mySplit(w_i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()

        ' This is the last step in this module. After it, PcnMinDBNo and TBA021.C06 both hold
        ' bycNo.
        PcnMinDBNo = bycNo

    End Sub

End Module
