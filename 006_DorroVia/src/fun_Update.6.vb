' Upgrade steps that move the database forward one version at a time, each named after the version
' it produces. Every step shows a progress message on frmLogImage, runs its ALTER, CREATE, UPDATE
' and INSERT commands through DB.objCmd, then writes the new number into TBA021.C06 and
' PcnMinDBNo. SQL text is built in the shared StringBuilder sb, which each step clears before
' reuse and leaves empty on exit. Where column types differ by engine, the steps branch on
' PubDBType: nchar, nvarchar and decimal for MSSQL, and char, varchar, double or note otherwise.
' Steps must run in ascending order, because Update10037 alters TBB009R, which Update10035
' creates.
Imports System.Text
Imports EZTSlogic

Partial Module fun_Update

#Region "FUN UDATE"
    ''' <summary>
    ''' For ACCESS only, turns a long set of numeric columns across TBA and TBB tables into nullable
    ''' double. For MSSQL the step only records the new version. bycNo appears only in the progress
    ''' text.
    ''' </summary>
    Private Sub Update10027(ByRef DB As ClassDB, ByVal bycNo As String)
        ' Refresh redraws the label at once, so the message shows before the commands below keep
        ' the UI thread busy.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Select Case PubDBType
            Case "ACCESS"
                ' After the split, Stemp holds one statement per element.
                Dim Stemp() As String
                ' sb is module-level state shared by every step, so it is cleared here to drop any
                ' text another step left behind.
                sb.Clear()
                ' AppendLine puts each statement on its own line, so the text can be split back
                ' into single statements and sent one per command instead of as one batch.
                sb.AppendLine(" ALTER TABLE TBA004 ALTER COLUMN C21 double null")
                sb.AppendLine(" ALTER TABLE TBA004 ALTER COLUMN C22 double null")
                sb.AppendLine(" ALTER TABLE TBA004 ALTER COLUMN C23 double null")
                sb.AppendLine(" ALTER TABLE TBA004 ALTER COLUMN C24 double null")
                sb.AppendLine(" ALTER TABLE TBA004 ALTER COLUMN C26 double null")
                sb.AppendLine(" ALTER TABLE TBA004 ALTER COLUMN C27 double null")
                sb.AppendLine(" ALTER TABLE TBA004 ALTER COLUMN C29 double null")
                sb.AppendLine(" ALTER TABLE TBA007 ALTER COLUMN C12 double null")
                sb.AppendLine(" ALTER TABLE TBA011 ALTER COLUMN C05 double null")
                sb.AppendLine(" ALTER TABLE TBA011 ALTER COLUMN C06 double null")
                sb.AppendLine(" ALTER TABLE TBA011 ALTER COLUMN C09 double null")
                sb.AppendLine(" ALTER TABLE TBA011 ALTER COLUMN C10 double null")
                sb.AppendLine(" ALTER TABLE TBA012 ALTER COLUMN C02 double null")
                sb.AppendLine(" ALTER TABLE TBA015 ALTER COLUMN C02 double null")
                sb.AppendLine(" ALTER TABLE TBA015 ALTER COLUMN C21 double null")
                sb.AppendLine(" ALTER TABLE TBA015 ALTER COLUMN C22 double null")
                sb.AppendLine(" ALTER TABLE TBA015 ALTER COLUMN C23 double null")
                sb.AppendLine(" ALTER TABLE TBA015 ALTER COLUMN C24 double null")
                sb.AppendLine(" ALTER TABLE TBA037 ALTER COLUMN C35 double null")
                sb.AppendLine(" ALTER TABLE TBB144 ALTER COLUMN C02 double null")
                sb.AppendLine(" ALTER TABLE TBA151 ALTER COLUMN C04 double null")
                sb.AppendLine(" ALTER TABLE TBA153 ALTER COLUMN C01 double null")
                sb.AppendLine(" ALTER TABLE TBB009 ALTER COLUMN C10 double null")
                sb.AppendLine(" ALTER TABLE TBB009 ALTER COLUMN C11 double null")
                sb.AppendLine(" ALTER TABLE TBB009 ALTER COLUMN C12 double null")
                sb.AppendLine(" ALTER TABLE TBB009 ALTER COLUMN C13 double null")
                sb.AppendLine(" ALTER TABLE TBB009 ALTER COLUMN C14 double null")
                sb.AppendLine(" ALTER TABLE TBB009 ALTER COLUMN C15 double null")
                sb.AppendLine(" ALTER TABLE TBB009 ALTER COLUMN C25 double null")
                sb.AppendLine(" ALTER TABLE TBB009 ALTER COLUMN C26 double null")
                sb.AppendLine(" ALTER TABLE TBB009 ALTER COLUMN C30 double null")
                sb.AppendLine(" ALTER TABLE TBB010 ALTER COLUMN C02 double null")
                sb.AppendLine(" ALTER TABLE TBB010 ALTER COLUMN C03 double null")
                sb.AppendLine(" ALTER TABLE TBB010 ALTER COLUMN C07 double null")
                sb.AppendLine(" ALTER TABLE TBB011 ALTER COLUMN C02 double null")
                sb.AppendLine(" ALTER TABLE TBB011 ALTER COLUMN C03 double null")
                sb.AppendLine(" ALTER TABLE TBB011 ALTER COLUMN C04 double null")
                sb.AppendLine(" ALTER TABLE TBB011 ALTER COLUMN C06 double null")
                sb.AppendLine(" ALTER TABLE TBB147 ALTER COLUMN C03 double null")
                sb.AppendLine(" ALTER TABLE TBB147 ALTER COLUMN C04 double null")
                sb.AppendLine(" ALTER TABLE TBB146 ALTER COLUMN C04 double null")
                sb.AppendLine(" ALTER TABLE TBB146 ALTER COLUMN C05 double null")
                sb.AppendLine(" ALTER TABLE TBB148 ALTER COLUMN C08 double null")
                sb.AppendLine(" ALTER TABLE TBB148 ALTER COLUMN C09 double null")
                sb.AppendLine(" ALTER TABLE TBB012 ALTER COLUMN C03 double null")
                sb.AppendLine(" ALTER TABLE TBB012 ALTER COLUMN C04 double null")
                sb.AppendLine(" ALTER TABLE TBB013 ALTER COLUMN C03 double null")
                sb.AppendLine(" ALTER TABLE TBB005 ALTER COLUMN C01 double null")
                sb.AppendLine(" ALTER TABLE TBB006 ALTER COLUMN C10 double null")
                sb.AppendLine(" ALTER TABLE TBB007 ALTER COLUMN C02 double null")
                sb.AppendLine(" ALTER TABLE TBB007 ALTER COLUMN C03 double null")
                sb.AppendLine(" ALTER TABLE TBB007 ALTER COLUMN C04 double null")
                sb.AppendLine(" ALTER TABLE TBB008 ALTER COLUMN C01 double null")
                sb.AppendLine(" ALTER TABLE TBB008 ALTER COLUMN C02 double null")
                sb.AppendLine(" ALTER TABLE TBB008 ALTER COLUMN C03 double null")
                sb.AppendLine(" ALTER TABLE TBB008 ALTER COLUMN C04 double null")
                sb.AppendLine(" ALTER TABLE TBB008 ALTER COLUMN C05 double null")
                sb.AppendLine(" ALTER TABLE TBB008 ALTER COLUMN C06 double null")
                sb.AppendLine(" ALTER TABLE TBB014 ALTER COLUMN C04 double null")
                sb.AppendLine(" ALTER TABLE TBB014 ALTER COLUMN C05 double null")
                sb.AppendLine(" ALTER TABLE TBB015 ALTER COLUMN C03 double null")
                sb.AppendLine(" ALTER TABLE TBB015 ALTER COLUMN C04 double null")
                sb.AppendLine(" ALTER TABLE TBB015 ALTER COLUMN C05 double null")
                sb.AppendLine(" ALTER TABLE TBB015 ALTER COLUMN C06 double null")
                sb.AppendLine(" ALTER TABLE TBB015 ALTER COLUMN C07 double null")
                sb.AppendLine(" ALTER TABLE TBB016 ALTER COLUMN C03 double null")
                sb.AppendLine(" ALTER TABLE TBB016 ALTER COLUMN C04 double null")
                sb.AppendLine(" ALTER TABLE TBB017 ALTER COLUMN C03 double null")
                sb.AppendLine(" ALTER TABLE TBB017 ALTER COLUMN C04 double null")
                sb.AppendLine(" ALTER TABLE TBB017 ALTER COLUMN C05 double null")
                sb.AppendLine(" ALTER TABLE TBB017 ALTER COLUMN C06 double null")
                sb.AppendLine(" ALTER TABLE TBB018 ALTER COLUMN C03 double null")
                sb.AppendLine(" ALTER TABLE TBB019 ALTER COLUMN C04 double null")
                sb.AppendLine(" ALTER TABLE TBB019 ALTER COLUMN C05 double null")
                sb.AppendLine(" ALTER TABLE TBB019 ALTER COLUMN C06 double null")
                sb.AppendLine(" ALTER TABLE TBB020 ALTER COLUMN C03 double null")
                sb.AppendLine(" ALTER TABLE TBB021 ALTER COLUMN C04 double null")
                sb.AppendLine(" ALTER TABLE TBB021 ALTER COLUMN C05 double null")
                sb.AppendLine(" ALTER TABLE TBB021 ALTER COLUMN C06 double null")
                ' Splitting at the line breaks that AppendLine added leaves one extra piece after
                ' the final break with no statement in it. The 79 statements here give 80 pieces,
                ' so the loop stops at UBound - 1.
                Stemp = sb.ToString.Split(vbCrLf)
                For i As Integer = 0 To UBound(Stemp) - 1
                    ' Each statement runs on its own. If one throws, the exception leaves the step
                    ' before the version stamp below, so TBA021.C06 keeps the older number.
                    DB.objCmd.CommandText = Stemp(i)
                    DB.objCmd.ExecuteNonQuery()
                Next
            ' MSSQL gets no column changes in this step. Any other PubDBType value matches neither
            ' case. Both fall through to the version stamp.
            Case "MSSQL"

        End Select
        sb.Clear()
        ' Writes the new version into C06 on every row of TBA021. It sits after the schema work,
        ' so it is reached only when every earlier command succeeded.
        sb.AppendLine(" Update TBA021 set C06='10027'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' Keeps the in-memory version equal to the value just stored in TBA021.C06.
        PcnMinDBNo = "10027"
    End Sub

    ''' <summary>
    ''' Adds three columns to TBA001 and two numeric columns to TBB014, gives TBA001's new columns
    ''' starting values, inserts four rows into TBA012, then records version 10028.
    ''' </summary>
    Private Sub Update10028(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        sb.Clear()
        ' Both engines accept char(1), so C19 needs no PubDBType branch, unlike C20 and C21 below.
        sb.AppendLine("alter table TBA001 add C19 char(1) Null")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        ' MSSQL gets decimal(10,2) and nchar(1). Every other type, ACCESS included, gets double
        ' and char(1).
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C20 decimal(10,2) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine("alter table TBA001 add C21 nchar(1) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()
            Case Else '不含 MSSQL
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C20 double Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine("alter table TBA001 add C21 char(1) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()
        End Select

        sb.Clear()
        ' Must follow all three ALTERs because it writes C19, C20 and C21 on every existing row,
        ' with no where clause.
        sb.AppendLine("Update TBA001 set C19='B',C20=0.05,C21='A'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()


        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' On MSSQL, C12 gets precision (16,2) and C13 gets (10,2). Elsewhere both are
                ' double.
                sb.AppendLine("alter table TBB014 add C12 decimal(16,2) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine("alter table TBB014 add C13 decimal(10,2) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBB014 add C12 double Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine("alter table TBB014 add C13 double Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()
        End Select

        sb.Clear()
        sb.AppendLine("Update TBA001 set C12=0,C13=0")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        ' C07 takes whatever string Cdays() returns, spliced inside the quotes. Every other value
        ' in the row is a literal.
        sb.AppendLine(" insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) values ('5202','進貨其他支出',0,'B','B','Y','C','" & Cdays() & "','B')")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        ' Same column layout as the 5202 row. Only the A01 code and the C01 text change across the
        ' 7400, 7401 and 7402 rows.
        sb.AppendLine(" insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) values ('7400','銷項稅額暫支',0,'B','B','Y','C','" & Cdays() & "','B')")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        sb.AppendLine(" insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) values ('7401','銷項稅額暫收',0,'B','B','Y','C','" & Cdays() & "','B')")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        sb.AppendLine(" insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) values ('7402','進銷稅額暫支',0,'B','B','Y','C','" & Cdays() & "','B')")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        ' The version is recorded only after all four inserts have run.
        sb.AppendLine(" Update TBA021 set C06='10028'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10028"
    End Sub

    ''' <summary>
    ''' Adds C31 and C32 to TBB009, C14 to TBB014 and C15 to C17 to TBA006, and creates table
    ''' TBA037OFF. It then gives the new columns starting values and records version 10029.
    ''' </summary>
    Private Sub Update10029(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBB009 add C31 decimal(16,2) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine("alter table TBB009 add C32 decimal(10,2) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine("alter table TBB014 add C14 decimal(16,2) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine("alter table TBA006 add C15 nchar(1) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine("alter table TBA006 add C16 decimal(10,2) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine("alter table TBA006 add C17 nchar(1) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                ' TBA037OFF's key combines A01, A02 and A03, so two rows may share any two of
                ' these but not all three. The CREATE has no existence check, so it expects the
                ' table to be absent.
                sb.Clear()
                sb.AppendLine("Create Table TBA037OFF")
                sb.AppendLine("(A01 nchar (1),")
                sb.AppendLine("A02 nvarchar (15) ,")
                sb.AppendLine("A03 nvarchar (1) ,")
                sb.AppendLine("C01 decimal(10,2) Null,")
                sb.AppendLine("primary key(A01,A02,A03))")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()
            ' Repeats the same columns and table as the MSSQL branch, using char, varchar and
            ' double in place of nchar, nvarchar and decimal.
            Case Else '不含 MSSQL
                sb.Clear()
                sb.AppendLine("alter table TBB009 add C31 double Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine("alter table TBB009 add C32 double Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine("alter table TBB014 add C14 double Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine("alter table TBA006 add C15 char(1) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine("alter table TBA006 add C16 double Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine("alter table TBA006 add C17 char(1) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine("Create Table TBA037OFF")
                sb.AppendLine("(A01 char (1),")
                sb.AppendLine("A02 varchar (15) ,")
                sb.AppendLine("A03 varchar (1) ,")
                sb.AppendLine("C01 double Null,")
                sb.AppendLine("primary key(A01,A02,A03))")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()
        End Select

        sb.Clear()
        ' These updates come after the Select because they need the columns either branch just
        ' added. They set every row, not only the null ones.
        sb.AppendLine("Update TBB009 set C31=0,C32=0")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        sb.AppendLine("Update TBB014 set C14=0")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        ' C16 starts at 0.05, the same starting value Update10028 gave TBA001.C20.
        sb.AppendLine("Update TBA006 set C15='B',C16=0.05,C17='B'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='10029'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10029"
    End Sub

    ''' <summary>
    ''' Fills null values in TBA011: 'B' for C30, C31 and C35, and 0 for C32 to C34. It then records
    ''' version 10030. The same SQL runs for every PubDBType.
    ''' </summary>
    Private Sub Update10030(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        sb.Clear()
        ' The "is null" filter leaves rows that already hold a value untouched, so a second run
        ' changes nothing.
        sb.AppendLine("Update TBA011 Set C30='B' where C30 is null")
        sb.AppendLine("Update TBA011 Set C31='B' where C31 is null")
        sb.AppendLine("Update TBA011 Set C32=0 where C32 is null")
        sb.AppendLine("Update TBA011 Set C33=0 where C33 is null")
        sb.AppendLine("Update TBA011 Set C34=0 where C34 is null")
        sb.AppendLine("Update TBA011 Set C35='B' where C35 is null")
        Dim stemp() As String
        ' Same split-and-loop as Update10027. Six statements give seven pieces, and the last one
        ' holds no statement, hence UBound - 1.
        stemp = sb.ToString.Split(vbCrLf)
        For i = 0 To UBound(stemp) - 1
            DB.objCmd.CommandText = stemp(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='10030'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10030"
    End Sub

    ''' <summary>
    ''' Adds column C22 to TBA001, sets it to 'A' on every row, passes "1040" to SubAddTBA003 with
    ''' the same connection, then records version 10032.
    ''' </summary>
    Private Sub Update10032(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        ' Only ACCESS and MSSQL add the column here. With no Case Else, any other PubDBType
        ' reaches the update below without it.
        Select Case PubDBType
            Case "ACCESS"
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C22 char(1) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C22 nchar(1) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()
        End Select
        sb.Clear()
        sb.AppendLine("Update TBA001 Set C22='A'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        ' Called after the column work and before the stamp, so if it throws, the stored version
        ' stays at its older value.
        SubAddTBA003(DB, "1040")

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='10032'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10032"
    End Sub

    ''' <summary>
    ''' Creates the tables TBB009R and TBB011R with the same column names on both engines but
    ''' engine-specific types, then records version 10035. No existing table is altered.
    ''' </summary>
    Private Sub Update10035(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        ' Cleared once before the Select because each branch appends its first CREATE straight
        ' into sb. The second CREATE in each branch clears again.
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                ' The key is A01 plus A02. C03 starts as a 20-character column here, and
                ' Update10037 later widens it.
                sb.AppendLine("Create Table TBB009R")
                sb.AppendLine("(A01 nchar (12) ,")
                sb.AppendLine("A02 nchar (5),")
                sb.AppendLine("C01 nchar (10) Null,")
                sb.AppendLine("C02 nchar (5) Null,")
                sb.AppendLine("C03 nvarchar (20) Null,")
                sb.AppendLine("C04 nchar (12) Null,")
                sb.AppendLine("C05 nchar (12) Null,")
                sb.AppendLine("C10 decimal (16,2) Null,")
                sb.AppendLine("C11 decimal (16,2) Null,")
                sb.AppendLine("C12 decimal (16,2) Null,")
                sb.AppendLine("C13 decimal (16,2) Null,")
                sb.AppendLine("C14 decimal (16,2) Null,")
                sb.AppendLine("C15 decimal (16,2) Null,")
                sb.AppendLine("C23 nvarchar (32) Null,")
                sb.AppendLine("C24 nchar (8) Null,")
                sb.AppendLine("C25 decimal (16,2) Null,")
                sb.AppendLine("C26 decimal (16,2) Null,")
                sb.AppendLine("C27 nchar (12) Null,")
                sb.AppendLine("C30 decimal (16,2) Null,")
                sb.AppendLine("C31 decimal (16,2) Null,")
                sb.AppendLine("C32 decimal (16,2) Null,")
                sb.AppendLine("C33 nchar (12) Null,")
                sb.AppendLine("primary key(A01,A02))")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                ' The key adds the int column A03 to A01 and A02, so rows sharing A01 and A02 are
                ' told apart by A03.
                sb.AppendLine(" Create Table TBB011R")
                sb.AppendLine("(A01 nchar (12),")
                sb.AppendLine("A02 nCHAR (5),")
                sb.AppendLine("A03 int,")
                sb.AppendLine("C01 nchar (15) Null,")
                sb.AppendLine("C02 decimal (16,2) Null,")
                sb.AppendLine("C03 decimal (16,2) Null,")
                sb.AppendLine("C04 decimal (16,2) Null,")
                sb.AppendLine("C05 nchar (12) Null,")
                sb.AppendLine("C06 decimal (16,2) Null,")
                sb.AppendLine("C07 nchar (20) Null,")
                sb.AppendLine("C08 nchar (1) Null,")
                sb.AppendLine("C10 nchar (3) Null,")
                sb.AppendLine("primary key(A01,A02,A03))")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()
            ' Mirrors the MSSQL tables, mapping nchar to char, nvarchar to varchar and
            ' decimal(16,2) to double.
            Case Else '不含 MSSQL
                sb.AppendLine("Create Table TBB009R")
                sb.AppendLine("(A01 char (12) ,")
                sb.AppendLine("A02 char (5),")
                sb.AppendLine("C01 char (10) Null,")
                sb.AppendLine("C02 char (5) Null,")
                sb.AppendLine("C03 varchar (20) Null,")
                sb.AppendLine("C04 char (12) Null,")
                sb.AppendLine("C05 char (12) Null,")
                sb.AppendLine("C10 double Null,")
                sb.AppendLine("C11 double Null,")
                sb.AppendLine("C12 double Null,")
                sb.AppendLine("C13 double Null,")
                sb.AppendLine("C14 double Null,")
                sb.AppendLine("C15 double Null,")
                sb.AppendLine("C23 varchar (32) Null,")
                sb.AppendLine("C24 char (8) Null,")
                sb.AppendLine("C25 double Null,")
                sb.AppendLine("C26 double Null,")
                sb.AppendLine("C27 char (12) Null,")
                sb.AppendLine("C30 double Null,")
                sb.AppendLine("C31 double Null,")
                sb.AppendLine("C32 double Null,")
                sb.AppendLine("C33 char (12) Null,")
                sb.AppendLine("primary key(A01,A02))")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine(" Create Table TBB011R")
                sb.AppendLine("(A01 char (12),")
                sb.AppendLine("A02 CHAR (5),")
                sb.AppendLine("A03 int,")
                sb.AppendLine("C01 char (15) Null,")
                sb.AppendLine("C02 double Null,")
                sb.AppendLine("C03 double Null,")
                sb.AppendLine("C04 double Null,")
                sb.AppendLine("C05 char (12) Null,")
                sb.AppendLine("C06 double Null,")
                sb.AppendLine("C07 char (20) Null,")
                sb.AppendLine("C08 char (1) Null,")
                sb.AppendLine("C10 char (3) Null,")
                sb.AppendLine("primary key(A01,A02,A03))")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()
        End Select

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='10035'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10035"
    End Sub

    ''' <summary>
    ''' Adds C33 and C34 to TBB009 as 12-character columns, sets both to 'B' on every row, passes
    ''' "1041" to SubAddTBA003, then records version 10036.
    ''' </summary>
    Private Sub Update10036(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        ' As in Update10032, only MSSQL and ACCESS are handled. Any other PubDBType skips the
        ' ALTERs and goes straight to the update.
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBB009 add C33 nchar(12) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()
                sb.Clear()
                sb.AppendLine("alter table TBB009 add C34 nchar(12) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()
            Case "ACCESS"
                sb.Clear()
                sb.AppendLine("alter table TBB009 add C33 char(12) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()
                sb.Clear()
                sb.AppendLine("alter table TBB009 add C34 char(12) Null")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()
        End Select

        sb.Clear()
        ' Runs only after both ALTERs, since it writes both new columns on every row.
        sb.AppendLine("Update TBB009 Set C33='B',C34='B'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        SubAddTBA003(DB, "1041")

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='10036'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10036"

    End Sub

    ''' <summary>
    ''' Widens C03 in TBB009 and TBB009R to long text, nvarchar(1000) on MSSQL and note elsewhere.
    ''' It then passes "1042" to SubAddTBA003 and records version 10037.
    ''' </summary>
    Private Sub Update10037(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim Stemp() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine(" ALTER TABLE TBB009 ALTER COLUMN C03 nvarchar(1000) null")
                ' TBB009R exists only once Update10035 has run, which is why the steps must run in
                ' ascending order. Before this, C03 there is nvarchar(20) or varchar(20).
                sb.AppendLine(" ALTER TABLE TBB009R ALTER COLUMN C03 nvarchar(1000) null")
            Case Else
                sb.Clear()
                ' note is Access SQL's long-text type, so C03 gets no fixed length on this branch.
                sb.AppendLine(" ALTER TABLE TBB009 ALTER COLUMN C03 note null")
                sb.AppendLine(" ALTER TABLE TBB009R ALTER COLUMN C03 note null")
        End Select
        ' Two statements give three pieces, so the loop runs indexes 0 and 1 only.
        Stemp = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(Stemp) - 1
            DB.objCmd.CommandText = Stemp(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        SubAddTBA003(DB, "1042")

        sb.Clear()
        ' Comes last, so the stored version moves to 10037 only when both ALTERs and the
        ' SubAddTBA003 call return without error.
        sb.AppendLine(" Update TBA021 set C06='10037'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' After this line PcnMinDBNo matches TBA021.C06 again, both holding 10037.
        PcnMinDBNo = "10037"
    End Sub
#End Region
End Module
