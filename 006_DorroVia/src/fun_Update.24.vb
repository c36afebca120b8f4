' Applies a series of numbered database upgrade steps, each of which adds or alters tables and
' columns or fills in data, and then records its step number as the current level. Every step
' follows the same path. It shows a progress message, builds its SQL into the shared StringBuilder
' `sb`, and picks column types by `PubDBType`. It then splits the text into single statements,
' runs each through `DB.objCmd`, writes the step number into `TBA021.C06` and copies it to
' `PcnMinDBNo`. Some steps build on earlier ones, so they must run in ascending order: 10302
' rebuilds the tables created by 10294 and 10299, and 10309 alters the table created by 10308.
Partial Module fun_Update

    ''' <summary>
    ''' Creates table TBB111 with single key A01 and adds eleven columns, C16 through C26, to
    ''' TBA112. It then gives every existing row non-null starting values for the new columns.
    ''' Running it a second time would try to create the table and add the columns again, which the
    ''' database rejects.
    ''' </summary>
    Private Sub Update10294(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' The label reads "upgrading «step», please wait". Calling Refresh forces a repaint so the
        ' message appears before the blocking SQL below starts.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim B As String = ""
        Dim s1() As String
        ' `sb` is module-level and shared by every step, so each step clears it before use to
        ' avoid running leftover text from the previous step.
        sb.Clear()
        ' "MSSQL" selects SQL Server types (decimal, nvarchar). Any other value of PubDBType takes
        ' the Else branch, which uses double and varchar for the same columns.
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' The CREATE TABLE is assembled in pieces and appended as one line, so the split
                ' below hands it to the database as a single command.
                B = " Create Table TBB111"
                B &= " (A01 char (20),"
                B &= " C01 char(10) Null,"
                B &= " C02 char(12) Null,"
                B &= " C03 decimal (10,2) Null,"
                B &= " C04 nvarchar (255) Null,"
                B &= " C05 char (1) Null,"
                B &= " PRIMARY KEY (A01))"
                sb.AppendLine(B)
                ' A column added as null is NULL in every existing row until the Update at the end
                ' of this batch sets it.
                sb.AppendLine("ALTER TABLE TBA112 add C16 char(1) null")
                sb.AppendLine("ALTER TABLE TBA112 add C17 char(10) null")
                sb.AppendLine("ALTER TABLE TBA112 add C18 char(10) null")
                sb.AppendLine("ALTER TABLE TBA112 add C19 decimal(8,0) null")
                sb.AppendLine("ALTER TABLE TBA112 add C20 char(11) null")
                sb.AppendLine("ALTER TABLE TBA112 add C21 char(9) null")
                sb.AppendLine("ALTER TABLE TBA112 add C22 char(9) null")
                sb.AppendLine("ALTER TABLE TBA112 add C23 decimal(10,2) null")
                sb.AppendLine("ALTER TABLE TBA112 add C24 decimal(10,2) null")
                sb.AppendLine("ALTER TABLE TBA112 add C25 char(9) null")
                sb.AppendLine("ALTER TABLE TBA112 add C26 char(1) null")
                ' This has no WHERE clause, so every existing TBA112 row gets the same defaults:
                ' empty text, zero for the numeric columns, and 'A' for C26.
                sb.AppendLine("Update TBA112 Set C16='',C17='',C18='',C19=0,C20='',C21='',C22='',C23=0,C24=0,C25='',C26='A'")

            Case Else
                sb.Clear()
                B = " Create Table TBB111"
                B &= " (A01 char (20),"
                B &= " C01 char(10) Null,"
                B &= " C02 char(12) Null,"
                B &= " C03 double Null,"
                B &= " C04 varchar (255) Null,"
                B &= " C05 char (1) Null,"
                B &= " PRIMARY KEY (A01))"
                sb.AppendLine(B)
                sb.AppendLine("ALTER TABLE TBA112 add C16 char(1) null")
                sb.AppendLine("ALTER TABLE TBA112 add C17 char(10) null")
                sb.AppendLine("ALTER TABLE TBA112 add C18 char(10) null")
                sb.AppendLine("ALTER TABLE TBA112 add C19 double null")
                sb.AppendLine("ALTER TABLE TBA112 add C20 char(11) null")
                sb.AppendLine("ALTER TABLE TBA112 add C21 char(9) null")
                sb.AppendLine("ALTER TABLE TBA112 add C22 char(9) null")
                sb.AppendLine("ALTER TABLE TBA112 add C23 double null")
                sb.AppendLine("ALTER TABLE TBA112 add C24 double null")
                sb.AppendLine("ALTER TABLE TBA112 add C25 char(9) null")
                sb.AppendLine("ALTER TABLE TBA112 add C26 char(1) null")
                sb.AppendLine("Update TBA112 Set C16='',C17='',C18='',C19=0,C20='',C21='',C22='',C23=0,C24=0,C25='',C26='A'")

        End Select
        ' `CType(vbCrLf, Char)` keeps only the first character, the carriage return. AppendLine
        ' ends each line with CR-LF on Windows, so a two-line buffer "X\r\nY\r\n" splits into "X",
        ' "\nY" and "\n". Each later statement therefore starts with a line feed, which SQL treats
        ' as whitespace, and the final element is the leftover "\n".
        s1 = sb.ToString.Split(CType(vbCrLf, Char))
        ' Stopping at UBound − 1 skips that trailing "\n" piece. In this step there are 13
        ' appended lines, which split into 14 elements (UBound 13), so indexes 0 to 12 run all 13
        ' statements.
        For i As Integer = 0 To UBound(s1) - 1
            DB.objCmd.CommandText = s1(i)
            ' The statements run one by one in append order, so each CREATE or ALTER happens
            ' before any Update that uses its columns. There is no Try here, so a failing
            ' statement throws out of the Sub and skips the recording below.
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' This has no WHERE clause, so every row of TBA021 gets C06 set to the step number. It
        ' runs only after the whole batch above finished without an exception.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' Also keeps the shared in-memory copy of the level at this step, in line with the value
        ' just written to TBA021.
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Sets C76 to 'Y' on every row of TBB009L. Both branches issue the same statement because the
    ''' update uses no types that differ between databases.
    ''' </summary>
    Private Sub Update10297(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim B As String = ""
        Dim s1() As String
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                B = " Update TBB009L set C76='Y'"
                sb.AppendLine(B)
            Case Else
                sb.Clear()
                B = " Update TBB009L set C76='Y'"
                sb.AppendLine(B)
        End Select
        ' With one appended line the split gives two elements (UBound 1), so the loop runs index 0
        ' only, which is the single Update.
        s1 = sb.ToString.Split(CType(vbCrLf, Char))
        For i As Integer = 0 To UBound(s1) - 1
            DB.objCmd.CommandText = s1(i)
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
    ''' Inserts eight fixed rows into TBB204, keyed A01 = '12', '14', '15', '16', '27', '28', '29'
    ''' and '34', each with zeros and empty text. Both branches are identical.
    ''' </summary>
    Private Sub Update10298(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim B As String = ""
        Dim s1() As String
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                B = "insert into TBB204 (A01,C01,C02,C03) values('12',0,0,'') "
                sb.AppendLine(B)
                B = "insert into TBB204 (A01,C01,C02,C03) values('14',0,0,'') "
                sb.AppendLine(B)
                B = "insert into TBB204 (A01,C01,C02,C03) values('15',0,0,'') "
                sb.AppendLine(B)
                B = "insert into TBB204 (A01,C01,C02,C03) values('16',0,0,'') "
                sb.AppendLine(B)
                B = "insert into TBB204 (A01,C01,C02,C03) values('27',0,0,'') "
                sb.AppendLine(B)
                B = "insert into TBB204 (A01,C01,C02,C03) values('28',0,0,'') "
                sb.AppendLine(B)
                B = "insert into TBB204 (A01,C01,C02,C03) values('29',0,0,'') "
                sb.AppendLine(B)
                B = "insert into TBB204 (A01,C01,C02,C03) values('34',0,0,'') "
                sb.AppendLine(B)

            ' If any of these keys already exists in TBB204, that insert throws according to the
            ' table's own constraints. In that case the later inserts and the step recording do
            ' not run.
            Case Else
                sb.Clear()
                B = "insert into TBB204 (A01,C01,C02,C03) values('12',0,0,'') "
                sb.AppendLine(B)
                B = "insert into TBB204 (A01,C01,C02,C03) values('14',0,0,'') "
                sb.AppendLine(B)
                B = "insert into TBB204 (A01,C01,C02,C03) values('15',0,0,'') "
                sb.AppendLine(B)
                B = "insert into TBB204 (A01,C01,C02,C03) values('16',0,0,'') "
                sb.AppendLine(B)
                B = "insert into TBB204 (A01,C01,C02,C03) values('27',0,0,'') "
                sb.AppendLine(B)
                B = "insert into TBB204 (A01,C01,C02,C03) values('28',0,0,'') "
                sb.AppendLine(B)
                B = "insert into TBB204 (A01,C01,C02,C03) values('29',0,0,'') "
                sb.AppendLine(B)
                B = "insert into TBB204 (A01,C01,C02,C03) values('34',0,0,'') "
                sb.AppendLine(B)
        End Select
        s1 = sb.ToString.Split(CType(vbCrLf, Char))
        For i As Integer = 0 To UBound(s1) - 1
            DB.objCmd.CommandText = s1(i)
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
    ''' Creates table TBB112 with the same layout as TBB111 from step 10294, with single key A01.
    ''' Step 10302 later drops it and builds it again.
    ''' </summary>
    Private Sub Update10299(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim B As String = ""
        Dim s1() As String
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                B = " Create Table TBB112"
                B &= " (A01 char (20),"
                B &= " C01 char(10) Null,"
                B &= " C02 char(12) Null,"
                B &= " C03 decimal (10,2) Null,"
                B &= " C04 nvarchar (255) Null,"
                B &= " C05 char (1) Null,"
                B &= " PRIMARY KEY (A01))"
                sb.AppendLine(B)
            Case Else
                sb.Clear()
                B = " Create Table TBB112"
                B &= " (A01 char (20),"
                B &= " C01 char(10) Null,"
                B &= " C02 char(12) Null,"
                B &= " C03 double Null,"
                B &= " C04 varchar (255) Null,"
                B &= " C05 char (1) Null,"
                B &= " PRIMARY KEY (A01))"
                sb.AppendLine(B)
        End Select
        s1 = sb.ToString.Split(CType(vbCrLf, Char))
        For i As Integer = 0 To UBound(s1) - 1
            DB.objCmd.CommandText = s1(i)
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
    ''' Changes column C53 of TBB009 to char(20) and allows nulls. The same ALTER COLUMN text is
    ''' sent for every database type.
    ''' </summary>
    Private Sub Update10300(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim B As String = ""
        Dim s1() As String
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                B = " ALTER TABLE TBB009 ALTER COLUMN C53 char(20) Null"
                sb.AppendLine(B)
            Case Else
                sb.Clear()
                B = " ALTER TABLE TBB009 ALTER COLUMN C53 char(20) Null"
                sb.AppendLine(B)
        End Select
        s1 = sb.ToString.Split(CType(vbCrLf, Char))
        For i As Integer = 0 To UBound(s1) - 1
            DB.objCmd.CommandText = s1(i)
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
    ''' Applies the same C53 change as step 10300 to the three related tables TBB009T, TBB009R and
    ''' TBB009D, one statement each.
    ''' </summary>
    Private Sub Update10301(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim B As String = ""
        Dim s1() As String
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                B = " ALTER TABLE TBB009T ALTER COLUMN C53 char(20) Null"
                sb.AppendLine(B)
                B = " ALTER TABLE TBB009R ALTER COLUMN C53 char(20) Null"
                sb.AppendLine(B)
                B = " ALTER TABLE TBB009D ALTER COLUMN C53 char(20) Null"
                sb.AppendLine(B)
            Case Else
                sb.Clear()
                B = " ALTER TABLE TBB009T ALTER COLUMN C53 char(20) Null"
                sb.AppendLine(B)
                B = " ALTER TABLE TBB009R ALTER COLUMN C53 char(20) Null"
                sb.AppendLine(B)
                B = " ALTER TABLE TBB009D ALTER COLUMN C53 char(20) Null"
                sb.AppendLine(B)
        End Select
        s1 = sb.ToString.Split(CType(vbCrLf, Char))
        For i As Integer = 0 To UBound(s1) - 1
            DB.objCmd.CommandText = s1(i)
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
    ''' Replaces TBB112 and TBB111 with new versions that add column A02 and use the composite key
    ''' (A01, A02). Dropping the tables discards any rows they held.
    ''' </summary>
    Private Sub Update10302(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim B As String = ""
        Dim s1() As String
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' The drops come before the creates in the same batch. Otherwise a CREATE would
                ' fail because a table with that name would still exist.
                B = " Drop Table TBB112"
                sb.AppendLine(B)
                B = " Drop Table TBB111"
                sb.AppendLine(B)
                ' A02 is part of the new key, so the same A01 can now appear once for each
                ' different A02 value.
                B = " Create Table TBB112"
                B &= " (A01 char (20),"
                B &= " A02 char(12) ,"
                B &= " C01 char(10) Null,"
                B &= " C02 char(12) Null,"
                B &= " C03 decimal (10,2) Null,"
                B &= " C04 nvarchar (255) Null,"
                B &= " C05 char (1) Null,"
                B &= " PRIMARY KEY (A01,A02))"
                sb.AppendLine(B)
                B = " Create Table TBB111"
                B &= " (A01 char (20),"
                B &= " A02 char(12) ,"
                B &= " C01 char(10) Null,"
                B &= " C02 char(12) Null,"
                B &= " C03 decimal (10,2) Null,"
                B &= " C04 nvarchar (255) Null,"
                B &= " C05 char (1) Null,"
                B &= " PRIMARY KEY (A01,A02))"
                sb.AppendLine(B)
            ' Same layout as the MSSQL branch, but C03 is double instead of decimal(10,2) and C04
            ' is varchar instead of nvarchar.
            Case Else
                sb.Clear()
                B = " Drop Table TBB112"
                sb.AppendLine(B)
                B = " Drop Table TBB111"
                sb.AppendLine(B)
                B = " Create Table TBB112"
                B &= " (A01 char (20),"
                B &= " A02 char(12) ,"
                B &= " C01 char(10) Null,"
                B &= " C02 char(12) Null,"
                B &= " C03 double Null,"
                B &= " C04 varchar (255) Null,"
                B &= " C05 char (1) Null,"
                B &= " PRIMARY KEY (A01,A02))"
                sb.AppendLine(B)
                B = " Create Table TBB111"
                B &= " (A01 char (20),"
                B &= " A02 char(12) ,"
                B &= " C01 char(10) Null,"
                B &= " C02 char(12) Null,"
                B &= " C03 double Null,"
                B &= " C04 varchar (255) Null,"
                B &= " C05 char (1) Null,"
                B &= " PRIMARY KEY (A01,A02))"
                sb.AppendLine(B)
        End Select
        s1 = sb.ToString.Split(CType(vbCrLf, Char))
        For i As Integer = 0 To UBound(s1) - 1
            DB.objCmd.CommandText = s1(i)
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
    ''' Adds ten text columns, C221 through C230, to TBA001WH, nvarchar(255) on SQL Server and
    ''' varchar(255) otherwise. The batch ends with an Update that sets all ten to empty text.
    ''' </summary>
    Private Sub Update10303(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim B As String = ""
        Dim s1() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBA001WH add C221 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C222 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C223 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C224 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C225 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C226 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C227 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C228 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C229 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C230 nvarchar(255) Null")
                ' The Update is split across two string pieces but appended as one line, so it
                ' still runs as a single statement.
                B = "Update TBA001WH set C221='',C222='',C223='',C224='',C225='',C226='',C227='',C228='',"
                B &= "C229='',C230=''"
                sb.AppendLine(B)
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA001WH add C221 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C222 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C223 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C224 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C225 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C226 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C227 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C228 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C229 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C230 varchar(255) Null")
                B = "Update TBA001WH set C221='',C222='',C223='',C224='',C225='',C226='',C227='',C228='',"
                B &= "C229='',C230=''"
                sb.AppendLine(B)
        End Select
        s1 = sb.ToString.Split(CType(vbCrLf, Char))
        For i As Integer = 0 To UBound(s1) - 1
            DB.objCmd.CommandText = s1(i)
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
    ''' Adds C11, C12 and C13 to TBB015. It then seeds C11 with each row's existing C05 value, C12
    ''' with zero and C13 with empty text, all in one Update.
    ''' </summary>
    Private Sub Update10304(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim s1() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBB015 add C11 decimal (16,2) Null")
                sb.AppendLine("alter table TBB015 add C12 decimal (16,2) Null")
                sb.AppendLine("alter table TBB015 add C13 nvarchar (255)")
                ' This Update comes after the three ALTERs in the same batch because it refers to
                ' the columns they create. The assignment C11=C05 copies the value row by row.
                sb.AppendLine("Update TBB015 Set C11=C05,C12=0,C13=''")
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBB015 add C11 double Null")
                sb.AppendLine("alter table TBB015 add C12 double Null")
                sb.AppendLine("alter table TBB015 add C13 varchar (255)")
                sb.AppendLine("Update TBB015 Set C11=C05,C12=0,C13=''")
        End Select
        s1 = sb.ToString.Split(CType(vbCrLf, Char))
        For i As Integer = 0 To UBound(s1) - 1
            DB.objCmd.CommandText = s1(i)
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
    ''' Sets code values in C46/C47 on the TBB009 family of tables and aligns C38 with C37, then
    ''' marks TBA001.C60 as 'B'. If C60 already reads 'B', the data changes are skipped, but the
    ''' step number is still recorded.
    ''' </summary>
    Private Sub Update10305(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim B As String = ""
        Dim s1() As String
        ' This read goes through Fun_GetData on `AdoConn1`, not through the `DB` command used for
        ' the updates. The result is trimmed before it is compared, so padding in the stored char
        ' value does not matter.
        B = " Select C60 from TBA001"
        Dim pVersion As String
        pVersion = Fun_GetData(AdoConn1, B, False).Trim
        ' The jump lands on `lab11`, past both the build and the execute loop, so only the TBA021
        ' recording and PcnMinDBNo assignment run.
        If pVersion = "B" Then GoTo lab11

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' The two statements per table run in order. A row with both C13 and C12 non-zero
                ' first gets '00001' and is then overwritten with '00002'. Rows where both are
                ' zero keep their current C46.
                sb.AppendLine("Update TBB009 Set C46='00001' where C13 <> 0")
                sb.AppendLine("Update TBB009 Set C46='00002' where C12 <> 0")
                sb.AppendLine("Update TBB009R Set C46='00001' where C13 <> 0")
                sb.AppendLine("Update TBB009R Set C46='00002' where C12 <> 0")
                sb.AppendLine("Update TBB009T Set C46='00001' where C13 <> 0")
                sb.AppendLine("Update TBB009T Set C46='00002' where C12 <> 0")
                sb.AppendLine("Update TBB009D Set C46='00001' where C13 <> 0")
                sb.AppendLine("Update TBB009D Set C46='00002' where C12 <> 0")
                ' TBB009L receives the same two rules, but writes them into C47 instead of C46.
                sb.AppendLine("Update TBB009L Set C47='00001' where C13 <> 0")
                sb.AppendLine("Update TBB009L Set C47='00002' where C12 <> 0")
                ' Only TBB009 and TBB009R get the C38 = C37 copy. The WHERE clause limits the
                ' update to rows whose two values differ.
                sb.AppendLine("Update TBB009 Set C38=C37 where C38<>C37")
                sb.AppendLine("Update TBB009R Set C38=C37 where C38<>C37")
                sb.AppendLine("Update TBA001WH Set C216='00001' ")
                ' This runs last in the batch. A later run sees 'B' at the check above and skips
                ' the batch, but only if every earlier statement succeeded.
                sb.AppendLine("Update TBA001 Set C60='B' ")
            Case Else
                sb.Clear()
                sb.AppendLine("Update TBB009 Set C46='00001' where C13 <> 0")
                sb.AppendLine("Update TBB009 Set C46='00002' where C12 <> 0")
                sb.AppendLine("Update TBB009R Set C46='00001' where C13 <> 0")
                sb.AppendLine("Update TBB009R Set C46='00002' where C12 <> 0")
                sb.AppendLine("Update TBB009T Set C46='00001' where C13 <> 0")
                sb.AppendLine("Update TBB009T Set C46='00002' where C12 <> 0")
                sb.AppendLine("Update TBB009D Set C46='00001' where C13 <> 0")
                sb.AppendLine("Update TBB009D Set C46='00002' where C12 <> 0")
                sb.AppendLine("Update TBB009L Set C47='00001' where C13 <> 0")
                sb.AppendLine("Update TBB009L Set C47='00002' where C12 <> 0")
                sb.AppendLine("Update TBB009 Set C38=C37 where C38<>C37")
                sb.AppendLine("Update TBB009R Set C38=C37 where C38<>C37")
                sb.AppendLine("Update TBA001WH Set C216='00001' ")
                sb.AppendLine("Update TBA001 Set C60='B' ")
        End Select
        s1 = sb.ToString.Split(CType(vbCrLf, Char))
        For i As Integer = 0 To UBound(s1) - 1
            DB.objCmd.CommandText = s1(i)
            DB.objCmd.ExecuteNonQuery()
        Next
' Both the normal path and the skip path reach this point, so the level is stamped in either case.
lab11:
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Creates table TBA115 with a three-character key A01, and adds C58, C59 and C60 to TBA011
    ''' with starting values '', 'N' and 'N' for all existing rows.
    ''' </summary>
    Private Sub Update10308(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim B As String = ""
        Dim s1() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                B = "  Create Table TBA115"
                B &= " (A01 char (3),"
                B &= " C01 nvarchar (200) Null,"
                B &= " C02 nvarchar (255) Null,"
                B &= " C03 nvarchar (255) Null,"
                ' C04 and C05 start as decimal(16,2) on SQL Server. Step 10309 then changes C04 to
                ' int.
                B &= " C04 decimal (16,2) Null,"
                B &= " C05 decimal (16,2) Null,"
                B &= " C06 char (1) Null,"
                B &= " C07 char (1) Null,"
                B &= " PRIMARY KEY  (A01))"
                sb.AppendLine(B)
                sb.AppendLine("ALTER TABLE TBA011 add C58 char(3) null")
                sb.AppendLine("ALTER TABLE TBA011 add C59 char(1) null")
                sb.AppendLine("ALTER TABLE TBA011 add C60 char(1) null")
                ' Without this Update, existing TBA011 rows would keep NULL in the three new
                ' columns.
                sb.AppendLine("Update TBA011 Set C58='',C59='N',C60='N'")
            Case Else
                sb.Clear()
                B = "  Create Table TBA115"
                B &= " (A01 char (3),"
                B &= " C01 varchar (200) Null,"
                B &= " C02 varchar (255) Null,"
                B &= " C03 varchar (255) Null,"
                B &= " C04 double Null,"
                B &= " C05 double Null,"
                B &= " C06 char (1) Null,"
                B &= " C07 char (1) Null,"
                B &= " PRIMARY KEY  (A01))"
                sb.AppendLine(B)
                sb.AppendLine("ALTER TABLE TBA011 add C58 char(3) null")
                sb.AppendLine("ALTER TABLE TBA011 add C59 char(1) null")
                sb.AppendLine("ALTER TABLE TBA011 add C60 char(1) null")
                sb.AppendLine("Update TBA011 Set C58='',C59='N',C60='N'")
        End Select
        s1 = sb.ToString.Split(CType(vbCrLf, Char))
        For i As Integer = 0 To UBound(s1) - 1
            DB.objCmd.CommandText = s1(i)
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
    ''' Changes TBA115.C04 to int and allows nulls. The table must already exist from step 10308,
    ''' and both branches send the same statement.
    ''' </summary>
    Private Sub Update10309(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim s1() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBA115 ALTER COLUMN C04 int Null")
            Case Else
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBA115 ALTER COLUMN C04 int Null")
        End Select
        s1 = sb.ToString.Split(CType(vbCrLf, Char))
        For i As Integer = 0 To UBound(s1) - 1
            DB.objCmd.CommandText = s1(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

End Module
