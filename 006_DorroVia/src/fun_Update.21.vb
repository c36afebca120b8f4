' Applies a chain of numbered database upgrade steps, one private routine per step, each bringing
' the database to the step number passed in as bycNo. Every routine follows the same path. It
' shows bycNo in the frmLogImage status label and builds SQL statements one per line in the shared
' builder sb, choosing column types by PubDBType. It then splits the statements back apart and
' runs them in order through DB.objCmd, and finally writes bycNo into C06 of every TBA021 row and
' into PcnMinDBNo. Because sb is cleared at the start and end of each routine, the routines must
' run one at a time. No routine catches errors, so a failing statement stops the step before bycNo
' is recorded.
Imports EZTSlogic
Partial Module fun_Update
#Region "update10245"
    ''' <summary>
    ''' Widens C01 of TBA013 and TBA014 to 255 characters and creates TBA107P keyed on A01; the
    ''' MSSQL branch uses nvarchar for text columns and other databases use varchar.
    ''' </summary>
    Private Sub Update10245(ByRef DB As ClassDB, ByVal bycNo As String)
        ' The label reads roughly "upgrading «bycNo», please wait"; Refresh repaints it now, since
        ' the statements that follow run in this method without returning to the form's message
        ' loop.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        ' sb is shared by every routine here; clearing it first keeps text left from an earlier
        ' step out of this batch.
        sb.Clear()
        Dim sSql As String, ArrStr() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("ALTER TABLE TBA013 ALTER COLUMN C01 nvarchar(255) Null")
                sb.AppendLine("ALTER TABLE TBA014 ALTER COLUMN C01 nvarchar(255) Null")
                ' The CREATE statement is assembled in sSql and appended as one line, so the split
                ' below keeps it as a single command.
                sSql = " Create Table TBA107P"
                sSql += " (A01 int,"
                sSql += " C01 char (25) Null,"
                sSql += " C02 nvarchar(255) Null,"
                sSql += " PRIMARY KEY (A01))"
                sb.AppendLine(sSql)
            Case Else
                ' Other databases get varchar(255) with the same ALTER COLUMN statement form.
                sb.AppendLine("ALTER TABLE TBA013 ALTER COLUMN C01 varchar(255) Null")
                sb.AppendLine("ALTER TABLE TBA014 ALTER COLUMN C01 varchar(255) Null")
                sSql = " Create Table TBA107P"
                sSql += " (A01 int,"
                sSql += " C01 char (25) Null,"
                sSql += " C02 varchar(255) Null,"
                sSql += " PRIMARY KEY (A01))"
                sb.AppendLine(sSql)
        End Select
        ' AppendLine ends every statement with a line break, so splitting gives one element per
        ' statement plus a final element holding only what follows the last break, which is no
        ' statement; the loop stops at UBound - 1 to skip it. With three statements the array has
        ' four elements and indexes 0 to 2 run.
        ArrStr = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrStr) - 1
            DB.objCmd.CommandText = ArrStr(i)
            ' Statements run in the order appended, on one command object; an exception here
            ' leaves the method before TBA021 is stamped, and statements that already ran are not
            ' undone by this method.
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        ' With no WHERE clause every TBA021 row gets C06 set to bycNo, so C06 holds the last step
        ' that completed.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        ' PcnMinDBNo changes only after every statement above has succeeded, keeping it in step
        ' with TBA021.C06.
        PcnMinDBNo = bycNo
    End Sub
#End Region
#Region "update10246"
    ''' <summary>
    ''' Replaces empty and NULL C35 values in TBA011 with '2000/01/01'; both branches emit the same
    ''' two statements.
    ''' </summary>
    Private Sub Update10246(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim sSql As String, ArrStr() As String
        Select Case PubDBType
            Case "MSSQL"
                ' Two statements are needed because C35='' is not true for a NULL under SQL
                ' comparison rules, so NULLs need the IS NULL test.
                sSql = "Update TBA011 set C35='2000/01/01' where C35=''"
                sb.AppendLine(sSql)
                sSql = "Update TBA011 set C35='2000/01/01' where C35 is null"
                sb.AppendLine(sSql)
            Case Else
                sSql = "Update TBA011 set C35='2000/01/01' where C35=''"
                sb.AppendLine(sSql)
                sSql = "Update TBA011 set C35='2000/01/01' where C35 is null"
                sb.AppendLine(sSql)
        End Select
        ' Two statements give three elements here, so indexes 0 and 1 run.
        ArrStr = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrStr) - 1
            DB.objCmd.CommandText = ArrStr(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        PcnMinDBNo = bycNo

    End Sub
#End Region
#Region "update10247"
    ''' <summary>
    ''' Copies C43 from the TBB009 row whose A01 matches TBINVO.C17 into TBINVO.C18 wherever C18 is
    ''' blank, and turns zero C38 values in TBA015 into 999.
    ''' </summary>
    Private Sub Update10247(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim sSql As String, ArrStr() As String

        Select Case PubDBType
            Case "MSSQL"
                ' SQL Server accepts UPDATE alias ... FROM with a join, so the statement is
                ' written out directly; rtrim makes a blank-padded C18 count as empty.
                sSql = " update a set a.C18 =b.C43"
                sSql += " FROM TBINVO a inner join TBB009 b on a.C17 = b.A01"
                sSql += " WHERE rtrim(a.c18)=''"
                sb.AppendLine(sSql)

                sSql = " update TBA015 set C38=999 where C38=0"
                sb.AppendLine(sSql)
            Case Else
                ' Other databases get the same update from FT_Update_Join, whose arguments are the
                ' target table, the joined table, the SET clause, the join condition and the WHERE
                ' clause, all referring to the tables as a and b just as the MSSQL form does.
                sSql = FT_Update_Join("TBINVO", "TBB009", "a.C18 =b.C43", "a.C17 = b.A01 ", "rtrim(a.c18)=''")
                sb.AppendLine(sSql)
                sSql = " update TBA015 set C38=999 where C38=0"
                sb.AppendLine(sSql)
        End Select
        ArrStr = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrStr) - 1
            DB.objCmd.CommandText = ArrStr(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region
#Region "update10251"
    ''' <summary>
    ''' Adds C12 to C18 to TBB012, C54 to C57 to TBA011 and C17 to TBBCostAvg, then fills the new
    ''' columns so existing rows do not keep NULL.
    ''' </summary>
    Private Sub Update10251(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim ArrStr() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' Each ADD must come before the UPDATE that fills it; the split-and-run loop keeps
                ' the appended order.
                sb.AppendLine("ALTER TABLE TBB012 add C12 char(8) null")
                sb.AppendLine("ALTER TABLE TBB012 add C13 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBB012 add C14 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBB012 add C15 char(1) null")
                sb.AppendLine("ALTER TABLE TBB012 add C16 char(1) null")
                sb.AppendLine("ALTER TABLE TBB012 add C17 decimal(16,2) null")
                sb.AppendLine("ALTER TABLE TBB012 add C18 decimal(16,2) null")
                ' New text columns start as '' and amounts as 0.
                sb.AppendLine("Update TBB012 set C12='',C13='',C14='',C15='',C16='',C17=0,C18=0")

                sb.AppendLine("ALTER TABLE TBA011 add C54 char(1) null")
                sb.AppendLine("ALTER TABLE TBA011 add C55 char(1) null")
                sb.AppendLine("ALTER TABLE TBA011 add C56 char(1) null")
                sb.AppendLine("ALTER TABLE TBA011 add C57 char(1) null")
                ' The four new TBA011 flags start as 'N'.
                sb.AppendLine("Update TBA011 set C54='N',C55='N',C56='N',C57='N'")

                sb.AppendLine("ALTER TABLE TBBCostAvg add C17 decimal(11,2) null")
                sb.AppendLine("Update TBBCostAvg Set C17=0")
            Case Else
                sb.Clear()
                sb.AppendLine("ALTER TABLE  TBB012 add C12 char(8) null")
                sb.AppendLine("ALTER TABLE  TBB012 add C13 varchar(255) null")
                sb.AppendLine("ALTER TABLE  TBB012 add C14 varchar(255) null")
                sb.AppendLine("ALTER TABLE  TBB012 add C15 char(1) null")
                sb.AppendLine("ALTER TABLE  TBB012 add C16 char(1) null")
                ' Other databases use double where MSSQL uses decimal(16,2).
                sb.AppendLine("ALTER TABLE  TBB012 add C17 double null")
                sb.AppendLine("ALTER TABLE  TBB012 add C18 double null")
                sb.AppendLine("Update TBB012 set C12='',C13='',C14='',C15='',C16='',C17=0,C18=0")

                sb.AppendLine("ALTER TABLE  TBA011 add C54 char(1) null")
                sb.AppendLine("ALTER TABLE  TBA011 add C55 char(1) null")
                sb.AppendLine("ALTER TABLE  TBA011 add C56 char(1) null")
                sb.AppendLine("ALTER TABLE  TBA011 add C57 char(1) null")
                sb.AppendLine("Update TBA011 set C54='N',C55='N',C56='N',C57='N'")

                ' Here TBBCostAvg.C17 is added with DEFAULT 0 and gets no follow-up UPDATE, unlike
                ' the MSSQL branch.
                sb.AppendLine("ALTER TABLE TBBCostAvg add C17 double DEFAULT 0")
        End Select
        ArrStr = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrStr) - 1
            DB.objCmd.CommandText = ArrStr(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region
#Region "update10252"
    ''' <summary>
    ''' Adds C19 to TBB012 and fills it from a source table chosen by each row's C10 code, then
    ''' gives every row still empty the value 10010. Both branches emit the same statements.
    ''' </summary>
    Private Sub Update10252(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim sSql As String, ArrStr() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBB012 add C19 nchar(5) null")
                ' Setting C19 to '' first gives the last statement a single value to look for; a
                ' row that no join below updates keeps '' until then.
                sb.AppendLine("Update TBB012 set C19=''")

                ' Each call updates only rows with one C10 code, joining C11 to A01 of that code's
                ' table: 'Y' reads C63 of TBB009L, 'S' and 'V' read C43 of TBB009, 'U' reads C43
                ' of TBB009R, 'A' reads C11 of TBB018, 'I' reads C18 of TBB014 and 'R' reads C13
                ' of TBB016.
                sSql = FT_Update_Join("TBB012", "TBB009L", "a.C19=b.C63", "a.C11=b.A01", "a.C10='Y'")
                sb.AppendLine(sSql)

                sSql = FT_Update_Join("TBB012", "TBB009", "a.C19=b.C43", "a.C11=b.A01", "a.C10='S'")
                sb.AppendLine(sSql)

                sSql = FT_Update_Join("TBB012", "TBB009R", "a.C19=b.C43", "a.C11=b.A01", "a.C10='U'")
                sb.AppendLine(sSql)

                sSql = FT_Update_Join("TBB012", "TBB009", "a.C19=b.C43", "a.C11=b.A01", "a.C10='V'")
                sb.AppendLine(sSql)

                sSql = FT_Update_Join("TBB012", "TBB018", "a.C19=b.C11", "a.C11=b.A01", "a.C10='A'")
                sb.AppendLine(sSql)

                sSql = FT_Update_Join("TBB012", "TBB014", "a.C19=b.C18", "a.C11=b.A01", "a.C10='I'")
                sb.AppendLine(sSql)

                sSql = FT_Update_Join("TBB012", "TBB016", "a.C19=b.C13", "a.C11=b.A01", "a.C10='R'")
                sb.AppendLine(sSql)

                ' String.Format inserts 10010 unquoted. For example, a row with C10='S' whose C11
                ' has no TBB009 match, or a row whose code is none of those listed, ends with C19
                ' = 10010.
                sSql = String.Format(" Update TBB012 Set C19={0} where C19=''", "10010")
                sb.AppendLine(sSql)
            Case Else
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBB012 add C19 nchar(5) null")
                sb.AppendLine("Update TBB012 set C19=''")

                sSql = FT_Update_Join("TBB012", "TBB009L", "a.C19=b.C63", "a.C11=b.A01", "a.C10='Y'")
                sb.AppendLine(sSql)

                sSql = FT_Update_Join("TBB012", "TBB009", "a.C19=b.C43", "a.C11=b.A01", "a.C10='S'")
                sb.AppendLine(sSql)

                sSql = FT_Update_Join("TBB012", "TBB009R", "a.C19=b.C43", "a.C11=b.A01", "a.C10='U'")
                sb.AppendLine(sSql)

                sSql = FT_Update_Join("TBB012", "TBB009", "a.C19=b.C43", "a.C11=b.A01", "a.C10='V'")
                sb.AppendLine(sSql)

                sSql = FT_Update_Join("TBB012", "TBB018", "a.C19=b.C11", "a.C11=b.A01", "a.C10='A'")
                sb.AppendLine(sSql)

                sSql = FT_Update_Join("TBB012", "TBB014", "a.C19=b.C18", "a.C11=b.A01", "a.C10='I'")
                sb.AppendLine(sSql)

                sSql = FT_Update_Join("TBB012", "TBB016", "a.C19=b.C13", "a.C11=b.A01", "a.C10='R'")
                sb.AppendLine(sSql)

                sSql = String.Format(" Update TBB012 Set C19={0} where C19=''", "10010")
                sb.AppendLine(sSql)

        End Select
        ' Ten statements give eleven elements here, so indexes 0 to 9 run.
        ArrStr = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrStr) - 1
            DB.objCmd.CommandText = ArrStr(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region
#Region "update10253"
    ''' <summary>
    ''' Sets C48 to 'Y' on every TBA011 row and adds the same five columns C51 to C55 to TBB009T,
    ''' TBB009, TBB009R and TBB009D, filling the amounts with 0 and the flags with ''.
    ''' </summary>
    Private Sub Update10253(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim ArrStr() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' where 1=1 is always true, so every row changes.
                sb.AppendLine("update tba011 set C48='Y' where 1=1")


                ' The same group of five ADDs followed by one UPDATE repeats for each of the four
                ' tables, so each table is filled right after its columns exist.
                sb.AppendLine("ALTER TABLE TBB009T add C51 decimal(16,2) null")
                sb.AppendLine("ALTER TABLE TBB009T add C52 decimal(16,2) null")
                sb.AppendLine("ALTER TABLE TBB009T add C53 char(1) null")
                sb.AppendLine("ALTER TABLE TBB009T add C54 char(1) null")
                sb.AppendLine("ALTER TABLE TBB009T add C55 decimal(16,2) null")
                sb.AppendLine("Update TBB009T set C51=0,C52=0,C53='',C54='',C55=0")


                sb.AppendLine("ALTER TABLE TBB009 add C51 decimal(16,2) null")
                sb.AppendLine("ALTER TABLE TBB009 add C52 decimal(16,2) null")
                sb.AppendLine("ALTER TABLE TBB009 add C53 char(1) null")
                sb.AppendLine("ALTER TABLE TBB009 add C54 char(1) null")
                sb.AppendLine("ALTER TABLE TBB009 add C55 decimal(16,2) null")
                sb.AppendLine("Update TBB009 set C51=0,C52=0,C53='',C54='',C55=0")

                sb.AppendLine("ALTER TABLE TBB009R add C51 decimal(16,2) null")
                sb.AppendLine("ALTER TABLE TBB009R add C52 decimal(16,2) null")
                sb.AppendLine("ALTER TABLE TBB009R add C53 char(1) null")
                sb.AppendLine("ALTER TABLE TBB009R add C54 char(1) null")
                sb.AppendLine("ALTER TABLE TBB009R add C55 decimal(16,2) null")
                sb.AppendLine("Update TBB009R set C51=0,C52=0,C53='',C54='',C55=0")

                sb.AppendLine("ALTER TABLE TBB009D add C51 decimal(16,2) null")
                sb.AppendLine("ALTER TABLE TBB009D add C52 decimal(16,2) null")
                sb.AppendLine("ALTER TABLE TBB009D add C53 char(1) null")
                sb.AppendLine("ALTER TABLE TBB009D add C54 char(1) null")
                sb.AppendLine("ALTER TABLE TBB009D add C55 decimal(16,2) null")
                sb.AppendLine("Update TBB009D set C51=0,C52=0,C53='',C54='',C55=0")
            Case Else
                sb.Clear()
                sb.AppendLine("update tba011 set C48='Y' where 1=1")

                ' Outside MSSQL the amount columns are double instead of decimal(16,2).
                sb.AppendLine("ALTER TABLE TBB009T add C51 double null")
                sb.AppendLine("ALTER TABLE TBB009T add C52 double null")
                sb.AppendLine("ALTER TABLE TBB009T add C53 char(1) null")
                sb.AppendLine("ALTER TABLE TBB009T add C54 char(1) null")
                sb.AppendLine("ALTER TABLE TBB009T add C55 double null")
                sb.AppendLine("Update TBB009T set C51=0,C52=0,C53='',C54='',C55=0")

                sb.AppendLine("ALTER TABLE TBB009 add C51 double null")
                sb.AppendLine("ALTER TABLE TBB009 add C52 double null")
                sb.AppendLine("ALTER TABLE TBB009 add C53 char(1) null")
                sb.AppendLine("ALTER TABLE TBB009 add C54 char(1) null")
                sb.AppendLine("ALTER TABLE TBB009 add C55 double null")
                sb.AppendLine("Update TBB009 set C51=0,C52=0,C53='',C54='',C55=0")

                sb.AppendLine("ALTER TABLE TBB009R add C51 double null")
                sb.AppendLine("ALTER TABLE TBB009R add C52 double null")
                sb.AppendLine("ALTER TABLE TBB009R add C53 char(1) null")
                sb.AppendLine("ALTER TABLE TBB009R add C54 char(1) null")
                sb.AppendLine("ALTER TABLE TBB009R add C55 double null")
                sb.AppendLine("Update TBB009R set C51=0,C52=0,C53='',C54='',C55=0")

                sb.AppendLine("ALTER TABLE TBB009D add C51 double null")
                sb.AppendLine("ALTER TABLE TBB009D add C52 double null")
                sb.AppendLine("ALTER TABLE TBB009D add C53 char(1) null")
                sb.AppendLine("ALTER TABLE TBB009D add C54 char(1) null")
                sb.AppendLine("ALTER TABLE TBB009D add C55 double null")
                sb.AppendLine("Update TBB009D set C51=0,C52=0,C53='',C54='',C55=0")
        End Select
        ArrStr = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrStr) - 1
            DB.objCmd.CommandText = ArrStr(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region
#Region "update10254"
    ''' <summary>
    ''' Inserts one fixed row into TBA012 with key '7416'; both branches emit the same INSERT.
    ''' </summary>
    Private Sub Update10254(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim ArrStr() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' C07 is the value Cdays() returns when the step runs, concatenated into the
                ' statement text.
                sb.AppendLine(" insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) values ('7416','支付物流商運費',0,'B','B','Y','C','" & Cdays() & "','B')")
            Case Else
                sb.Clear()
                sb.AppendLine(" insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) values ('7416','支付物流商運費',0,'B','B','Y','C','" & Cdays() & "','B')")
        End Select
        ArrStr = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrStr) - 1
            DB.objCmd.CommandText = ArrStr(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region
#Region "update10255"
    ''' <summary>
    ''' Creates TBA112CUS keyed on (A01, A02) and TBA112ITEM keyed on (A01, A02, A03), then adds C13
    ''' and C14 to TBA112 and sets both to 'Y'.
    ''' </summary>
    Private Sub Update10255(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim sSql As String, ArrStr() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sSql = " Create Table TBA112CUS"
                sSql += " (A01 char(5),"
                sSql += " A02 char (5),"
                sSql += " PRIMARY KEY (A01,A02))"
                sb.AppendLine(sSql)

                sSql = " Create Table TBA112ITEM"
                sSql += " (A01 char(5),"
                ' TBA112ITEM.A02 is nchar under MSSQL and char elsewhere.
                sSql += " A02 nchar (25),"
                sSql += " A03 char (1),"
                sSql += " PRIMARY KEY (A01,A02,A03))"
                sb.AppendLine(sSql)

                sb.AppendLine("ALTER TABLE TBA112 add C13 char(1) null")
                sb.AppendLine("ALTER TABLE TBA112 add C14 char(1) null")
                ' Existing TBA112 rows get 'Y' in both new columns.
                sb.AppendLine("Update TBA112 set C13='Y',C14='Y'")
            Case Else
                sb.Clear()
                sSql = " Create Table TBA112CUS"
                sSql += " (A01 char(5),"
                sSql += " A02 char (5) ,"
                sSql += " PRIMARY KEY (A01,A02))"
                sb.AppendLine(sSql)

                sSql = " Create Table TBA112ITEM"
                sSql += " (A01 char(5),"
                sSql += " A02 char (25) ,"
                sSql += " A03 char (1) ,"
                sSql += " PRIMARY KEY (A01,A02,A03))"
                sb.AppendLine(sSql)
                sb.AppendLine("ALTER TABLE TBA112 add C13 char(1) null")
                sb.AppendLine("ALTER TABLE TBA112 add C14 char(1) null")
                sb.AppendLine("Update TBA112 set C13='Y',C14='Y'")
        End Select
        ArrStr = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrStr) - 1
            DB.objCmd.CommandText = ArrStr(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region
#Region "update10256"
    ''' <summary>
    ''' Adds C15 ('N') to TBA112, C31 ('') to TBA007 together with a new TBA007DEP table keyed on
    ''' A01, and C02 (0) and C03 ('Y') to TBA011PrTy.
    ''' </summary>
    Private Sub Update10256(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim sSql As String, ArrStr() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBA112 add C15 char(1) null")
                sb.AppendLine("Update TBA112 set C15='N'")

                sb.AppendLine("ALTER TABLE TBA007 add C31 char(5) null")
                sb.AppendLine("Update TBA007 set C31=''")
                ' TBA007DEP.C01 is nvarchar under MSSQL and varchar elsewhere; building the CREATE
                ' in sSql keeps it on one line.
                sSql = " Create Table TBA007DEP"
                sSql += " (A01 char(5),"
                sSql += " C01 nvarchar (255),"
                sSql += " PRIMARY KEY (A01))"
                sb.AppendLine(sSql)


                sb.AppendLine("ALTER TABLE TBA011PrTy add C02 decimal(16,2) null")
                sb.AppendLine("ALTER TABLE TBA011PrTy add C03 char(1) null")
                sb.AppendLine("Update TBA011PrTy set C02=0,C03='Y'")
            Case Else
                sb.Clear()
                ' As in the MSSQL branch, each new column is filled right after it is added.
                sb.AppendLine("ALTER TABLE TBA112 add C15 char(1) null")
                sb.AppendLine("Update TBA112 set C15='N'")

                sb.AppendLine("ALTER TABLE TBA007 add C31 char(5) null")
                sb.AppendLine("Update TBA007 set C31=''")
                sSql = " Create Table TBA007DEP"
                sSql += " (A01 char(5),"
                sSql += " C01 varchar (255),"
                sSql += " PRIMARY KEY (A01))"
                sb.AppendLine(sSql)

                sb.AppendLine("ALTER TABLE TBA011PrTy add C02 double null")
                sb.AppendLine("ALTER TABLE TBA011PrTy add C03 char(1) null")
                sb.AppendLine("Update TBA011PrTy set C02=0,C03='Y'")
        End Select
        ArrStr = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrStr) - 1
            DB.objCmd.CommandText = ArrStr(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region
#Region "update10257"
    ''' <summary>
    ''' Sets C113 to 'B' on every TBA001 row and adds C04 to TBA011PrTy, initialized to 0.
    ''' </summary>
    Private Sub Update10257(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim ArrStr() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("Update TBA001 set C113='B'")

                sb.AppendLine("ALTER TABLE TBA011PrTy add C04 decimal(16,2) null")
                sb.AppendLine("Update TBA011PrTy set C04=0")
            Case Else
                sb.Clear()
                sb.AppendLine("Update TBA001 set C113='B'")

                ' Outside MSSQL, C04 is double instead of decimal(16,2).
                sb.AppendLine("ALTER TABLE TBA011PrTy add C04 double null")
                sb.AppendLine("Update TBA011PrTy set C04=0")
        End Select
        ArrStr = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrStr) - 1
            DB.objCmd.CommandText = ArrStr(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region
#Region "update10258"
    ''' <summary>
    ''' Adds C56 char(10) to TBA037 and sets it to '' on existing rows; both branches are identical.
    ''' </summary>
    Private Sub Update10258(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim ArrStr() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBA037 add C56 char(10) null")
                sb.AppendLine("Update TBA037 set C56=''")

            Case Else
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBA037 add C56 char(10) null")
                sb.AppendLine("Update TBA037 set C56=''")

        End Select
        ' Two statements give three elements, of which indexes 0 and 1 run.
        ArrStr = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArrStr) - 1
            DB.objCmd.CommandText = ArrStr(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region

End Module
