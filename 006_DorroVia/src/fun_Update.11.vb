' Brings the database schema forward one numbered step at a time; each Update routine takes the
' open connection DB and the step number bycNo. Most routines queue their SQL as separate lines in
' the module-level builder sb, choosing column types by PubDBType: nchar, nvarchar and
' decimal(16,2) for MSSQL, and char, varchar, double and note otherwise. They then split the text
' and run the lines one by one through DB.objCmd. Only after those succeed is bycNo written into
' TBA021.C06 and into PcnMinDBNo, so in these routines the stored marker moves only when a step
' has finished. Later steps alter tables that earlier ones create, so steps must run in ascending
' order, and sb must be empty on entry because its whole content is executed.
Partial Module fun_Update

#Region "資料庫結構 "
    ''' <summary>
    ''' Step 10119 adds C37 and C38 to TBB009R and fills them on existing rows, adds C12 to TBB100,
    ''' and creates TBB106 keyed by A01 plus the integer A02.
    ''' </summary>
    Private Sub Update10119(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' Shows the step number in the splash form's label. Refresh repaints the label at once,
        ' because the statements that follow run on the same thread and would otherwise leave the
        ' old text on screen until the method returns.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sqlstr As String
        Dim ArrC() As String
        ' Select Case compares against the exact text MSSQL; every other value falls to Case Else,
        ' which uses char, varchar and double columns.
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("alter table TBB009R add C37 decimal (16,2) Null")
                sb.AppendLine("alter table TBB009R add C38 decimal (16,2) Null")
                ' This UPDATE is queued after both ALTERs because the new columns must exist
                ' before they can be set. Each existing row gets C38 = 0 and C37 = C12 + C13; for
                ' example, C12 100.00 and C13 5.50 give C37 105.50, and a NULL in either operand
                ' gives a NULL C37.
                sb.AppendLine("Update TBB009R Set C38=0,C37=C12+C13")
                sb.AppendLine("alter table TBB100 add C12 decimal (16,2) Null")
                sb.AppendLine("Update TBB100 Set C12=0")
                ' The CREATE TABLE text is built over several concatenations but appended as one
                ' line, so it runs as a single command after the split below.
                sqlstr = " Create Table TBB106"
                sqlstr &= " (A01 nchar (15 ),"
                sqlstr &= " A02 int,"
                sqlstr &= " C01 nchar (12) Null,"
                sqlstr &= " C02 nchar (12) Null,"
                sqlstr &= " C03 decimal (16,2) Null,"
                sqlstr &= " C04 nchar (1) Null,"
                sqlstr &= " C05 nchar (5) Null,"
                sqlstr &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(sqlstr)
            Case Else
                sb.AppendLine("alter table TBB009R add C37 double Null")
                sb.AppendLine("alter table TBB009R add C38 double Null")
                sb.AppendLine("Update TBB009R Set C38=0,C37=C12+C13")
                sb.AppendLine("alter table TBB100 add C12 double Null")
                sb.AppendLine("Update TBB100 Set C12=0")
                sqlstr = " Create Table TBB106"
                sqlstr &= " (A01 char (15 ),"
                sqlstr &= " A02 int,"
                sqlstr &= " C01 char (12) Null,"
                sqlstr &= " C02 char (12) Null,"
                sqlstr &= " C03 double Null,"
                sqlstr &= " C04 char (1) Null,"
                sqlstr &= " C05 char (5) Null,"
                sqlstr &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(sqlstr)
        End Select
        ' AppendLine ends every statement with a line break, so the split gives one piece more
        ' than there are statements. With the six statements queued here the last index is 6, and
        ' the loop runs pieces 0 to 5, leaving out the remainder after the final break.
        ArrC = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrC) - 1
            ' Each piece is sent as its own command on DB's command object. A failing statement
            ' throws out of the loop, so the remaining statements, the version write and
            ' PcnMinDBNo are all skipped.
            DB.objCmd.CommandText = ArrC(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        ' Emptying sb here lets it carry only the version statement. The Clear after that
        ' statement leaves sb empty for the next step, which depends on it.
        sb.Clear()
        ' The UPDATE has no WHERE clause, so every row of TBA021 gets C06 set to bycNo.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' Keeps the in-memory step marker equal to the value just written to TBA021.C06.
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Step 10120 adds thirteen one-character columns, C100 to C112, to TBA001, sets each to 'B' on
    ''' every row, and inserts one TBA012 row.
    ''' </summary>
    Private Sub Update10120(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sqlstr As String
        Dim ArrC() As String
        Select Case PubDBType
            Case "MSSQL"
                ' Both branches hold the same statement text, because char (1) is used for both
                ' database types in this step.
                sb.AppendLine("alter table TBA001 add C100 char (1) Null")
                sb.AppendLine("alter table TBA001 add C101 char (1) Null")
                sb.AppendLine("alter table TBA001 add C102 char (1) Null")
                sb.AppendLine("alter table TBA001 add C103 char (1) Null")
                sb.AppendLine("alter table TBA001 add C104 char (1) Null")
                sb.AppendLine("alter table TBA001 add C105 char (1) Null")
                sb.AppendLine("alter table TBA001 add C106 char (1) Null")
                sb.AppendLine("alter table TBA001 add C107 char (1) Null")
                sb.AppendLine("alter table TBA001 add C108 char (1) Null")
                sb.AppendLine("alter table TBA001 add C109 char (1) Null")
                sb.AppendLine("alter table TBA001 add C110 char (1) Null")
                sb.AppendLine("alter table TBA001 add C111 char (1) Null")
                sb.AppendLine("alter table TBA001 add C112 char (1) Null")
                ' Seeds all thirteen new columns in one statement, placed after the thirteen
                ' ALTERs that create them.
                sb.AppendLine("Update TBA001 SET C100='B',C101='B',C102='B',C103='B',C104='B',C105='B',C106='B',C107='B',C108='B',C109='B',C110='B',C111='B',C112='B'")
            Case Else
                sb.AppendLine("alter table TBA001 add C100 char (1) Null")
                sb.AppendLine("alter table TBA001 add C101 char (1) Null")
                sb.AppendLine("alter table TBA001 add C102 char (1) Null")
                sb.AppendLine("alter table TBA001 add C103 char (1) Null")
                sb.AppendLine("alter table TBA001 add C104 char (1) Null")
                sb.AppendLine("alter table TBA001 add C105 char (1) Null")
                sb.AppendLine("alter table TBA001 add C106 char (1) Null")
                sb.AppendLine("alter table TBA001 add C107 char (1) Null")
                sb.AppendLine("alter table TBA001 add C108 char (1) Null")
                sb.AppendLine("alter table TBA001 add C109 char (1) Null")
                sb.AppendLine("alter table TBA001 add C110 char (1) Null")
                sb.AppendLine("alter table TBA001 add C111 char (1) Null")
                sb.AppendLine("alter table TBA001 add C112 char (1) Null")
                sb.AppendLine("Update TBA001 SET C100='B',C101='B',C102='B',C103='B',C104='B',C105='B',C106='B',C107='B',C108='B',C109='B',C110='B',C111='B',C112='B'")
        End Select
        ' The insert is appended after End Select, so it goes into the same list for either
        ' database type. C07 takes the value Cdays() returns when the text is built; the other
        ' values are fixed literals, with C02 as an unquoted 0.
        sqlstr = " insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) values ('5A91','進貨折扣',0,'B','B','Y','C','" & Cdays() & "','B')"
        sb.AppendLine(sqlstr)
        ' The insert is the last queued line, so it runs only if every ALTER and UPDATE before it
        ' succeeded.
        ArrC = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrC) - 1
            DB.objCmd.CommandText = ArrC(i)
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
    ''' Step 10121 queues no SQL in either branch, so only SubAddTBA003 with code 1055 and the
    ''' version write do any work.
    ''' </summary>
    Private Sub Update10121(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim ArrC() As String
        Select Case PubDBType
            Case "MSSQL"
            Case Else
        End Select
        ' With sb empty, ToString gives an empty string whose split has one element and UBound 0,
        ' so the loop bound is -1 and no command runs. Anything an earlier caller left in sb would
        ' be executed here instead.
        ArrC = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrC) - 1
            DB.objCmd.CommandText = ArrC(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        ' Receives the same DB object that the version write below uses, and is called before sb
        ' is cleared.
        SubAddTBA003(DB, "1055")
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Step 10123 adds three columns to each of TBB009L, TBB009 and TBB009R and two to TBBCostAvg,
    ''' seeding them with empty text or zero. It then creates TBA103, TBA104 and TBA105.
    ''' </summary>
    Private Sub Update10123(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sqlstr As String
        Dim ArrC() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("alter table TBB009L add C59 nchar (6) Null")
                sb.AppendLine("alter table TBB009L add C60 nvarchar (30) Null")
                sb.AppendLine("alter table TBB009L add C61 decimal (16,2) Null")
                ' On every existing row the text columns start as '' and the decimal column as 0,
                ' not NULL.
                sb.AppendLine("Update TBB009L Set C59='',C60='',C61=0")
                sb.AppendLine("alter table TBB009 add C39 nchar (6) Null")
                sb.AppendLine("alter table TBB009 add C40 nvarchar (30) Null")
                sb.AppendLine("alter table TBB009 add C41 decimal (16,2) Null")
                sb.AppendLine("Update TBB009 Set C39='',C40='',C41=0")
                sb.AppendLine("alter table TBB009R add C39 nchar (6) Null")
                sb.AppendLine("alter table TBB009R add C40 nvarchar (30) Null")
                sb.AppendLine("alter table TBB009R add C41 decimal (16,2) Null")
                sb.AppendLine("Update TBB009R Set C39='',C40='',C41=0")
                sb.AppendLine("alter table TBBCostAvg add C11 nchar (8) Null")
                sb.AppendLine("alter table TBBCostAvg add C12 nchar (10) Null")
                sb.AppendLine("Update TBBCostAvg Set C11='',C12=''")

                ' Step 10131 drops this first TBA103 layout and rebuilds it with different
                ' columns, so rows written to it in between do not carry over.
                sqlstr = " Create Table TBA103 "
                sqlstr &= " (A01 nchar (6 ),"
                sqlstr &= " C01 decimal (16,2) Null,"
                sqlstr &= " C02 decimal (16,2) Null,"
                sqlstr &= " C03 nvarchar (100) Null,"
                sqlstr &= " C04 nvarchar (100) Null,"
                sqlstr &= " C05 nvarchar (100) Null,"
                sqlstr &= " PRIMARY KEY  (A01))"
                sb.AppendLine(sqlstr)

                sqlstr = "  Create Table TBA104"
                sqlstr &= " (A01 nchar (6 ),"
                sqlstr &= " A02 nchar (3),"
                sqlstr &= " C01 nvarchar (30) Null,"
                sqlstr &= " C02 decimal (16,2) Null,"
                sqlstr &= " C03 decimal (16,2) Null,"
                sqlstr &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(sqlstr)

                sqlstr = "  Create Table TBA105"
                sqlstr &= " (A01 nchar (2 ),"
                sqlstr &= " C01 Nvarchar (200) Null,"
                sqlstr &= " C02 nvarchar (255) Null,"
                sqlstr &= " C03 nvarchar (255) Null,"
                sqlstr &= " C04 decimal (16,2) Null,"
                sqlstr &= " C05 decimal (16,2) Null,"
                sqlstr &= " C06 nchar (1) Null,"
                sqlstr &= " C07 nchar (1) Null,"
                sqlstr &= " PRIMARY KEY  (A01))"
                sb.AppendLine(sqlstr)
            Case Else
                ' These are the same statements as the MSSQL branch, with char, varchar and double
                ' in place of nchar, nvarchar and decimal(16,2).
                sb.AppendLine("alter table TBB009L add C59 char (6) Null")
                sb.AppendLine("alter table TBB009L add C60 varchar (30) Null")
                sb.AppendLine("alter table TBB009L add C61 double Null")
                sb.AppendLine("Update TBB009L Set C59='',C60='',C61=0")
                sb.AppendLine("alter table TBB009 add C39 char (6) Null")
                sb.AppendLine("alter table TBB009 add C40 varchar (30) Null")
                sb.AppendLine("alter table TBB009 add C41 double Null")
                sb.AppendLine("Update TBB009 Set C39='',C40='',C41=0")
                sb.AppendLine("alter table TBB009R add C39 char (6) Null")
                sb.AppendLine("alter table TBB009R add C40 varchar (30) Null")
                sb.AppendLine("alter table TBB009R add C41 double Null")
                sb.AppendLine("Update TBB009R Set C39='',C40='',C41=0")
                sb.AppendLine("alter table TBBCostAvg add C11 char (8) Null")
                sb.AppendLine("alter table TBBCostAvg add C12 char (10) Null")
                sb.AppendLine("Update TBBCostAvg Set C11='',C12=''")

                sqlstr = " Create Table TBA103 "
                sqlstr &= " (A01 char (6 ),"
                sqlstr &= " C01 double Null,"
                sqlstr &= " C02 double Null,"
                sqlstr &= " C03 varchar (100) Null,"
                sqlstr &= " C04 varchar (100) Null,"
                sqlstr &= " C05 varchar (100) Null,"
                sqlstr &= " PRIMARY KEY  (A01))"
                sb.AppendLine(sqlstr)

                sqlstr = "  Create Table TBA104"
                sqlstr &= " (A01 char (6 ),"
                sqlstr &= " A02 char (3),"
                sqlstr &= " C01 varchar (30) Null,"
                sqlstr &= " C02 double Null,"
                sqlstr &= " C03 double Null,"
                sqlstr &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(sqlstr)

                sqlstr = "  Create Table TBA105"
                sqlstr &= " (A01 char (2 ),"
                sqlstr &= " C01 varchar (200) Null,"
                sqlstr &= " C02 varchar (255) Null,"
                sqlstr &= " C03 varchar (255) Null,"
                sqlstr &= " C04 double Null,"
                sqlstr &= " C05 double Null,"
                sqlstr &= " C06 char (1) Null,"
                sqlstr &= " C07 char (1) Null,"
                sqlstr &= " PRIMARY KEY  (A01))"
                sb.AppendLine(sqlstr)
        End Select
        ArrC = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrC) - 1
            DB.objCmd.CommandText = ArrC(i)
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
    ''' Step 10124 swaps one word in TBB013.C02 for rows whose C01 matches PuCodeAc2005, fills NULLs
    ''' in TBB011L.C11 to C16, and adds four text columns to TBBCostAvg.
    ''' </summary>
    Private Sub Update10124(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sqlstr As String
        Dim ArrC() As String
        Select Case PubDBType
            Case "MSSQL"
                ' On MSSQL the database's REPLACE rewrites C02 in place for all matching rows in
                ' one statement, changing every occurrence of 稅額 to 訂金.
                sqlstr = "Update TBB013 Set C02=replace(C02,'稅額','訂金') from TBB013 "
                sqlstr &= String.Format(" where C01={0}", SqlInsert(PuCodeAc2005, False))
                sb.AppendLine(sqlstr)
                ' Each of these touches only rows where the column is NULL, giving text columns ''
                ' and numeric ones 0. Rows that already hold values are left unchanged.
                sb.AppendLine("Update TBB011L set C11='' where C11 is null")
                sb.AppendLine("Update TBB011L set C12='' where C12 is null")
                sb.AppendLine("Update TBB011L set C13='' where C13 is null")
                sb.AppendLine("Update TBB011L set C14=0 where C14 is null")
                sb.AppendLine("Update TBB011L set C15=0 where C15 is null")
                sb.AppendLine("Update TBB011L set C16=0 where C16 is null")
                sb.AppendLine("alter table TBBCostAvg add C13 nchar (1) Null")
                sb.AppendLine("alter table TBBCostAvg add C14 nchar (1) Null")
                sb.AppendLine("alter table TBBCostAvg add C15 nvarchar (255) Null")
                sb.AppendLine("alter table TBBCostAvg add C16 nvarchar (255) Null")
                sb.AppendLine("Update TBBCostAvg SET C13='',C14='',C15='',C16=''")
            Case Else
                ' Outside MSSQL the word swap is done in VB: the matching rows are read first, and
                ' one UPDATE per row is queued with the changed text.
                Dim objtable As New DataTable
                Dim sqlstr1 As String
                sqlstr = " select A01,A02,A03,C02 from TBB013"
                sqlstr &= String.Format(" where C01={0}", SqlInsert(PuCodeAc2005, False))
                ' The read goes through AdoConn1, not DB, and runs immediately. The UPDATEs built
                ' from it wait in sb and run later through DB.
                AdoConn1.objCmd.CommandText = sqlstr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(objtable)
                ' With no matching rows the loop body never runs, and only the NULL fills and
                ' TBBCostAvg changes are queued. With three matches, three UPDATE lines come
                ' before them.
                For i As Integer = 0 To objtable.Rows.Count - 1
                    ' Each row is addressed by its A01, A02, A03 key, and C02 is set from its
                    ' current value, which is the text that gets the word swap.
                    sqlstr1 = String.Format("Update TBB013 set C02={0} where A01={1} and A02={2} and A03={3}", _
                                            SqlInsert(objtable.Rows(i)("C02"), False), SqlInsert(objtable.Rows(i)("A01"), False),
                                            SqlInsert(objtable.Rows(i)("A02"), False), SqlInsert(objtable.Rows(i)("A03"), True))
                    ' Replace works on the whole generated statement, so any 稅額 in the C02 literal
                    ' becomes 訂金 before the line is queued.
                    sb.AppendLine(sqlstr1.Replace("稅額", "訂金"))
                Next

                ' Clear drops the rows and Reset also drops the columns, once the queued lines no
                ' longer need the table.
                objtable.Clear() : objtable.Reset()
                sb.AppendLine("Update TBB011L set C11='' where C11 is null")
                sb.AppendLine("Update TBB011L set C12='' where C12 is null")
                sb.AppendLine("Update TBB011L set C13='' where C13 is null")
                sb.AppendLine("Update TBB011L set C14=0 where C14 is null")
                sb.AppendLine("Update TBB011L set C15=0 where C15 is null")
                sb.AppendLine("Update TBB011L set C16=0 where C16 is null")
                sb.AppendLine("alter table TBBCostAvg add C13 char (1) Null")
                sb.AppendLine("alter table TBBCostAvg add C14 char (1) Null")
                sb.AppendLine("alter table TBBCostAvg add C15 varchar (255) Null")
                sb.AppendLine("alter table TBBCostAvg add C16 varchar (255) Null")
                sb.AppendLine("Update TBBCostAvg SET C13='',C14='',C15='',C16=''")
        End Select
        ArrC = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrC) - 1
            DB.objCmd.CommandText = ArrC(i)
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
    ''' Step 10125 creates TBA001BKR with the three-column key A01, A02, A03. Its C02 is nvarchar
    ''' (1000) on MSSQL and note otherwise.
    ''' </summary>
    Private Sub Update10125(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sqlstr As String
        Dim ArrC() As String
        Select Case PubDBType
            Case "MSSQL"
                sqlstr = " Create Table TBA001BKR"
                sqlstr &= " (A01 nchar (10 ),"
                sqlstr &= " A02 nchar (8),"
                sqlstr &= " A03 nchar (1),"
                sqlstr &= " C01 nvarchar (255) Null,"
                sqlstr &= " C02 nvarchar (1000) Null,"
                sqlstr &= " C03 nchar (1) Null,"
                sqlstr &= " C04 nchar (1) Null,"
                sqlstr &= " C05 nchar (1) Null,"
                sqlstr &= " C06 nvarchar (50) Null,"
                sqlstr &= " C07 nchar (8) Null,"
                sqlstr &= " C08 nvarchar (255) Null,"
                sqlstr &= " C09 nvarchar (255) Null,"
                sqlstr &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(sqlstr)
            Case Else
                sqlstr = " Create Table TBA001BKR"
                sqlstr &= " (A01 char (10 ),"
                sqlstr &= " A02 char (8),"
                sqlstr &= " A03 char (1),"
                sqlstr &= " C01 varchar (255) Null,"
                sqlstr &= " C02 note Null,"
                sqlstr &= " C03 char (1) Null,"
                sqlstr &= " C04 char (1) Null,"
                sqlstr &= " C05 char (1) Null,"
                sqlstr &= " C06 varchar (50) Null,"
                sqlstr &= " C07 char (8) Null,"
                sqlstr &= " C08 varchar (255) Null,"
                sqlstr &= " C09 varchar (255) Null,"
                sqlstr &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(sqlstr)
        End Select
        ArrC = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrC) - 1
            DB.objCmd.CommandText = ArrC(i)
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
    ''' Step 10131 rebuilds TBA103, adds two columns each to TBB014 and TBB016 filled from existing
    ''' columns, and creates TBB100AP, TBB101AP and TBB102AP.
    ''' </summary>
    Private Sub Update10131(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sqlstr As String
        Dim ArrC() As String
        Select Case PubDBType
            Case "MSSQL"
                ' The DROP is queued ahead of the CREATE, so the TBA103 from step 10123 and all
                ' its rows are gone before the new ten-column layout is made. If the drop fails,
                ' nothing after it runs.
                sqlstr = " Drop Table TBA103"
                sb.AppendLine(sqlstr)
                sqlstr = " Create Table TBA103"
                sqlstr &= " (A01 nchar (6),"
                sqlstr &= " C01 nvarchar (60) Null,"
                sqlstr &= " C02 decimal (16,2) Null,"
                sqlstr &= " C03 decimal (16,2) Null,"
                sqlstr &= " C04 nvarchar (100) Null,"
                sqlstr &= " C05 nvarchar (100) Null,"
                sqlstr &= " C06 nvarchar (100) Null,"
                sqlstr &= " C07 nvarchar (100) Null,"
                sqlstr &= " C08 nvarchar (100) Null,"
                sqlstr &= " C09 nvarchar (255) Null"
                sqlstr &= " PRIMARY KEY  (A01))"
                sb.AppendLine(sqlstr)

                sb.AppendLine("alter table TBB014 add C16 decimal(16,2) Null")
                sb.AppendLine("alter table TBB014 add C17 decimal(16,2) Null")
                ' Every existing row gets C16 = C04 + C13 and C17 = 0. For C04 200 and C13 30, C16
                ' becomes 230; a NULL in either operand gives a NULL C16.
                sb.AppendLine("Update TBB014 Set C16=C04+C13,C17=0")
                sb.AppendLine("alter table TBB016 add C11 decimal(16,2) Null")
                sb.AppendLine("alter table TBB016 add C12 decimal(16,2) Null")
                ' On every row, C11 starts as a copy of C03 and C12 as 0.
                sb.AppendLine("Update TBB016 Set C11=C03,C12=0")

                ' TBB100AP is keyed by A01 alone. TBB101AP and TBB102AP below add a second key
                ' column, A02, beside the same 15-character A01.
                sqlstr = " Create Table TBB100AP"
                sqlstr &= " (A01 nchar (15 ),"
                sqlstr &= " C01 nchar (10) Null,"
                sqlstr &= " C02 decimal (16,2) Null,"
                sqlstr &= " C03 decimal (16,2) Null,"
                sqlstr &= " C04 decimal (16,2) Null,"
                sqlstr &= " C05 nchar (10) Null,"
                sqlstr &= " C06 nchar (15) Null,"
                sqlstr &= " C07 nchar (12) Null,"
                sqlstr &= " PRIMARY KEY  (A01))"
                sb.AppendLine(sqlstr)

                ' These columns match the first five of TBB106 from step 10119. Step 10133 later
                ' adds C04 nchar(1) and C05 nchar(5), which completes the same layout.
                sqlstr = " Create Table TBB101AP"
                sqlstr &= " (A01 nchar (15 ),"
                sqlstr &= " A02 int,"
                sqlstr &= " C01 nchar (12) Null,"
                sqlstr &= " C02 nchar (12) Null,"
                sqlstr &= " C03 decimal (16,2) Null,"
                sqlstr &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(sqlstr)

                sqlstr = " Create Table TBB102AP"
                sqlstr &= " (A01 nchar (15 ),"
                sqlstr &= " A02 nchar (20),"
                sqlstr &= " C01 decimal (16,2) Null,"
                sqlstr &= " C02 nvarchar (255) Null,"
                sqlstr &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(sqlstr)
            Case Else
                ' These are the same steps as the MSSQL branch, with double for the decimal
                ' columns and char or varchar for the text ones.
                sqlstr = " Drop Table TBA103"
                sb.AppendLine(sqlstr)
                sqlstr = " Create Table TBA103"
                sqlstr &= " (A01 char (6),"
                sqlstr &= " C01 varchar (60) Null,"
                sqlstr &= " C02 double Null,"
                sqlstr &= " C03 double Null,"
                sqlstr &= " C04 varchar (100) Null,"
                sqlstr &= " C05 varchar (100) Null,"
                sqlstr &= " C06 varchar (100) Null,"
                sqlstr &= " C07 varchar (100) Null,"
                sqlstr &= " C08 varchar (100) Null,"
                sqlstr &= " C09 varchar (255) Null,"
                sqlstr &= " PRIMARY KEY  (A01))"
                sb.AppendLine(sqlstr)

                sb.AppendLine("alter table TBB014 add C16 double Null")
                sb.AppendLine("alter table TBB014 add C17 double Null")
                sb.AppendLine("Update TBB014 Set C16=C04+C13,C17=0")
                sb.AppendLine("alter table TBB016 add C11 double Null")
                sb.AppendLine("alter table TBB016 add C12 double Null")
                sb.AppendLine("Update TBB016 Set C11=C03,C12=0")


                sqlstr = " Create Table TBB100AP"
                sqlstr &= " (A01 char (15 ),"
                sqlstr &= " C01 char (10) Null,"
                sqlstr &= " C02 double Null,"
                sqlstr &= " C03 double Null,"
                sqlstr &= " C04 double Null,"
                sqlstr &= " C05 char (10) Null,"
                sqlstr &= " C06 char (15) Null,"
                sqlstr &= " C07 char (12) Null,"
                sqlstr &= " PRIMARY KEY  (A01))"
                sb.AppendLine(sqlstr)

                sqlstr = " Create Table TBB101AP"
                sqlstr &= " (A01 char (15 ),"
                sqlstr &= " A02 int,"
                sqlstr &= " C01 char (12) Null,"
                sqlstr &= " C02 char (12) Null,"
                sqlstr &= " C03 double Null,"
                sqlstr &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(sqlstr)

                sqlstr = " Create Table TBB102AP"
                sqlstr &= " (A01 char (15 ),"
                sqlstr &= " A02 char (20),"
                sqlstr &= " C01 double Null,"
                sqlstr &= " C02 varchar (255) Null,"
                sqlstr &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(sqlstr)
        End Select
        ArrC = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrC) - 1
            DB.objCmd.CommandText = ArrC(i)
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
    ''' Step 10132 creates TBB106AP with the same column names, types and key as TBB106 from step
    ''' 10119.
    ''' </summary>
    Private Sub Update10132(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sqlstr As String
        Dim ArrC() As String
        Select Case PubDBType
            Case "MSSQL"
                sqlstr = " Create Table TBB106AP"
                sqlstr &= " (A01 nchar (15 ),"
                sqlstr &= " A02 int,"
                sqlstr &= " C01 nchar (12) Null,"
                sqlstr &= " C02 nchar (12) Null,"
                sqlstr &= " C03 decimal (16,2) Null,"
                sqlstr &= " C04 nchar (1) Null,"
                sqlstr &= " C05 nchar (5) Null,"
                sqlstr &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(sqlstr)
            Case Else
                sqlstr = " Create Table TBB106AP"
                sqlstr &= " (A01 char (15 ),"
                sqlstr &= " A02 int,"
                sqlstr &= " C01 char (12) Null,"
                sqlstr &= " C02 char (12) Null,"
                sqlstr &= " C03 double Null,"
                sqlstr &= " C04 char (1) Null,"
                sqlstr &= " C05 char (5) Null,"
                sqlstr &= " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(sqlstr)
        End Select
        ArrC = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrC) - 1
            DB.objCmd.CommandText = ArrC(i)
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
    ''' Step 10133 extends TBB100AP and TBB101AP, which step 10131 creates, so it needs 10131 to
    ''' have run first. All new columns start as 'B' or 0.
    ''' </summary>
    Private Sub Update10133(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim ArrC() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("alter table TBB100AP add C08 nchar(5) Null")
                ' C09 holds long text: nvarchar(1000) here and note in the other branch.
                sb.AppendLine("alter table TBB100AP add C09 nvarchar(1000) Null")
                sb.AppendLine("alter table TBB100AP add C10 decimal(16,2) Null")
                sb.AppendLine("alter table TBB100AP add C11 decimal(16,2) Null")
                sb.AppendLine("alter table TBB100AP add C12 decimal (16,2) Null")
                ' Seeds the five new TBB100AP columns on every row, after the five ALTERs that add
                ' them.
                sb.AppendLine("Update TBB100AP Set C08='B',C09='B',C10=0,C11=0,C12=0")
                sb.AppendLine("alter table TBB101AP add C04 nchar(1) Null")
                sb.AppendLine("alter table TBB101AP add C05 nchar(5) Null")
                sb.AppendLine("Update TBB101AP Set C04='B',C05='B'")
            Case Else
                sb.AppendLine("alter table TBB100AP add C08 char(5) Null")
                sb.AppendLine("alter table TBB100AP add C09 note Null")
                sb.AppendLine("alter table TBB100AP add C10 double Null")
                sb.AppendLine("alter table TBB100AP add C11 double Null")
                sb.AppendLine("alter table TBB100AP add C12 double Null")
                sb.AppendLine("Update TBB100AP Set C08='B',C09='B',C10=0,C11=0,C12=0")
                sb.AppendLine("alter table TBB101AP add C04 char(1) Null")
                sb.AppendLine("alter table TBB101AP add C05 char(5) Null")
                sb.AppendLine("Update TBB101AP Set C04='B',C05='B'")
        End Select
        ArrC = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrC) - 1
            DB.objCmd.CommandText = ArrC(i)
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
    ''' Step 10134 queues no SQL of its own. It calls SubAddTBA003 with codes 1057, 1058 and 1059 in
    ''' that order and then records the step.
    ''' </summary>
    Private Sub Update10134(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        SubAddTBA003(DB, "1057")
        SubAddTBA003(DB, "1058")
        SubAddTBA003(DB, "1059")

        ' Unlike the other steps, sb is cleared before use here, so the version write does not
        ' depend on sb being empty on entry.
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' As in the other steps, this is set only after the TBA021 write succeeds.
        PcnMinDBNo = bycNo
    End Sub
#End Region

End Module
