' Runs one database upgrade step per private Sub, each taking the target version number in bycNo
' and making schema and data changes for that version. Each step shows a progress message, then
' queues its statements as lines in the module's shared sb builder. The column types depend on
' PubDBType: nchar, nvarchar and decimal for "MSSQL", and char, varchar, double and note for any
' other value. The queued lines then run one at a time on DB.objCmd. Only after they all succeed
' does the step write bycNo into TBA021.C06 and copy it to PcnMinDBNo, so the stored version and
' the in-memory version move forward together. Later steps alter tables that earlier steps create,
' so the steps must run in ascending version order, and a step run a second time would hit CREATE
' TABLE or ADD on objects that already exist.
Imports System.Text
Imports EZTSlogic

Partial Module fun_Update
    ''' <summary>
    ''' Creates TBA011PrTyX, keyed by A01, and TBA011PrX, keyed by the composite (A01,A02,A03);
    ''' Update10110 later adds columns to TBA011PrTyX. The step appends to sb without clearing it
    ''' first, so it relies on sb being empty on entry, which each step's closing sb.Clear keeps
    ''' true.
    ''' </summary>
    Private Sub Update10105(ByRef DB As ClassDB, bycNo As String)

        ' The status text embeds bycNo, and Refresh forces an immediate repaint so the message is
        ' visible while the statements below run.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim SqlString As String
        ' Only the exact string "MSSQL" takes the first branch; every other PubDBType value gets
        ' the char/varchar/double variant of the same tables.
        Select Case PubDBType
            Case "MSSQL"
                SqlString = "Create Table TBA011PrTyX"
                SqlString &= " (A01 nchar (15) ,"
                SqlString &= " C01 nvarchar (100) Null,"
                SqlString &= " C02 decimal(16,2) Null,"
                SqlString &= " C03 decimal(16,2) Null,"
                SqlString &= " C04 decimal(16,2) Null"
                SqlString &= " PRIMARY KEY (A01)"
                SqlString &= " )"
                ' AppendLine ends each statement with a line break, so each statement becomes one
                ' line that the loop below runs as its own command. A line break inside SqlString
                ' would split a statement in two.
                sb.AppendLine(SqlString)


                SqlString = " Create Table TBA011PrX"
                SqlString &= " (A01 nchar (15) ,"
                SqlString &= " A02 nchar (20) ,"
                SqlString &= " A03 nchar (1) ,"
                SqlString &= " C01 decimal(16,2) Null,"
                SqlString &= " C02 nchar (1) Null,"
                SqlString &= " C03 nchar (1) Null,"
                SqlString &= " C04 decimal(16,2) Null"
                SqlString &= " PRIMARY KEY (A01,A02,A03)"
                SqlString &= " )"
                sb.AppendLine(SqlString)
            Case Else
                SqlString = "Create Table TBA011PrTyX"
                SqlString &= " (A01 char (15) ,"
                SqlString &= " C01 varchar (100) Null,"
                SqlString &= " C02 double Null,"
                SqlString &= " C03 double Null,"
                SqlString &= " C04 double Null,"
                SqlString &= " PRIMARY KEY (A01)"
                SqlString &= " )"
                sb.AppendLine(SqlString)


                SqlString = " Create Table TBA011PrX"
                SqlString &= " (A01 char (15) ,"
                SqlString &= " A02 char (20) ,"
                SqlString &= " A03 char (1) ,"
                SqlString &= " C01 double Null,"
                SqlString &= " C02 char (1) Null,"
                SqlString &= " C03 char (1) Null,"
                SqlString &= " C04 double Null,"
                SqlString &= " PRIMARY KEY (A01,A02,A03)"
                SqlString &= " )"
                sb.AppendLine(SqlString)

        End Select

        ' Splitting yields one element per queued statement plus a final element after the
        ' trailing line break, and the loop stops at UBound - 1 to skip that last element. Here
        ' two statements give UBound 2, so indexes 0 and 1 run.
        Dim bytstr As String() = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(bytstr) - 1
            ' Statements run in queue order. If ExecuteNonQuery throws, the rest are not run, the
            ' version stamp below is skipped, and sb keeps the queued text.
            DB.objCmd.CommandText = bytstr(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        ' This UPDATE has no WHERE, so every TBA021 row gets bycNo in C06; it runs only once all
        ' schema statements above have succeeded.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        ' Clearing sb again restores the empty builder that the next step assumes; PcnMinDBNo then
        ' mirrors the version just stored.
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub


    ''' <summary>
    ''' Creates TBINVOBOOK, TBINVO and TBINVOD. Update10113 and Update10118 add columns to TBINVO
    ''' and TBINVOD, so this step must run before them.
    ''' </summary>
    Private Sub Update10109(ByRef DB As ClassDB, bycNo As String)

        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim SqlString As String
        Select Case PubDBType
            Case "MSSQL"
                SqlString = "Create Table TBINVOBOOK"
                SqlString &= " (A01 nchar (15),"
                SqlString &= "C01 nchar (7) Null,"
                SqlString &= "C02 nchar (7) Null,"
                SqlString &= "C03 nchar (1) Null,"
                SqlString &= "C04 nvarchar (10) Null,"
                SqlString &= "C05 nvarchar (30) Null,"
                SqlString &= "C06 nvarchar (10) Null,"
                SqlString &= "C07 nvarchar (30) Null,"
                SqlString &= "C08 nchar (1) Null,"
                SqlString &= "C09 nchar (1) Null,"
                SqlString &= "C10 nchar (1) Null,"
                SqlString &= " PRIMARY KEY (A01))"
                sb.AppendLine(SqlString)


                SqlString = " Create Table TBINVO"
                SqlString &= " (A01 nchar (20),"
                SqlString &= "C01 nchar (10) Null,"
                SqlString &= "C02 nvarchar (100) Null,"
                SqlString &= "C03 nvarchar (50) Null,"
                SqlString &= "C04 nvarchar (10) Null,"
                SqlString &= "C05 nchar (1) Null,"
                SqlString &= "C06 DECIMAL (16,2) Null,"
                SqlString &= "C07 DECIMAL (16,2) Null,"
                SqlString &= "C08 nvarchar (500) Null,"
                SqlString &= "C09 nvarchar (500) Null,"
                SqlString &= "C10 nchar (1) Null,"
                SqlString &= "C11 nchar (1) Null,"
                SqlString &= "C12 nvarchar (50) Null,"
                SqlString &= "C13 nvarchar (255) Null,"
                SqlString &= " PRIMARY KEY  (A01))"
                sb.AppendLine(SqlString)

                ' TBINVOD.A01 has the same width as TBINVO.A01 (20), and together with the int A02
                ' it forms a composite key, so several TBINVOD rows can share one A01.
                SqlString = " Create Table TBINVOD"
                SqlString &= " (A01 nchar (20),"
                SqlString &= "A02 int,"
                SqlString &= "C01 nchar (1) Null,"
                SqlString &= "C02 nchar (20) Null,"
                SqlString &= "C03 nvarchar (200) Null,"
                SqlString &= "C04 DECIMAL (16,2) Null,"
                SqlString &= "C05 DECIMAL (16,2) Null,"
                SqlString &= "C06 nvarchar (500) Null,"
                SqlString &= "C07 nvarchar (50) Null,"
                SqlString &= "C08 nvarchar (50) Null,"
                SqlString &= "C09 nvarchar (255) Null,"
                SqlString &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(SqlString)
            ' In this branch, decimal(16,2) becomes double, and the widest text columns (TBINVO
            ' C08/C09, TBINVOD C06) use note where the MSSQL branch uses nvarchar(500).
            Case Else
                SqlString = "Create Table TBINVOBOOK"
                SqlString &= " (A01 char (15),"
                SqlString &= "C01 char (7) Null,"
                SqlString &= "C02 char (7) Null,"
                SqlString &= "C03 char (1) Null,"
                SqlString &= "C04 varchar (10) Null,"
                SqlString &= "C05 varchar (30) Null,"
                SqlString &= "C06 varchar (10) Null,"
                SqlString &= "C07 varchar (30) Null,"
                SqlString &= "C08 char (1) Null,"
                SqlString &= "C09 char (1) Null,"
                SqlString &= "C10 char (1) Null,"
                SqlString &= " PRIMARY KEY (A01))"
                sb.AppendLine(SqlString)

                SqlString = " Create Table TBINVO"
                SqlString &= " (A01 char (20),"
                SqlString &= "C01 char (10) Null,"
                SqlString &= "C02 varchar (100) Null,"
                SqlString &= "C03 varchar (50) Null,"
                SqlString &= "C04 varchar (10) Null,"
                SqlString &= "C05 char (1) Null,"
                SqlString &= "C06 double Null,"
                SqlString &= "C07 double Null,"
                SqlString &= "C08 note Null,"
                SqlString &= "C09 note Null,"
                SqlString &= "C10 char (1) Null,"
                SqlString &= "C11 char (1) Null,"
                SqlString &= "C12 varchar (50) Null,"
                SqlString &= "C13 varchar (255) Null,"
                SqlString &= " PRIMARY KEY  (A01))"
                sb.AppendLine(SqlString)

                SqlString = " Create Table TBINVOD"
                SqlString &= " (A01 char (20),"
                SqlString &= "A02 int,"
                SqlString &= "C01 char (1) Null,"
                SqlString &= "C02 char (20) Null,"
                SqlString &= "C03 varchar (200) Null,"
                SqlString &= "C04 double Null,"
                SqlString &= "C05 double Null,"
                SqlString &= "C06 note Null,"
                SqlString &= "C07 varchar (50) Null,"
                SqlString &= "C08 varchar (50) Null,"
                SqlString &= "C09 varchar (255) Null,"
                SqlString &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(SqlString)
        End Select

        ' Three CREATE statements are queued in either branch, so UBound is 3 and indexes 0 to 2
        ' run, in the order TBINVOBOOK, TBINVO, TBINVOD.
        Dim bytstr As String() = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(bytstr) - 1
            DB.objCmd.CommandText = bytstr(i)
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
    ''' Extends TBA011PrTyX, which Update10105 creates, with four nullable text columns C05 to C08
    ''' (50, 50, 150 and 255 characters wide).
    ''' </summary>
    Private Sub Update10110(ByRef DB As ClassDB, bycNo As String)

        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim SqlString As String
        Select Case PubDBType
            Case "MSSQL"
                SqlString = "alter table TBA011PrTyX add C05 nvarchar(50) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBA011PrTyX add C06 nvarchar(50) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBA011PrTyX add C07 nvarchar(150) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBA011PrTyX add C08 nvarchar(255) Null"
                sb.AppendLine(SqlString)
                ' Queued after the four ALTERs, so the columns exist when it runs; every existing
                ' row gets 'B' in all four columns instead of NULL.
                SqlString = "Update TBA011PrTyX Set C05='B',C06='B',C07='B',C08='B'"
                sb.AppendLine(SqlString)
            Case Else
                SqlString = "alter table TBA011PrTyX add C05 varchar(50) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBA011PrTyX add C06 varchar(50) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBA011PrTyX add C07 varchar(150) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBA011PrTyX add C08 varchar(255) Null"
                sb.AppendLine(SqlString)
                SqlString = "Update TBA011PrTyX Set C05='B',C06='B',C07='B',C08='B'"
                sb.AppendLine(SqlString)
        End Select

        ' Five statements give UBound 5, so indexes 0 to 4 run: the four ALTERs, then the UPDATE.
        Dim bytstr As String() = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(bytstr) - 1
            DB.objCmd.CommandText = bytstr(i)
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
    ''' Adds three numeric columns to TBINVO (C14 to C16) and three to TBINVOD (C10 to C12), both
    ''' tables from Update10109, and sets all six to 0 on existing rows.
    ''' </summary>
    Private Sub Update10113(ByRef DB As ClassDB, bycNo As String)

        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim SqlString As String
        Select Case PubDBType
            Case "MSSQL"
                SqlString = "alter table TBINVO add C14 DECIMAL (16,2) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBINVO add C15 DECIMAL (16,2) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBINVO add C16 DECIMAL (16,2) Null"
                sb.AppendLine(SqlString)
                ' Each table's UPDATE follows its own three ALTERs. Moving it earlier would name
                ' columns that do not exist yet, and the step would stop with an exception before
                ' the version stamp.
                SqlString = "Update TBINVO Set C14=0,C15=0,C16=0"
                sb.AppendLine(SqlString)

                SqlString = "alter table TBINVOD add C10 DECIMAL (16,2) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBINVOD add C11 DECIMAL (16,2) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBINVOD add C12 DECIMAL (16,2) Null"
                sb.AppendLine(SqlString)
                SqlString = "Update TBINVOD Set C10=0,C11=0,C12=0"
                sb.AppendLine(SqlString)
            Case Else
                SqlString = "alter table TBINVO add C14 double Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBINVO add C15 double Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBINVO add C16 double Null"
                sb.AppendLine(SqlString)
                SqlString = "Update TBINVO Set C14=0,C15=0,C16=0"
                sb.AppendLine(SqlString)

                SqlString = "alter table TBINVOD add C10 double Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBINVOD add C11 double Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBINVOD add C12 double Null"
                sb.AppendLine(SqlString)
                SqlString = "Update TBINVOD Set C10=0,C11=0,C12=0"
                sb.AppendLine(SqlString)
        End Select

        ' Eight statements are queued in either branch, so UBound is 8 and indexes 0 to 7 run.
        Dim bytstr As String() = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(bytstr) - 1
            DB.objCmd.CommandText = bytstr(i)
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
    ''' Adds C46 (10 characters) and C47 (255 characters) to TBA037 and sets both to 'B' on existing
    ''' rows; TBA037 must already exist when this step runs.
    ''' </summary>
    Private Sub Update10114(ByRef DB As ClassDB, bycNo As String)

        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim SqlString As String
        Select Case PubDBType
            Case "MSSQL"
                SqlString = "alter table TBA037 add C46 nvarchar(10) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBA037 add C47 nvarchar(255) Null"
                sb.AppendLine(SqlString)

                SqlString = "Update TBA037 Set C46='B',C47='B'"
                sb.AppendLine(SqlString)
            Case Else

                SqlString = "alter table TBA037 add C46 varchar(10) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBA037 add C47 varchar(255) Null"
                sb.AppendLine(SqlString)

                SqlString = "Update TBA037 Set C46='B',C47='B'"
                sb.AppendLine(SqlString)
        End Select

        ' Three statements give UBound 3, so indexes 0 to 2 run.
        Dim bytstr As String() = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(bytstr) - 1
            DB.objCmd.CommandText = bytstr(i)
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
    ''' Adds C37 and C38 to TBB009 and derives C37 from existing data, creates TBA100, TBA101 and
    ''' TBB100 to TBB105, and inserts a TBA012 row keyed '4A91'. C37 starts as C12+C13 and is then
    ''' reduced by C46 from the TBB009L row whose A01 equals the TBB009 row's C33, when that C46 is
    ''' nonzero. MSSQL reaches this in one joined UPDATE; other engines get one generated UPDATE per
    ''' matching row.
    ''' </summary>
    Private Sub Update10115(ByRef DB As ClassDB, bycNo As String)

        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SqlString As String
        Select Case PubDBType
            Case "MSSQL"
                SqlString = "alter table TBB009 add C37 decimal(16,2) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBB009 add C38 decimal(16,2) Null"
                sb.AppendLine(SqlString)
                ' Sets C38 to 0 and C37 to C12+C13; this must come before the subtraction queued
                ' further down, which reads C37. Example: C12=100 and C13=20 give C37=120 here.
                ' Under standard SQL arithmetic, a NULL in C12 or C13 makes C37 NULL, and the
                ' later subtraction keeps it NULL.
                SqlString = "Update TBB009 Set C38=0,C37=C12+C13"
                sb.AppendLine(SqlString)
                SqlString = " Create Table TBA100"
                SqlString &= " (A01 nchar (10 ),"
                SqlString &= " C01 nvarchar (60) Null,"
                SqlString &= " C02 nvarchar (20) Null,"
                SqlString &= " C03 nvarchar (100) Null,"
                SqlString &= " C04 nvarchar (255) Null,"
                SqlString &= " C05 nchar (10) Null,"
                SqlString &= " C06 nchar (10) Null,"
                SqlString &= " PRIMARY KEY  (A01))"
                sb.AppendLine(SqlString)
                SqlString = " Create Table TBA101"
                SqlString &= " (A01 nchar (10 ),"
                SqlString &= " A02 nvarchar (60) Null,"
                SqlString &= " PRIMARY KEY  (A01))"
                sb.AppendLine(SqlString)
                SqlString = " Create Table TBB100"
                SqlString &= " (A01 nchar (15 ),"
                SqlString &= " C01 nchar (10) Null,"
                SqlString &= " C02 decimal (16,2) Null,"
                SqlString &= " C03 decimal (16,2) Null,"
                SqlString &= " C04 decimal (16,2) Null,"
                SqlString &= " C05 nchar (10) Null,"
                SqlString &= " C06 nchar (15) Null,"
                SqlString &= " C07 nchar (12) Null,"
                SqlString &= " PRIMARY KEY  (A01))"
                sb.AppendLine(SqlString)

                ' TBB101 is keyed by (A01,A02) with an int A02, so several TBB101 rows can share
                ' one A01; Update10117 adds C04 and C05 to this table.
                SqlString = " Create Table TBB101"
                SqlString &= " (A01 nchar (15 ),"
                SqlString &= " A02 int,"
                SqlString &= " C01 nchar (12) Null,"
                SqlString &= " C02 nchar (12) Null,"
                SqlString &= " C03 decimal (16,2) Null,"
                SqlString &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(SqlString)

                SqlString = " Create Table TBB102"
                SqlString &= " (A01 nchar (15 ),"
                SqlString &= " A02 nchar (20),"
                SqlString &= " C01 decimal (16,2) Null,"
                SqlString &= " C02 nvarchar (255) Null,"
                SqlString &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(SqlString)

                SqlString = " Create Table TBB103"
                SqlString &= " (A01 char (15 ),"
                SqlString &= " A02 nvarchar (20),"
                SqlString &= " C01 nchar (10) Null,"
                SqlString &= " C02 nchar (12) Null,"
                SqlString &= " C03 nchar (10) Null,"
                SqlString &= " C04 nchar (10) Null,"
                SqlString &= " C05 nchar (10) Null,"
                SqlString &= " C06 nvarchar (20) Null,"
                SqlString &= " C07 nvarchar (100) Null,"
                SqlString &= " C08 decimal (16,2) Null,"
                SqlString &= " C09 nchar (1) Null,"
                SqlString &= " C10 nchar (15) Null,"
                SqlString &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(SqlString)

                SqlString = " Create Table TBB104"
                SqlString &= " (A01 nchar (15 ),"
                SqlString &= " C01 nvarchar (20) Null,"
                SqlString &= " C02 nchar (10) Null,"
                SqlString &= " C03 nchar (12) Null,"
                SqlString &= " C04 nchar (10) Null,"
                SqlString &= " C05 nchar (10) Null,"
                SqlString &= " C06 nvarchar (10) Null,"
                SqlString &= " C07 nvarchar (20) Null,"
                SqlString &= " C08 nvarchar (100) Null,"
                SqlString &= " C09 decimal (16,2) Null,"
                SqlString &= " C10 nchar (1) Null,"
                SqlString &= " C11 nvarchar (255) Null,"
                SqlString &= " C12 nchar (1) Null,"
                SqlString &= " C13 nchar (10) Null,"
                SqlString &= " C14 nchar (15) Null,"
                SqlString &= " PRIMARY KEY  (A01))"
                sb.AppendLine(SqlString)

                SqlString = " Create Table TBB105"
                SqlString &= " (A01 nchar (15 ),"
                SqlString &= " C01 nchar (10) Null,"
                SqlString &= " C02 nvarchar (20) Null,"
                SqlString &= " C03 nchar (10) Null,"
                SqlString &= " C04 nchar (1) Null,"
                SqlString &= " C05 decimal (16,2) Null,"
                SqlString &= " C06 int Null,"
                SqlString &= " C07 nchar (20) Null,"
                SqlString &= " C08 nvarchar (255) Null,"
                SqlString &= " PRIMARY KEY  (A01))"
                sb.AppendLine(SqlString)

                ' Inserts a fixed TBA012 row keyed '4A91'. C07 takes the value Cdays() returns at
                ' the moment this string is built, quoted as a text literal.
                SqlString = " insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) values ('4A91','銷貨折扣',0,'B','B','Y','C','" & Cdays() & "','B')"
                sb.AppendLine(SqlString)

                ' The derived table b lists the (A01,A02) keys of TBB009 rows whose C33 matches a
                ' TBB009L row with nonzero C46, and each such TBB009 row has that C46 subtracted
                ' from C37. Continuing the example, C46=15 turns C37=120 into 105. Rows with no
                ' match keep C12+C13.
                SqlString = " Update a Set a.C37=a.C37-b.C46 From TBB009 a join  "
                SqlString &= " (select a.A01,a.A02,b.C46 from TBB009 a "
                SqlString &= " join  TBB009L b on a.C33=b.A01 where b.C46<>0) b "
                SqlString &= " on a.A01=b.A01 and a.A02=b.A02"
                sb.AppendLine(SqlString)
            Case Else
                SqlString = "alter table TBB009 add C37 double Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBB009 add C38 double Null"
                sb.AppendLine(SqlString)
                SqlString = "Update TBB009 Set C38=0,C37=C12+C13"
                sb.AppendLine(SqlString)
                SqlString = " Create Table TBA100"
                SqlString &= " (A01 char (10 ),"
                SqlString &= " C01 varchar (60) Null,"
                SqlString &= " C02 varchar (20) Null,"
                SqlString &= " C03 varchar (100) Null,"
                SqlString &= " C04 varchar (255) Null,"
                SqlString &= " C05 char (10) Null,"
                SqlString &= " C06 char (10) Null,"
                SqlString &= " PRIMARY KEY  (A01))"
                sb.AppendLine(SqlString)
                SqlString = " Create Table TBA101"
                SqlString &= " (A01 char (10 ),"
                SqlString &= " A02 varchar (60) Null,"
                SqlString &= " PRIMARY KEY  (A01))"
                sb.AppendLine(SqlString)
                SqlString = " Create Table TBB100"
                SqlString &= " (A01 char (15 ),"
                SqlString &= " C01 char (10) Null,"
                SqlString &= " C02 double Null,"
                SqlString &= " C03 double Null,"
                SqlString &= " C04 double Null,"
                SqlString &= " C05 char (10) Null,"
                SqlString &= " C06 char (15) Null,"
                SqlString &= " C07 char (12) Null,"
                SqlString &= " PRIMARY KEY  (A01))"
                sb.AppendLine(SqlString)

                SqlString = " Create Table TBB101"
                SqlString &= " (A01 char (15 ),"
                SqlString &= " A02 int,"
                SqlString &= " C01 char (12) Null,"
                SqlString &= " C02 char (12) Null,"
                SqlString &= " C03 double Null,"
                SqlString &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(SqlString)

                SqlString = " Create Table TBB102"
                SqlString &= " (A01 char (15 ),"
                SqlString &= " A02 char (20),"
                SqlString &= " C01 double Null,"
                SqlString &= " C02 varchar (255) Null,"
                SqlString &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(SqlString)
                SqlString = " Create Table TBB103"
                SqlString &= " (A01 char (15 ),"
                SqlString &= " A02 varchar (20),"
                SqlString &= " C01 char (10) Null,"
                SqlString &= " C02 char (12) Null,"
                SqlString &= " C03 char (10) Null,"
                SqlString &= " C04 char (10) Null,"
                SqlString &= " C05 char (10) Null,"
                SqlString &= " C06 varchar (20) Null,"
                SqlString &= " C07 varchar (100) Null,"
                SqlString &= " C08 double Null,"
                SqlString &= " C09 char (1) Null,"
                SqlString &= " C10 char (15) Null,"
                SqlString &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(SqlString)

                SqlString = " Create Table TBB104"
                SqlString &= " (A01 char (15 ),"
                SqlString &= " C01 varchar (20) Null,"
                SqlString &= " C02 char (10) Null,"
                SqlString &= " C03 char (12) Null,"
                SqlString &= " C04 char (10) Null,"
                SqlString &= " C05 char (10) Null,"
                SqlString &= " C06 varchar (10) Null,"
                SqlString &= " C07 varchar (20) Null,"
                SqlString &= " C08 varchar (100) Null,"
                SqlString &= " C09 double Null,"
                SqlString &= " C10 char (1) Null,"
                SqlString &= " C11 varchar (255) Null,"
                SqlString &= " C12 char (1) Null,"
                SqlString &= " C13 char (10) Null,"
                SqlString &= " C14 char (15) Null,"
                SqlString &= " PRIMARY KEY  (A01))"
                sb.AppendLine(SqlString)

                SqlString = " Create Table TBB105"
                SqlString &= " (A01 char (15 ),"
                SqlString &= " C01 char (10) Null,"
                SqlString &= " C02 varchar (20) Null,"
                SqlString &= " C03 char (10) Null,"
                SqlString &= " C04 char (1) Null,"
                SqlString &= " C05 double Null,"
                SqlString &= " C06 int Null,"
                SqlString &= " C07 char (20) Null,"
                SqlString &= " C08 varchar (255) Null,"
                SqlString &= " PRIMARY KEY  (A01))"
                sb.AppendLine(SqlString)
                SqlString = " insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) values ('4A91','銷貨折扣',0,'B','B','Y','C','" & Cdays() & "','B')"
                sb.AppendLine(SqlString)
                ' Other engines get the same result without a joined UPDATE: the matching rows are
                ' read now, through AdoConn1 rather than DB, while the queue is still being built.
                ' The SELECT reads only A01, A02 and C46, so it does not need the queued ALTERs to
                ' have run.
                Dim dt As New DataTable
                SqlString = " select a.A01,a.A02,b.C46 from TBB009 a "
                SqlString &= " inner join  TBB009L b on a.C33=b.A01 where b.C46<>0"
                AdoConn1.objCmd.CommandText = SqlString
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(dt)

                ' Each row read adds one UPDATE that subtracts its C46 from C37 for the TBB009 row
                ' with that A01 and A02, with values formatted by SqlInsert(…, False). These
                ' statements come after C37=C12+C13 in the queue, so they run after it; if dt is
                ' empty, none are added.
                For i = 0 To dt.Rows.Count - 1
                    SqlString = " Update TBB009 "
                    SqlString &= String.Format(" Set C37=C37-{0}", SqlInsert(dt.Rows(i)("C46"), False))
                    SqlString &= String.Format(" where A01={0}", SqlInsert(dt.Rows(i)("A01"), False))
                    SqlString &= String.Format(" and A02={0}", SqlInsert(dt.Rows(i)("A02"), False))
                    sb.AppendLine(SqlString)
                Next
        End Select

        ' MSSQL queues 13 statements here; other engines queue 12 plus one per row of dt, and the
        ' UBound - 1 bound covers exactly those in both cases.
        Dim bytstr As String() = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(bytstr) - 1
            DB.objCmd.CommandText = bytstr(i)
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
    ''' Creates TBA102 (an A01 key plus one 50-character text column) and adds C08 to C11 to TBB100.
    ''' TBB100 is created in Update10115, so that step must run first.
    ''' </summary>
    Private Sub Update10116(ByRef DB As ClassDB, bycNo As String)

        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim SqlString As String
        Select Case PubDBType
            Case "MSSQL"
                SqlString = " Create Table TBA102"
                SqlString &= " (A01 nchar (15),"
                SqlString &= " C01 nvarchar (50),"
                SqlString &= " PRIMARY KEY  (A01))"
                sb.AppendLine(SqlString)

                SqlString = "alter table TBB100 add C08 nchar(5) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBB100 add C09 nvarchar(1000) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBB100 add C10 decimal(16,2) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBB100 add C11 decimal(16,2) Null"
                sb.AppendLine(SqlString)

                ' Existing TBB100 rows get 'B' in the two text columns and 0 in the two numeric
                ' ones. In the other branch, C09 is declared as note where MSSQL uses
                ' nvarchar(1000).
                SqlString = "Update TBB100 Set C08='B',C09='B',C10=0,C11=0"
                sb.AppendLine(SqlString)
            Case Else
                SqlString = " Create Table TBA102"
                SqlString &= " (A01 char (15),"
                SqlString &= " C01 varchar (50),"
                SqlString &= " PRIMARY KEY  (A01))"
                sb.AppendLine(SqlString)

                SqlString = "alter table TBB100 add C08 char(5) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBB100 add C09 note Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBB100 add C10 double Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBB100 add C11 double Null"
                sb.AppendLine(SqlString)

                SqlString = "Update TBB100 Set C08='B',C09='B',C10=0,C11=0"
                sb.AppendLine(SqlString)
        End Select

        ' Five statements give UBound 5, so indexes 0 to 4 run, with CREATE TABLE TBA102 first.
        Dim bytstr As String() = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(bytstr) - 1
            DB.objCmd.CommandText = bytstr(i)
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
    ''' Adds C04 and C05 to TBB101 (created in Update10115) and sets both to 'B', then adjusts C22
    ''' in TBB010 and TBB010L and inserts a TBA010 row keyed '0'.
    ''' </summary>
    Private Sub Update10117(ByRef DB As ClassDB, bycNo As String)

        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim SqlString As String
        Select Case PubDBType
            Case "MSSQL"
                SqlString = "alter table TBB101 add C04 nchar(1) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBB101 add C05 nchar(5) Null"
                sb.AppendLine(SqlString)
                SqlString = "Update TBB101 Set C04='B',C05='B'"
                sb.AppendLine(SqlString)
            ' This branch queues the same text as the MSSQL branch, nchar types included.
            Case Else
                SqlString = "alter table TBB101 add C04 nchar(1) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBB101 add C05 nchar(5) Null"
                sb.AppendLine(SqlString)
                SqlString = "Update TBB101 Set C04='B',C05='B'"
                sb.AppendLine(SqlString)
        End Select

        ' These statements sit after End Select, so they are queued for every PubDBType. Rows
        ' where the Ft_IIF_Isnull("C22", "0") expression equals 0 get C22=1, other rows keep their
        ' value, and both tables get the same rule.
        SqlString = "UPDATE TBB010 SET C22=1 WHERE " & Ft_IIF_Isnull("C22", "0") & "=0"
        sb.AppendLine(SqlString)
        SqlString = "UPDATE TBB010L SET C22=1 WHERE " & Ft_IIF_Isnull("C22", "0") & "=0"
        sb.AppendLine(SqlString)

        ' A fixed TBA010 row with key '0' is queued last, after the C22 updates, and is also added
        ' for every engine.
        SqlString = "insert into TBA010(A01,C01) VALUES('0','國中以下')"
        sb.AppendLine(SqlString)

        ' Six statements are queued in total (three from the Select, three after it), so UBound is
        ' 6 and indexes 0 to 5 run.
        Dim bytstr As String() = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(bytstr) - 1
            DB.objCmd.CommandText = bytstr(i)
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
    ''' Adds C17 (12 characters) and two 100-character columns, C18 and C19, to TBINVO (from
    ''' Update10109) and sets all three to 'B' on existing rows. After the loop it calls
    ''' SubAddTBA003 three times before writing the version, so an exception from any of those calls
    ''' leaves TBA021.C06 at the previous version.
    ''' </summary>
    Private Sub Update10118(ByRef DB As ClassDB, bycNo As String)

        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim SqlString As String
        Select Case PubDBType
            Case "MSSQL"
                SqlString = "alter table TBINVO add C17 nchar(12) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBINVO add C18 nvarchar(100) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBINVO add C19 nvarchar(100) Null"
                sb.AppendLine(SqlString)
                SqlString = "Update TBINVO Set C17='B',C18='B',C19='B'"
                sb.AppendLine(SqlString)
            Case Else
                SqlString = "alter table TBINVO add C17 char(12) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBINVO add C18 varchar(100) Null"
                sb.AppendLine(SqlString)
                SqlString = "alter table TBINVO add C19 varchar(100) Null"
                sb.AppendLine(SqlString)
                SqlString = "Update TBINVO Set C17='B',C18='B',C19='B'"
                sb.AppendLine(SqlString)
        End Select
        ' Four statements give UBound 4, so indexes 0 to 3 run: the three ALTERs, then the UPDATE.
        Dim bytstr As String() = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(bytstr) - 1
            DB.objCmd.CommandText = bytstr(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        ' Unlike the other steps, sb is cleared only after these three calls, so it still holds
        ' this step's already-executed statements while they run.
        SubAddTBA003(DB, "1052")
        SubAddTBA003(DB, "1053")
        SubAddTBA003(DB, "1054")
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()


        ' The final Clear leaves sb empty for whatever step runs next, and PcnMinDBNo then matches
        ' the bycNo stored in TBA021.C06.
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
End Module
