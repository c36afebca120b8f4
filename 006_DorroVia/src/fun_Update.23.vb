' Runs numbered database upgrade steps, one private routine per step, each writing its own step
' number as the stored database version. Every routine follows the same path. It shows a progress
' message on frmLogImage, then collects its SQL in the shared sb buffer, one statement per line.
' Column types depend on PubDBType: nvarchar and decimal(16,2) for "MSSQL", varchar and double
' otherwise. It then splits the buffer on carriage returns and runs each piece through DB.objCmd.
' The version stamp in TBA021.C06 and PcnMinDBNo is written after the loop, so a statement that
' raises an error leaves the stamp at the earlier step. Steps depend on each other; for example,
' Update10286 alters the TBB013M table that Update10280 creates, so 10280 must run first.
Imports MessagingToolkit.QRCode.Codec
Imports System.Text
Imports EZTSlogic
Partial Module fun_Update

    ''' <summary>
    ''' Creates TBB013M keyed on a five-character A01, with one numeric column (C04) and text and
    ''' flag columns, then stamps bycNo as the version.
    ''' </summary>
    Private Sub Update10280(ByRef DB As ClassDB, ByVal bycNo As String)
        ' Shows which step is running. Refresh repaints the form at once, because the statements
        ' below run on the same thread and would otherwise hold up the redraw.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryDim() As String
        ' sb is shared module state, so it is cleared before use to drop any text left by an
        ' earlier caller.
        Dim strSQL As String = "" : sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                strSQL = " Create Table TBB013M"
                strSQL &= " (A01 char (5),"
                strSQL &= " C01 char (1) Null,"
                strSQL &= " C02 char (20) Null,"
                strSQL &= " C03 nvarchar(255) Null,"
                strSQL &= " C04 decimal (16,2) Null,"
                strSQL &= " C05 nvarchar(255) Null,"
                strSQL &= " C06 char (1) Null,"
                strSQL &= " PRIMARY KEY (A01))"
                sb.AppendLine(strSQL)
            Case Else
                sb.Clear()
                strSQL = " Create Table TBB013M"
                strSQL &= " (A01 char (5),"
                strSQL &= " C01 char (1) Null,"
                strSQL &= " C02 char (20) Null,"
                strSQL &= " C03 varchar(255) Null,"
                strSQL &= " C04 double Null,"
                strSQL &= " C05 varchar(255) Null,"
                strSQL &= " C06 char (1) Null,"
                strSQL &= " PRIMARY KEY (A01))"
                sb.AppendLine(strSQL)
        End Select

        ' On Windows, AppendLine ends each line with CR LF, so splitting on CR alone leaves a LF
        ' at the start of every piece after the first, which SQL treats as whitespace. It also
        ' leaves one empty piece after the final CR. With statements "A" and "B" the pieces are
        ' "A", LF+"B" and an empty string; UBound is 2, so the loop runs for i = 0 and 1 and never
        ' sends the empty piece.
        aryDim = sb.ToString.Split(CChar(vbCr))
        ' Each piece becomes one command, so every statement must be appended as a single line; a
        ' statement spread over several AppendLine calls would be sent in fragments.
        For i = 0 To UBound(aryDim) - 1
            DB.objCmd.CommandText = aryDim(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' Records the step as the database version. The update has no WHERE clause, so every row
        ' of TBA021 receives bycNo. It is reached only if no statement above raised an error.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' Keeps the in-memory copy equal to the value just written to TBA021.C06.
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Adds four nullable columns to TBB014 and fills them on existing rows: C20 gets 0, C21 and
    ''' C23 get empty text, and C22 gets 'N'.
    ''' </summary>
    Private Sub Update10281(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        sb.Clear()
        Dim aryDim() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBB014 add C20 decimal (16,2) null")
                sb.AppendLine("ALTER TABLE TBB014 add C21 nvarchar (255) null")
                sb.AppendLine("ALTER TABLE TBB014 add C22 char (1) null")
                sb.AppendLine("ALTER TABLE TBB014 add C23 nvarchar (255) null")

                ' ALTER TABLE add leaves the new columns NULL on existing rows, and this update
                ' fills them. It must come after the four ALTERs in the buffer, because the
                ' columns do not exist before they run.
                sb.AppendLine("Update TBB014 set C20=0,C21='',C22='N',C23=''")
            Case Else
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBB014 add C20 double null")
                sb.AppendLine("ALTER TABLE TBB014 add C21 varchar (255) null")
                sb.AppendLine("ALTER TABLE TBB014 add C22 char (1) null")
                sb.AppendLine("ALTER TABLE TBB014 add C23 varchar (255) null")

                sb.AppendLine("Update TBB014 set C20=0,C21='',C22='N',C23=''")
        End Select
        aryDim = sb.ToString.Split(CChar(vbCr))
        For i = 0 To UBound(aryDim) - 1
            DB.objCmd.CommandText = aryDim(i)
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
    ''' Rebuilds TBB005.C03 from line data. It sums TBB011L.C02 per (C01, A02, C63) over TBB009L
    ''' headers whose C45 is '1', then writes each sum into the matching TBB005 row. After that it
    ''' calls SubAddTBA003 and stamps the version.
    ''' </summary>
    Private Sub Update10282(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryDim() As String
        Dim strSQL As String = "" : sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' SELECT INTO builds the temporary table from the grouped result. The aliases A01,
                ' A02, A03 and C03 line up with TBB005's key and target column for the join update
                ' below. Example: two TBB011L lines of 3 and 4 with the same C01, under headers
                ' sharing A02 and C63, give one row with C03 = 7.
                strSQL = "Select b.C01 as A01,a.A02,a.C63 as A03,sum(b.C02) as C03 "
                strSQL &= String.Format(" into {0} from TBB009L a ", Ft_TableTemp("TBB00520161130"))
                strSQL &= " inner join TBB011L b on a.A01=b.A01 where a.C45='1' Group by b.C01,a.A02,a.C63"
                sb.AppendLine(strSQL)
                ' Zeroes every row first, so TBB005 rows that the join below does not reach end at
                ' 0 instead of keeping their old value.
                strSQL = " Update TBB005 set C03=0"
                sb.AppendLine(strSQL)
                ' Ft_Update_Join receives the target table, the temporary table, the set clause
                ' and the join condition. The fragments name TBB005 as a and the temporary table
                ' as b, and match on all three key columns.
                strSQL = Ft_Update_Join("TBB005", Ft_TableTemp("TBB00520161130"), "a.C03=b.C03", "a.A01=b.A01 and a.A02=b.A02 and a.A03=b.A03")
                sb.AppendLine(strSQL)
            Case Else
                sb.Clear()
                strSQL = "Select b.C01 as A01,a.A02,a.C63 as A03,sum(b.C02) as C03 "
                strSQL &= String.Format(" into {0} from TBB009L a ", Ft_TableTemp("TBB00520161130"))
                strSQL &= " inner join TBB011L b on a.A01=b.A01 where a.C45='1' Group by b.C01,a.A02,a.C63"
                sb.AppendLine(strSQL)
                strSQL = " Update TBB005 set C03=0"
                sb.AppendLine(strSQL)
                strSQL = Ft_Update_Join("TBB005", Ft_TableTemp("TBB00520161130"), "a.C03=b.C03", "a.A01=b.A01 and a.A02=b.A02 and a.A03=b.A03")
                sb.AppendLine(strSQL)
        End Select
        aryDim = sb.ToString.Split(CChar(vbCr))
        For i = 0 To UBound(aryDim) - 1
            DB.objCmd.CommandText = aryDim(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        ' Runs after the TBB005 rebuild and before the version stamp, so if it raises an error the
        ' step is not recorded.
        SubAddTBA003(DB, "1072")

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Sets TBB015.C06 to 100 on every row. It then adds C19 (12 characters) and C20 (one
    ''' character) to TBA002 and fills them with empty text and 'N'; MSSQL uses nchar, other
    ''' databases char.
    ''' </summary>
    Private Sub Update10283(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryDim() As String
        Dim strSQL As String = "" : sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                strSQL = " Update TBB015 set C06=100"
                sb.AppendLine(strSQL)
                sb.AppendLine("ALTER TABLE TBA002 add C19 nchar (12) null")
                sb.AppendLine("ALTER TABLE TBA002 add C20 nchar (1) null")
                strSQL = " Update TBA002 set C19='',C20='N'"
                sb.AppendLine(strSQL)
            Case Else
                sb.Clear()
                strSQL = " Update TBB015 set C06=100"
                sb.AppendLine(strSQL)

                sb.AppendLine("ALTER TABLE TBA002 add C19 char (12) null")
                sb.AppendLine("ALTER TABLE TBA002 add C20 char (1) null")
                strSQL = " Update TBA002 set C19='',C20='N'"
                sb.AppendLine(strSQL)
        End Select
        aryDim = sb.ToString.Split(CChar(vbCr))
        For i = 0 To UBound(aryDim) - 1
            DB.objCmd.CommandText = aryDim(i)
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
    ''' Replaces TBA011WH with a new definition keyed on (A01, A02), then sets TBA001.C751 to 'B' on
    ''' every row.
    ''' </summary>
    Private Sub Update10284(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim aryDim() As String
        Dim strSQL As String = "" : sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' The drop runs before the create so the new definition does not collide with the
                ' old table; any rows already in TBA011WH are discarded. The drop needs the table
                ' to exist. If it raises an error, neither the create nor the version stamp runs.
                strSQL = " Drop Table TBA011WH"
                sb.AppendLine(strSQL)
                strSQL = " Create Table TBA011WH"
                strSQL &= " (A01 nchar (26),"
                strSQL &= " A02 nchar (5),"
                ' C01 to C03 carry no Null clause, unlike the other data columns, so their
                ' nullability follows the database default.
                strSQL &= " C01 decimal (16,2),"
                strSQL &= " C02 decimal (16,2),"
                strSQL &= " C03 decimal (16,2),"
                strSQL &= " C04 char (1) Null,"
                strSQL &= " C05 nvarchar(255) Null,"
                strSQL &= " PRIMARY KEY (A01,A02))"
                sb.AppendLine(strSQL)

                strSQL = " Update TBA001 Set C751='B'"
                sb.AppendLine(strSQL)
            Case Else
                sb.Clear()
                strSQL = " Drop Table TBA011WH"
                sb.AppendLine(strSQL)
                strSQL = " Create Table TBA011WH"
                strSQL &= " (A01 char (26),"
                strSQL &= " A02 char (5),"
                strSQL &= " C01 double,"
                strSQL &= " C02 double,"
                strSQL &= " C03 double,"
                strSQL &= " C04 char (1) Null,"
                strSQL &= " C05 varchar(255) Null,"
                strSQL &= " PRIMARY KEY (A01,A02))"
                sb.AppendLine(strSQL)

                strSQL = " Update TBA001 Set C751='B'"
                sb.AppendLine(strSQL)
        End Select

        aryDim = sb.ToString.Split(CChar(vbCr))
        For i = 0 To UBound(aryDim) - 1
            DB.objCmd.CommandText = aryDim(i)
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
    ''' Changes TBA110.C07 to int, with the same statement in both branches. Any existing value that
    ''' cannot convert to int makes the ALTER fail, and the step is then not stamped.
    ''' </summary>
    Private Sub Update10285(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        sb.Clear()
        Dim aryDim() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBA110 ALTER COLUMN C07 int")
            Case Else
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBA110 ALTER COLUMN C07 int")
        End Select
        aryDim = sb.ToString.Split(CChar(vbCr))
        For i = 0 To UBound(aryDim) - 1
            DB.objCmd.CommandText = aryDim(i)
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
    ''' Extends TBB013M, which Update10280 creates, and fills the new C07 and C08 with empty text.
    ''' It then sets three flag columns on TBA001 and TBA001WH to 'A'.
    ''' </summary>
    Private Sub Update10286(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryDim() As String
        Dim strSQL As String = "" : sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBB013M add C07 nchar (5) null")
                sb.AppendLine("ALTER TABLE TBB013M add C08 nvarchar (255) null")
                strSQL = " Update TBB013M set C07='',C08=''"
                sb.AppendLine(strSQL)


                ' The <> 'A' filter skips rows that are already 'A'. Rows where the column is NULL
                ' also fail the comparison, so they keep NULL.
                sb.AppendLine(" Update TBA001 set C704='A' Where C704 <> 'A'")
                sb.AppendLine(" Update TBA001 set C51='A' Where C51 <> 'A'")
                sb.AppendLine(" Update TBA001WH set C152='A' Where C152 <> 'A'")

            Case Else
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBB013M add C07 char (5) null")
                sb.AppendLine("ALTER TABLE TBB013M add C08 varchar (255) null")
                strSQL = " Update TBB013M set C07='',C08=''"
                sb.AppendLine(strSQL)

                sb.AppendLine(" Update TBA001 set C704='A' Where C704 <> 'A'")
                sb.AppendLine(" Update TBA001 set C51='A' Where C51 <> 'A'")
                sb.AppendLine(" Update TBA001WH set C152='A' Where C152 <> 'A'")
        End Select
        aryDim = sb.ToString.Split(CChar(vbCr))
        For i = 0 To UBound(aryDim) - 1
            DB.objCmd.CommandText = aryDim(i)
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
    ''' Creates TBBEMAIL with a five-character key, one flag column and three 255-character text
    ''' columns.
    ''' </summary>
    Private Sub Update10287(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryDim() As String
        ' Neither branch below clears sb again, so this clear is what keeps earlier text out of
        ' the CREATE statement.
        Dim strSQL As String = "" : sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                strSQL = " Create Table TBBEMAIL"
                strSQL &= " (A01 char (5),"
                strSQL &= " C01 char (1) Null,"
                strSQL &= " C02 nvarchar(255) Null,"
                strSQL &= " C03 nvarchar(255) Null,"
                strSQL &= " C04 nvarchar(255) Null,"
                strSQL &= " PRIMARY KEY (A01))"
                sb.AppendLine(strSQL)

            Case Else
                strSQL = " Create Table TBBEMAIL"
                strSQL &= " (A01 char (5),"
                strSQL &= " C01 char (1) Null,"
                strSQL &= " C02 varchar(255) Null,"
                strSQL &= " C03 varchar(255) Null,"
                strSQL &= " C04 varchar(255) Null,"
                strSQL &= " PRIMARY KEY (A01))"
                sb.AppendLine(strSQL)
        End Select
        aryDim = sb.ToString.Split(CChar(vbCr))
        For i = 0 To UBound(aryDim) - 1
            DB.objCmd.CommandText = aryDim(i)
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
    ''' Rebuilds TBB005.C04 from outstanding amounts in TBB023. For each TBB023 row whose C03
    ''' exceeds C06 and whose TBB022 header C06 is not 'Y', the difference C03 - C06 is summed per
    ''' (C01, A02, header C09).
    ''' </summary>
    Private Sub Update10288(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryDim() As String
        Dim strSQL As String = "" : sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' Example: two rows under one key with C03 - C06 of 10 - 4 and 5 - 5. The second
                ' is dropped by the > 0 filter, giving C04 = 6. The constant columns C01, C02, C03
                ' and C05 only fill out the shape; the join update copies C04 alone.
                strSQL = " Select a.C01 as A01,a.A02,b.C09 as A03,0 as C01,"
                strSQL &= " '' as C02 ,0 as C03,sum(a.C03-a.C06) as C04,0 as C05"
                strSQL &= String.Format(" into {0} from TBB023 a ", Ft_TableTemp("TBB02320161227"))
                strSQL &= " inner join TBB022 b on a.A01=b.A01 and a.A02=b.A02"
                strSQL &= " where a.C03-a.C06>0"
                ' Headers whose C06 is NULL are excluded as well, because the comparison is not
                ' true for NULL.
                strSQL &= " and b.C06<>'Y'"
                strSQL &= " Group by a.C01,a.A02,b.C09"
                sb.AppendLine(strSQL)
                ' Clears C04 on all rows so that keys with nothing outstanding end at 0 after the
                ' join update.
                strSQL = " Update TBB005 set C04=0"
                sb.AppendLine(strSQL)
                strSQL = Ft_Update_Join("TBB005", Ft_TableTemp("TBB02320161227"), "a.C04=b.C04", "a.A01=b.A01 and a.A02=b.A02 and a.A03=b.A03")
                sb.AppendLine(strSQL)
            Case Else
                sb.Clear()
                strSQL = " Select a.C01 as A01,a.A02,b.C09 as A03,0 as C01,"
                strSQL &= " '' as C02 ,0 as C03,sum(a.C03-a.C06) as C04,0 as C05"
                strSQL &= String.Format(" into {0} from TBB023 a ", Ft_TableTemp("TBB02320161227"))
                strSQL &= " inner join TBB022 b on a.A01=b.A01 and a.A02=b.A02"
                strSQL &= " where a.C03-a.C06>0"
                strSQL &= " and b.C06<>'Y'"
                strSQL &= " Group by a.C01,a.A02,b.C09"
                sb.AppendLine(strSQL)
                strSQL = " Update TBB005 set C04=0"
                sb.AppendLine(strSQL)
                strSQL = Ft_Update_Join("TBB005", Ft_TableTemp("TBB02320161227"), "a.C04=b.C04", "a.A01=b.A01 and a.A02=b.A02 and a.A03=b.A03")
                sb.AppendLine(strSQL)
        End Select
        aryDim = sb.ToString.Split(CChar(vbCr))
        For i = 0 To UBound(aryDim) - 1
            DB.objCmd.CommandText = aryDim(i)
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
    ''' Changes column types: TBB014.C15 to 255-character text, and TBA001.C730, TBA110.C05 and
    ''' TBA110.C06 to int. The statements run in order, so an error in one stops the rest and skips
    ''' the stamp.
    ''' </summary>
    Private Sub Update10289(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim aryDim() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBB014 ALTER COLUMN C15 nvarchar(255)")
                sb.AppendLine("ALTER TABLE TBA001 ALTER COLUMN C730 int")
                sb.AppendLine("ALTER TABLE TBA110 ALTER COLUMN C05 int")
                sb.AppendLine("ALTER TABLE TBA110 ALTER COLUMN C06 int")
            Case Else
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBB014 ALTER COLUMN C15 varchar(255)")
                sb.AppendLine("ALTER TABLE TBA001 ALTER COLUMN C730 int")
                sb.AppendLine("ALTER TABLE TBA110 ALTER COLUMN C05 int")
                sb.AppendLine("ALTER TABLE TBA110 ALTER COLUMN C06 int")
        End Select
        aryDim = sb.ToString.Split(CChar(vbCr))
        For i = 0 To UBound(aryDim) - 1
            DB.objCmd.CommandText = aryDim(i)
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
    ''' Adds C57 to C60 to TBA037 and blanks them on existing rows. It then creates TBA037TraRec,
    ''' keyed on a 12-character A01.
    ''' </summary>
    Private Sub Update10290(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryDim() As String
        Dim strSQL As String = "" : sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBA037 add C57 char (5) null")
                sb.AppendLine("ALTER TABLE TBA037 add C58 char (10) null")
                sb.AppendLine("ALTER TABLE TBA037 add C59 nvarchar (20) null")
                sb.AppendLine("ALTER TABLE TBA037 add C60 nvarchar (20) null")
                strSQL = " Update TBA037 set C57='',C58='',C59='',C60=''"
                sb.AppendLine(strSQL)

                strSQL = " Create Table TBA037TraRec"
                strSQL &= " (A01 char (12),"
                strSQL &= " C01 char (10) Null,"
                strSQL &= " C02 char(5) Null,"
                strSQL &= " C03 char(1) Null,"
                strSQL &= " C04 char(12) Null,"
                strSQL &= " C05 char(5) Null,"
                strSQL &= " C06 char(5) Null,"
                ' C07 is the only numeric column in the new table: decimal(16,2) here, double in
                ' the other branch.
                strSQL &= " C07 decimal(16,2) Null,"
                strSQL &= " C08 nvarchar(20) Null,"
                strSQL &= " C09 nvarchar(20) Null,"
                strSQL &= " C10 nvarchar(255) Null,"
                strSQL &= " PRIMARY KEY (A01))"
                sb.AppendLine(strSQL)
            Case Else
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBA037 add C57 char (5) null")
                sb.AppendLine("ALTER TABLE TBA037 add C58 char (10) null")
                sb.AppendLine("ALTER TABLE TBA037 add C59 varchar (20) null")
                sb.AppendLine("ALTER TABLE TBA037 add C60 varchar (20) null")
                strSQL = " Update TBA037 set C57='',C58='',C59='',C60=''"
                sb.AppendLine(strSQL)

                strSQL = " Create Table TBA037TraRec"
                strSQL &= " (A01 char (12),"
                strSQL &= " C01 char (10) Null,"
                strSQL &= " C02 char(5) Null,"
                strSQL &= " C03 char(1) Null,"
                strSQL &= " C04 char(12) Null,"
                strSQL &= " C05 char(5) Null,"
                strSQL &= " C06 char(5) Null,"
                strSQL &= " C07 double Null,"
                strSQL &= " C08 varchar(20) Null,"
                strSQL &= " C09 varchar(20) Null,"
                strSQL &= " C10 varchar(255) Null,"
                strSQL &= " PRIMARY KEY (A01))"
                sb.AppendLine(strSQL)
        End Select
        aryDim = sb.ToString.Split(CChar(vbCr))
        For i = 0 To UBound(aryDim) - 1
            DB.objCmd.CommandText = aryDim(i)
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
    ''' Adds C10 to C13 to TBB022 with the values 0, empty, 'N' and empty. It then sets TBA011.C56
    ''' to 'N' where both C36 and C37 are 0, and sets TBB009L.C76 to 'Y' on every row.
    ''' </summary>
    Private Sub Update10292(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryDim() As String
        Dim strSQL As String = "" : sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBB022 add C10 int null")
                sb.AppendLine("ALTER TABLE TBB022 add C11 nvarchar (255) null")
                sb.AppendLine("ALTER TABLE TBB022 add C12 nchar (1) null")
                sb.AppendLine("ALTER TABLE TBB022 add C13 nvarchar (255) null")
                strSQL = " Update TBB022 set C10=0,C11='',C12='N',C13=''"
                sb.AppendLine(strSQL)

                ' Rows where C36 or C37 is nonzero or NULL keep their current C56.
                strSQL = " Update TBA011 set C56='N' Where C36=0 and C37=0"
                sb.AppendLine(strSQL)

                strSQL = " Update TBB009L set C76='Y'"
                sb.AppendLine(strSQL)
            Case Else
                sb.Clear()
                sb.AppendLine("ALTER TABLE TBB022 add C10 int null")
                sb.AppendLine("ALTER TABLE TBB022 add C11 varchar (255) null")
                sb.AppendLine("ALTER TABLE TBB022 add C12 char (1) null")
                sb.AppendLine("ALTER TABLE TBB022 add C13 varchar (255) null")
                strSQL = " Update TBB022 set C10=0,C11='',C12='N',C13=''"
                sb.AppendLine(strSQL)

                strSQL = " Update TBA011 set C56='N' Where C36=0 and C37=0"
                sb.AppendLine(strSQL)

                strSQL = " Update TBB009L set C76='Y'"
                sb.AppendLine(strSQL)
        End Select
        aryDim = sb.ToString.Split(CChar(vbCr))
        For i = 0 To UBound(aryDim) - 1
            DB.objCmd.CommandText = aryDim(i)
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
    ''' Creates TBB204, keyed on a six-character A01, with two int columns and one 255-character
    ''' text column.
    ''' </summary>
    Private Sub Update10293(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryDim() As String
        Dim strSQL As String = "" : sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                strSQL = " Create Table TBB204"
                strSQL &= " (A01 char (6),"
                strSQL &= " C01 int Null,"
                strSQL &= " C02 int Null,"
                strSQL &= " C03 nvarchar (255) Null,"
                strSQL &= " PRIMARY KEY (A01))"
                sb.AppendLine(strSQL)
            Case Else
                sb.Clear()
                strSQL = " Create Table TBB204"
                strSQL &= " (A01 char (6),"
                strSQL &= " C01 int Null,"
                strSQL &= " C02 int Null,"
                strSQL &= " C03 varchar (255) Null,"
                strSQL &= " PRIMARY KEY (A01))"
                sb.AppendLine(strSQL)
        End Select
        ' With a single statement, the split gives the statement and one empty piece, so UBound is
        ' 1 and the loop runs once.
        aryDim = sb.ToString.Split(CChar(vbCr))
        For i = 0 To UBound(aryDim) - 1
            DB.objCmd.CommandText = aryDim(i)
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
