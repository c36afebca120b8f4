' Applies a chain of numbered database upgrade steps, with one private method per step, each
' taking the DB argument and the step number bycNo. Each method shows a progress message naming
' bycNo, builds its SQL with sb.AppendLine, and picks column types by PubDBType: nchar, nvarchar
' and decimal(16,4) for "MSSQL", and char, varchar and double otherwise. It then runs the
' statements one by one through DB.objCmd.ExecuteNonQuery. Only after its own statements finish
' does each step write bycNo into TBA021.C06 and copy it to PcnMinDBNo, so the stored and
' in-memory numbers move together. All steps reuse sb and DB.objCmd, so they must run one after
' another, never interleaved.
Option Strict Off
Option Explicit On

Imports EZTSlogic

Imports Microsoft.VisualBasic.PowerPacks

Imports clsLib
Imports clsBufMode
Partial Module fun_Update


    ''' <summary>
    ''' Step that widens TBB113.C05 to nchar(12), creates TBB114 keyed on the integer A01, then
    ''' calls SubAddTBA003 for codes "1075" and "1076" before recording bycNo.
    ''' </summary>
    Private Sub Update10431(ByRef DB As ClassDB, ByVal bycNo As String)
        ' The progress text embeds bycNo, and Refresh is called at once so the message shows
        ' before the statements below start running.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        ' Clearing first keeps text left by an earlier step from being split and executed a second
        ' time here.
        sb.Clear()

        ' Any value of PubDBType other than "MSSQL" falls into Case Else, so an unrecognised type
        ' gets the char, varchar and double flavour.
        Select Case PubDBType
            Case "MSSQL"
                ' Changing the type of an existing column is the first statement, so the step
                ' fails here, before TBB114 exists, if TBB113.C05 cannot be converted.
                sb.AppendLine("ALTER TABLE TBB113 ALTER COLUMN C05 nchar(12) Null")

                Dim StrSql As String
                ' The whole CREATE TABLE is built as one string and appended as one line, because
                ' every line later becomes one command; a line break inside it would cut it in
                ' two.
                StrSql = " Create Table TBB114"
                StrSql = StrSql & " (A01 int,"
                StrSql = StrSql & " C01 char (6) Null,"
                StrSql = StrSql & " C02 char (10) Null,"
                StrSql = StrSql & " C03 char (10) Null,"
                StrSql = StrSql & " C04 int Null,"
                StrSql = StrSql & " C05 nvarchar (255) Null,"
                StrSql = StrSql & " C06 char (10) Null,"
                StrSql = StrSql & " C07 char (3) Null,"
                StrSql = StrSql & " C08 nvarchar (255) Null,"
                StrSql = StrSql & " PRIMARY KEY  (A01))"
                sb.AppendLine(StrSql)
            Case Else
                ' This branch matches the MSSQL one except that C05 and C08 of TBB114 use varchar
                ' instead of nvarchar.
                sb.AppendLine("ALTER TABLE TBB113 ALTER COLUMN C05 nchar(12) Null")
                Dim StrSql As String
                StrSql = " Create Table TBB114"
                StrSql = StrSql & " (A01 int,"
                StrSql = StrSql & " C01 char (6) Null,"
                StrSql = StrSql & " C02 char (10) Null,"
                StrSql = StrSql & " C03 char (10) Null,"
                StrSql = StrSql & " C04 int Null,"
                StrSql = StrSql & " C05 varchar (255) Null,"
                StrSql = StrSql & " C06 char (10) Null,"
                StrSql = StrSql & " C07 char (3) Null,"
                StrSql = StrSql & " C08 varchar (255) Null,"
                StrSql = StrSql & " PRIMARY KEY  (A01))"
                sb.AppendLine(StrSql)

        End Select


        ' AppendLine ends every statement with a line break, so the text ends in one too. With two
        ' appended statements the split gives three pieces, indexes 0 to 2, and the last holds
        ' nothing but what follows the final break.
        Dim xCmd() As String = sb.ToString().Split(vbCrLf)

        ' Stopping at UBound - 1 skips that trailing piece, so no empty command is executed. In
        ' the example, UBound is 2 and the loop runs 0 and 1.
        For I As Integer = 0 To UBound(xCmd) - 1
            DB.objCmd.CommandText = xCmd(I)
            DB.objCmd.ExecuteNonQuery()
        Next

        ' These calls run only after the DDL loop finishes, so an exception from any ALTER or
        ' CREATE leaves them and the version stamp unexecuted.
        SubAddTBA003(DB, "1075")
        SubAddTBA003(DB, "1076")

        sb.Clear()
        ' The UPDATE has no WHERE, so every row of TBA021 gets C06 = bycNo. It is written last so
        ' the stamp moves only when all earlier statements in the step succeed.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' Keeps the in-memory step number equal to what was just written to TBA021.
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Step that replaces the TBA015 row keyed by PuPOS計時收費 with a freshly built one. Both database
    ''' branches produce the same two statements.
    ''' </summary>
    Private Sub Update10432(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                Dim StrSql As String
                ' The matching row is deleted before the insert, so running the step against a
                ' table that already holds that A01 leaves a single row instead of a duplicate.
                StrSql = " Delete from TBA015 where A01='" & PuPOS計時收費 & "'"
                sb.AppendLine(StrSql)
                Dim ColumnName As String
                ' The column list has 18 names, and the 18 SqlInsert values below fill them by
                ' position. Adding or removing a column means changing both lists in step, and in
                ' both branches.
                ColumnName = "A01,C01,C02,C03,C04,C11,"
                ColumnName = ColumnName & "C21,C22,C23,"
                ColumnName = ColumnName & "C24,C31,C32,C33,C34,C35,C36,C37,C38"
                StrSql = " insert into TBA015 (" & ColumnName & ") values ("
                ' Mapping by position: A01 = PuPOS計時收費, C01 and C03 = PuPOS計時收費名稱, C02 = 0, C04 =
                ' "G", C11 = "", C21 to C24 = 0, C31 and C32 = Cdays, C33 = strUserName, C34 = "",
                ' C35 = "Y", and C36 to C38 = 0.
                StrSql = StrSql & SqlInsert(PuPOS計時收費, False) & ","
                StrSql = StrSql & SqlInsert(PuPOS計時收費名稱, False) & ","
                ' The second SqlInsert argument is True alongside the numeric zeros and False
                ' alongside text values throughout this statement.
                StrSql = StrSql & SqlInsert(0, True) & ","
                StrSql = StrSql & SqlInsert(PuPOS計時收費名稱, False) & ","
                StrSql = StrSql & SqlInsert("G", False) & ","
                StrSql = StrSql & SqlInsert("", False) & ","
                StrSql = StrSql & SqlInsert(0, True) & ","
                StrSql = StrSql & SqlInsert(0, True) & ","
                StrSql = StrSql & SqlInsert(0, True) & ","
                StrSql = StrSql & SqlInsert(0, True) & ","
                StrSql = StrSql & SqlInsert(Cdays, False) & ","
                StrSql = StrSql & SqlInsert(Cdays, False) & ","
                ' Cdays and strUserName are read at the moment the step runs, so the inserted row
                ' carries whatever those globals hold then.
                StrSql = StrSql & SqlInsert(strUserName, False) & ","
                StrSql = StrSql & SqlInsert("", False) & ","
                StrSql = StrSql & SqlInsert("Y", False) & ","
                StrSql = StrSql & SqlInsert(0, True) & ","
                StrSql = StrSql & SqlInsert(0, True) & ","
                StrSql = StrSql & SqlInsert(0, True) & ")"
                sb.AppendLine(StrSql)
            ' Identical to the MSSQL branch; this step needs no type-specific SQL.
            Case Else
                sb.Clear()
                Dim StrSql As String
                StrSql = " Delete from TBA015 where A01='" & PuPOS計時收費 & "'"
                sb.AppendLine(StrSql)
                Dim ColumnName As String
                ColumnName = "A01,C01,C02,C03,C04,C11,"
                ColumnName = ColumnName & "C21,C22,C23,"
                ColumnName = ColumnName & "C24,C31,C32,C33,C34,C35,C36,C37,C38"
                StrSql = " insert into TBA015 (" & ColumnName & ") values ("
                StrSql = StrSql & SqlInsert(PuPOS計時收費, False) & ","
                StrSql = StrSql & SqlInsert(PuPOS計時收費名稱, False) & ","
                StrSql = StrSql & SqlInsert(0, True) & ","
                StrSql = StrSql & SqlInsert(PuPOS計時收費名稱, False) & ","
                StrSql = StrSql & SqlInsert("G", False) & ","
                StrSql = StrSql & SqlInsert("", False) & ","
                StrSql = StrSql & SqlInsert(0, True) & ","
                StrSql = StrSql & SqlInsert(0, True) & ","
                StrSql = StrSql & SqlInsert(0, True) & ","
                StrSql = StrSql & SqlInsert(0, True) & ","
                StrSql = StrSql & SqlInsert(Cdays, False) & ","
                StrSql = StrSql & SqlInsert(Cdays, False) & ","
                StrSql = StrSql & SqlInsert(strUserName, False) & ","
                StrSql = StrSql & SqlInsert("", False) & ","
                StrSql = StrSql & SqlInsert("Y", False) & ","
                StrSql = StrSql & SqlInsert(0, True) & ","
                StrSql = StrSql & SqlInsert(0, True) & ","
                StrSql = StrSql & SqlInsert(0, True) & ")"
                sb.AppendLine(StrSql)
        End Select


        ' Same split-and-run pattern as in Update10431: one command per appended line, skipping
        ' the empty trailing piece.
        Dim xCmd() As String = sb.ToString().Split(vbCrLf)

        For I As Integer = 0 To UBound(xCmd) - 1
            DB.objCmd.CommandText = xCmd(I)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Step that adds C20 to C25 to TBB022 and creates TBB022Q and TBB023Q. There is no existence
    ''' check, so running it on a database that already has these columns or tables makes the first
    ''' failing statement raise, and the version stamp is not written.
    ''' </summary>
    Private Sub Update10433(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()

        Select Case PubDBType
            Case "MSSQL"
                ' Each ADD is a separate line and therefore a separate command, executed in the
                ' order appended, before either CREATE TABLE.
                sb.AppendLine("ALTER TABLE  TBB022 add C20 char(12) null")
                sb.AppendLine("ALTER TABLE  TBB022 add C21 char(12) null")
                sb.AppendLine("ALTER TABLE  TBB022 add C22 char(3) null")
                sb.AppendLine("ALTER TABLE  TBB022 add C23 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE  TBB022 add C24 int null")
                sb.AppendLine("ALTER TABLE  TBB022 add C25 decimal(16,4) null")

                Dim sSQL As String
                ' TBB022Q is keyed on (A01, A02) and skips C03 and C04. Its C20 to C25 carry the
                ' same types as the columns just added to TBB022 in this branch.
                sSQL = "  Create Table TBB022Q"
                sSQL = sSQL & " (A01 nchar (12 ),"
                sSQL = sSQL & " A02 nchar (5),"
                sSQL = sSQL & " C01 char (10) Null,"
                sSQL = sSQL & " C02 nchar (14) Null,"
                sSQL = sSQL & " C05 nvarchar (255) Null,"
                sSQL = sSQL & " C06 char (1) Null,"
                sSQL = sSQL & " C07 decimal (16,4) Null,"
                sSQL = sSQL & " C08 nchar (12) Null,"
                sSQL = sSQL & " C09 nchar (5) Null,"
                sSQL = sSQL & " C10 int Null,"
                sSQL = sSQL & " C11 nvarchar (255) Null,"
                sSQL = sSQL & " C12 char (1) Null,"
                sSQL = sSQL & " C13 nvarchar (255) Null,"
                sSQL = sSQL & " C14 decimal (16,4) Null,"
                sSQL = sSQL & " C15 decimal (16,4) Null,"
                sSQL = sSQL & " C16 varchar (20) Null,"
                sSQL = sSQL & " C17 varchar (20) Null,"
                sSQL = sSQL & " C18 char (19) Null,"
                sSQL = sSQL & " C19 char (19) Null,"
                sSQL = sSQL & " C20 char (12) Null,"
                sSQL = sSQL & " C21 char (12) Null,"
                sSQL = sSQL & " C22 char (3) Null,"
                sSQL = sSQL & " C23 nvarchar (255) Null,"
                sSQL = sSQL & " C24 int Null,"
                sSQL = sSQL & " C25 decimal (16,4) Null,"
                sSQL = sSQL & " C26 nchar (10) Null,"
                sSQL = sSQL & " C27 decimal (16,4) Null,"
                sSQL = sSQL & " C28 int Null,"
                sSQL = sSQL & " C29 decimal (16,4) Null"
                sSQL = sSQL & " PRIMARY KEY  (A01,A02))"

                sb.AppendLine(sSQL)

                ' TBB023Q extends the (A01, A02) key with the integer A03, so several rows can
                ' share one A01/A02 pair.
                sSQL = " Create Table TBB023Q"
                sSQL = sSQL & " (A01 nchar (12 ),"
                sSQL = sSQL & " A02 nchar (5),"
                sSQL = sSQL & " A03 int,"
                sSQL = sSQL & " C01 nchar (26) Null,"
                sSQL = sSQL & " C02 nchar (2) Null,"
                sSQL = sSQL & " C03 decimal (16,4) Null,"
                sSQL = sSQL & " C04 decimal (16,4) Null,"
                sSQL = sSQL & " C05 decimal (16,4) Null,"
                sSQL = sSQL & " C06 decimal (16,4) Null,"
                sSQL = sSQL & " C07 nvarchar (255) Null,"
                sSQL = sSQL & " C08 nvarchar (255) Null,"
                sSQL = sSQL & " C09 decimal (16,4) Null"
                sSQL = sSQL & " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(sSQL)
            Case Else
                ' Non-MSSQL flavour: C25 and every other decimal(16,4) column in this step becomes
                ' double, and nchar and nvarchar become char and varchar.
                sb.AppendLine("ALTER TABLE  TBB022 add C20 char(12) null")
                sb.AppendLine("ALTER TABLE  TBB022 add C21 char(12) null")
                sb.AppendLine("ALTER TABLE  TBB022 add C22 char(3) null")
                sb.AppendLine("ALTER TABLE  TBB022 add C23 varchar(255) null")
                sb.AppendLine("ALTER TABLE  TBB022 add C24 int null")
                sb.AppendLine("ALTER TABLE  TBB022 add C25 double null")
                Dim sSQL As String
                sSQL = "  Create Table TBB022Q"
                sSQL = sSQL & " (A01 char (12 ),"
                sSQL = sSQL & " A02 char (5),"
                sSQL = sSQL & " C01 char (10) Null,"
                sSQL = sSQL & " C02 char (14) Null,"
                sSQL = sSQL & " C05 varchar (255) Null,"
                sSQL = sSQL & " C06 char (1) Null,"
                sSQL = sSQL & " C07 double Null,"
                sSQL = sSQL & " C08 char (12) Null,"
                sSQL = sSQL & " C09 char (5) Null,"
                sSQL = sSQL & " C10 int Null,"
                sSQL = sSQL & " C11 varchar (255) Null,"
                sSQL = sSQL & " C12 char (1) Null,"
                sSQL = sSQL & " C13 varchar (255) Null,"
                sSQL = sSQL & " C14 double Null,"
                sSQL = sSQL & " C15 double Null,"
                sSQL = sSQL & " C16 varchar (20) Null,"
                sSQL = sSQL & " C17 varchar (20) Null,"
                sSQL = sSQL & " C18 char (19) Null,"
                sSQL = sSQL & " C19 char (19) Null,"
                sSQL = sSQL & " C20 char (12) Null,"
                sSQL = sSQL & " C21 char (12) Null,"
                sSQL = sSQL & " C22 char (3) Null,"
                sSQL = sSQL & " C23 varchar (255) Null,"
                sSQL = sSQL & " C24 int Null,"
                sSQL = sSQL & " C25 double Null,"
                sSQL = sSQL & " C26 char (10) Null,"
                sSQL = sSQL & " C27 double Null,"
                sSQL = sSQL & " C28 int Null,"
                sSQL = sSQL & " C29 double Null,"
                sSQL = sSQL & " PRIMARY KEY  (A01,A02))"

                sb.AppendLine(sSQL)

                sSQL = " Create Table TBB023Q"
                sSQL = sSQL & " (A01 char (12 ),"
                sSQL = sSQL & " A02 char (5),"
                sSQL = sSQL & " A03 int,"
                sSQL = sSQL & " C01 char (26) Null,"
                sSQL = sSQL & " C02 char (2) Null,"
                sSQL = sSQL & " C03 double Null,"
                sSQL = sSQL & " C04 double Null,"
                sSQL = sSQL & " C05 double Null,"
                sSQL = sSQL & " C06 double Null,"
                sSQL = sSQL & " C07 varchar (255) Null,"
                sSQL = sSQL & " C08 varchar (255) Null,"
                sSQL = sSQL & " C09 double Null,"
                sSQL = sSQL & " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(sSQL)

        End Select


        ' With eight appended statements in either branch, the split yields nine pieces and the
        ' loop executes indexes 0 to 7.
        Dim xCmd() As String = sb.ToString().Split(vbCrLf)

        For I As Integer = 0 To UBound(xCmd) - 1
            DB.objCmd.CommandText = xCmd(I)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Step that only creates TBB014S, keyed on (A01, A02, A03), with type choices following
    ''' PubDBType as in the other steps.
    ''' </summary>
    Private Sub Update10440(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()

        Select Case PubDBType
            Case "MSSQL"
                ' With no line breaks between the concatenated parts, the table definition stays a
                ' single command after the split.
                Dim sSQL = " Create Table TBB014S"
                sSQL = sSQL & " (A01 nchar (12),"
                sSQL = sSQL & " A02 nchar (5),"
                sSQL = sSQL & " A03 int,"
                sSQL = sSQL & " C01 char (20) Null,"
                sSQL = sSQL & " C02 decimal (16,4) Null,"
                sSQL = sSQL & " C03 nchar (10) Null,"
                sSQL = sSQL & " C04 decimal (16,4) Null,"
                sSQL = sSQL & " C05 int Null,"
                sSQL = sSQL & " C06 decimal (16,4) Null,"
                sSQL = sSQL & " C07 decimal (16,4) Null,"
                sSQL = sSQL & " C08 nvarchar (255) Null,"
                sSQL = sSQL & " C09 nvarchar (255) Null,"
                sSQL = sSQL & " C10 nvarchar (255) Null"
                sSQL = sSQL & " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(sSQL)

            Case Else
                ' Same columns as the MSSQL branch, with decimal(16,4) swapped for double and
                ' nchar or nvarchar swapped for char or varchar.
                Dim sSQL = " Create Table TBB014S"
                sSQL = sSQL & " (A01 char (12),"
                sSQL = sSQL & " A02 char (5),"
                sSQL = sSQL & " A03 int,"
                sSQL = sSQL & " C01 char (20) Null,"
                sSQL = sSQL & " C02 double Null,"
                sSQL = sSQL & " C03 char (10) Null,"
                sSQL = sSQL & " C04 double Null,"
                sSQL = sSQL & " C05 int Null,"
                sSQL = sSQL & " C06 double Null,"
                sSQL = sSQL & " C07 double Null,"
                sSQL = sSQL & " C08 varchar (255) Null,"
                sSQL = sSQL & " C09 varchar (255) Null,"
                sSQL = sSQL & " C10 varchar (255) Null,"
                sSQL = sSQL & " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(sSQL)

        End Select


        Dim xCmd() As String = sb.ToString().Split(vbCrLf)

        For I As Integer = 0 To UBound(xCmd) - 1
            DB.objCmd.CommandText = xCmd(I)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub


    ''' <summary>
    ''' Step that writes fixed values into every row of TBA001 and TBA001M; no table structure
    ''' changes. Both branches build the same two statements.
    ''' </summary>
    Private Sub Update10442(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()

        Select Case PubDBType
            Case "MSSQL"
                Dim sSQL As String
                ' Neither UPDATE has a WHERE clause, so all existing rows are overwritten, not
                ' just a default or current one.
                sSQL = " Update TBA001 set "
                ' The three literal labels each pass through fw and then SqlInsert before being
                ' placed into C738, C739 and C740.
                sSQL = sSQL & String.Format(" C738={0},", SqlInsert(fw("銷貨完畢"), False))
                sSQL = sSQL & String.Format(" C739={0},", SqlInsert(fw("現貨稀少"), False))
                sSQL = sSQL & String.Format(" C740={0}", SqlInsert(fw("現貨充足"), False))
                sb.AppendLine(sSQL)

                ' C773 to C776 all receive "A". The last assignment, C802, has no trailing comma,
                ' so adding a column after it means adding one.
                sSQL = " Update TBA001M set "
                sSQL = sSQL & String.Format(" C773={0},", SqlInsert("A", False))
                sSQL = sSQL & String.Format(" C774={0},", SqlInsert("A", False))
                sSQL = sSQL & String.Format(" C775={0},", SqlInsert("A", False))
                sSQL = sSQL & String.Format(" C776={0},", SqlInsert("A", False))
                ' "2" and "5" are given as strings but with True as the second SqlInsert argument,
                ' the same flag this file uses beside numeric values.
                sSQL = sSQL & String.Format(" C801={0},", SqlInsert("2", True))
                sSQL = sSQL & String.Format(" C802={0}", SqlInsert("5", True))
                sb.AppendLine(sSQL)
            Case Else
                Dim sSQL As String
                sSQL = " Update TBA001 set "
                sSQL = sSQL & String.Format(" C738={0},", SqlInsert(fw("銷貨完畢"), False))
                sSQL = sSQL & String.Format(" C739={0},", SqlInsert(fw("現貨稀少"), False))
                sSQL = sSQL & String.Format(" C740={0}", SqlInsert(fw("現貨充足"), False))
                sb.AppendLine(sSQL)

                sSQL = " Update TBA001M set "
                sSQL = sSQL & String.Format(" C773={0},", SqlInsert("A", False))
                sSQL = sSQL & String.Format(" C774={0},", SqlInsert("A", False))
                sSQL = sSQL & String.Format(" C775={0},", SqlInsert("A", False))
                sSQL = sSQL & String.Format(" C776={0},", SqlInsert("A", False))
                sSQL = sSQL & String.Format(" C801={0},", SqlInsert("2", True))
                sSQL = sSQL & String.Format(" C802={0}", SqlInsert("5", True))
                sb.AppendLine(sSQL)
        End Select
        Dim xCmd() As String = sb.ToString().Split(vbCrLf)

        For I As Integer = 0 To UBound(xCmd) - 1
            DB.objCmd.CommandText = xCmd(I)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
  
    ''' <summary>
    ''' Step with no type-specific SQL: both Select branches are empty, so the work is the
    ''' SubAddTBA003 calls and one flag update, none of which depends on PubDBType.
    ''' </summary>
    Private Sub Update10447(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()


        Select Case PubDBType
            Case "MSSQL"


            Case Else


        End Select
        ' Code "1076" was also passed to SubAddTBA003 in Update10431, so this call runs against a
        ' database where that earlier step has already run for the same code.
        SubAddTBA003(DB, "1076")
        SubAddTBA003(DB, "1077")

        Dim sSQL As String
        ' Runs after both calls, so whatever they write for code "1077" is in place when C04 is
        ' set to 'Y' on rows whose A03 is "1077". With no such row, the update changes nothing and
        ' raises no error.
        sSQL = " Update TBA003 set C04='Y' where A03='1077'"
        DB.objCmd.CommandText = sSQL
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Step that changes no data or schema beyond the version stamp. Both branches are empty, so
    ''' running it only moves TBA021.C06 and PcnMinDBNo to bycNo.
    ''' </summary>
    Private Sub Update10448(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()


        Select Case PubDBType
            Case "MSSQL"


            Case Else


        End Select

        ' The sb.Clear call just above already left nothing to run, and the stamp is written with
        ' a single command rather than the split loop.
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
 
End Module
