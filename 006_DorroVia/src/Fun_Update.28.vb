' Holds one database upgrade step per version number, each run through the shared command
' DB.objCmd. A step shows its version on frmLogImage and gathers its SQL in the shared builder sb,
' with one variant for MSSQL and another for every other PubDBType. It then executes the
' statements one at a time, in the order they were appended. Only after they all succeed does it
' write bycNo into TBA021.C06 and copy it to PcnMinDBNo, so a statement that throws leaves both at
' the previous version. Later steps change columns and rows that earlier ones create: Update10382
' names rows inserted by Update10375, and Update10383 widens a column added by Update10381. The
' steps therefore have to run in ascending order.
Partial Module fun_Update

    ''' <summary>
    ''' Widens TBB009Q.C79, TBB009L.C79 and TBA116.C05 to decimal(10,4) on MSSQL only, then inserts
    ''' seven TBA116 rows keyed by currency code, with blank C01 to C03, C04 = 0 and a C05 value.
    ''' Update10382 later fills C01 for these rows.
    ''' </summary>
    Private Sub Update10375(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' The status text includes bycNo so the user sees which version is being applied. Refresh
        ' repaints it at once, because the statements below run synchronously and leave the form
        ' no chance to repaint on its own.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        ' sb is shared by the module, so it is cleared before appending; any text left in it would
        ' be split and executed with this step's statements.
        sb.Clear()
        ' The ALTERs come before the inserts so that four-decimal values such as 0.2792 and 0.0288
        ' land in a decimal(10,4) column intact. Other database types skip the widening, so their
        ' C05 keeps whatever definition it already has.
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine(" ALTER TABLE TBB009Q ALTER COLUMN C79 decimal(10,4) Null")
                sb.AppendLine(" ALTER TABLE TBB009L ALTER COLUMN C79 decimal(10,4) Null")
                sb.AppendLine(" ALTER TABLE TBA116 ALTER COLUMN C05 decimal(10,4) Null")
                sb.AppendLine("Insert into TBA116 (A01,C01,C02,C03,C04,C05) Values('USD','','','',0,30.37)")
                sb.AppendLine("Insert into TBA116 (A01,C01,C02,C03,C04,C05) Values('GBP','','','',0,39.68)")
                sb.AppendLine("Insert into TBA116 (A01,C01,C02,C03,C04,C05) Values('HKD','','','',0,3.90)")
                sb.AppendLine("Insert into TBA116 (A01,C01,C02,C03,C04,C05) Values('JPY','','','',0,0.2792)")
                sb.AppendLine("Insert into TBA116 (A01,C01,C02,C03,C04,C05) Values('KRW','','','',0,0.0288)")
                sb.AppendLine("Insert into TBA116 (A01,C01,C02,C03,C04,C05) Values('RMB','','','',0,4.568)")
                sb.AppendLine("Insert into TBA116 (A01,C01,C02,C03,C04,C05) Values('NTD','','','',0,1)")
            Case Else
                sb.AppendLine("Insert into TBA116 (A01,C01,C02,C03,C04,C05) Values('USD','','','',0,30.37)")
                sb.AppendLine("Insert into TBA116 (A01,C01,C02,C03,C04,C05) Values('GBP','','','',0,39.68)")
                sb.AppendLine("Insert into TBA116 (A01,C01,C02,C03,C04,C05) Values('HKD','','','',0,3.90)")
                sb.AppendLine("Insert into TBA116 (A01,C01,C02,C03,C04,C05) Values('JPY','','','',0,0.2792)")
                sb.AppendLine("Insert into TBA116 (A01,C01,C02,C03,C04,C05) Values('KRW','','','',0,0.0288)")
                sb.AppendLine("Insert into TBA116 (A01,C01,C02,C03,C04,C05) Values('RMB','','','',0,4.568)")
                sb.AppendLine("Insert into TBA116 (A01,C01,C02,C03,C04,C05) Values('NTD','','','',0,1)")
        End Select
        ' On Windows, AppendLine ends each statement with CR LF, so splitting on Chr(13) gives one
        ' piece per statement plus a final piece holding only the last line feed. The 10 MSSQL
        ' lines give 11 pieces, and the loop to UBound - 1 runs indices 0 through 9, skipping that
        ' remainder. Each piece after the first starts with the previous line feed, which SQL
        ' treats as whitespace.
        Dim aryData() As String = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(aryData) - 1
            ' Each statement runs as its own command, in append order. The first one that throws
            ' leaves the method, so the version stamp below is never reached.
            DB.objCmd.CommandText = aryData(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' The stamp has no WHERE clause, so every TBA021 row gets C06 = bycNo. It is executed
        ' whole, trailing line break included, not split.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' PcnMinDBNo holds the same version in memory. It is assigned last, so it moves forward
        ' only after the database stamp has been written.
        PcnMinDBNo = bycNo
    End Sub


    ''' <summary>
    ''' Adds C28 (char(12)) and C29 and C30 (char(1) each) to TBB014 and blanks all three. Both
    ''' branches are identical. Update10383 later widens C29 to char(12).
    ''' </summary>
    Private Sub Update10381(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine(" alter table TBB014 add C28 char(12) Null")
                sb.AppendLine(" alter table TBB014 add C29 char(1) Null")
                sb.AppendLine(" alter table TBB014 add C30 char(1) Null")
                ' The blanking update can follow the ALTERs in one batch only because the loop
                ' executes the pieces in order. Existing rows get '' instead of NULL in the new
                ' columns.
                sb.AppendLine(" update TBB014 set C28='',C29='',C30=''")
            Case Else
                sb.AppendLine(" alter table TBB014 add C28 char(12) Null")
                sb.AppendLine(" alter table TBB014 add C29 char(1) Null")
                sb.AppendLine(" alter table TBB014 add C30 char(1) Null")
                sb.AppendLine(" update TBB014 set C28='',C29='',C30=''")
        End Select
        ' Four statements give five pieces; the loop executes indices 0 through 3.
        Dim aryData() As String = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(aryData) - 1
            DB.objCmd.CommandText = aryData(i)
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
    ''' Fills TBA116.C01 with a Chinese name for each of the seven codes Update10375 inserted. An
    ''' update whose code has no row matches nothing and simply affects zero rows.
    ''' </summary>
    Private Sub Update10382(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("update TBA116 set C01='英鎊' where A01='GBP'")
                sb.AppendLine("update TBA116 set C01='港幣' where A01='HKD'")
                sb.AppendLine("update TBA116 set C01='日圓' where A01='JPY'")
                sb.AppendLine("update TBA116 set C01='韓元' where A01='KRW'")
                sb.AppendLine("update TBA116 set C01='台幣' where A01='NTD'")
                sb.AppendLine("update TBA116 set C01='人民幣' where A01='RMB'")
                sb.AppendLine("update TBA116 set C01='美金' where A01='USD'")
            Case Else
                sb.AppendLine("update TBA116 set C01='英鎊' where A01='GBP'")
                sb.AppendLine("update TBA116 set C01='港幣' where A01='HKD'")
                sb.AppendLine("update TBA116 set C01='日圓' where A01='JPY'")
                sb.AppendLine("update TBA116 set C01='韓元' where A01='KRW'")
                sb.AppendLine("update TBA116 set C01='台幣' where A01='NTD'")
                sb.AppendLine("update TBA116 set C01='人民幣' where A01='RMB'")
                sb.AppendLine("update TBA116 set C01='美金' where A01='USD'")
        End Select

        ' Seven updates give eight pieces, and the loop bound skips the trailing one.
        Dim aryData() As String = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(aryData) - 1
            DB.objCmd.CommandText = aryData(i)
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
    ''' Widens TBB014.C29 from the char(1) that Update10381 created to char(12). It also adds a pair
    ''' of char(12) columns to each of TBB006, TBB009T, TBB009, TBB009R, TBB009D, TBB016, TBB018,
    ''' TBB020 and TBB107. Only TBB018's pair is blanked; the other new columns stay NULL on
    ''' existing rows.
    ''' </summary>
    Private Sub Update10383(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine(" ALTER TABLE TBB014 ALTER COLUMN C29 char(12) Null")
                sb.AppendLine(" alter table TBB006 add C19 char(12) Null")
                sb.AppendLine(" alter table TBB006 add C20 char(12) Null")
                sb.AppendLine(" alter table TBB009T add C58 char(12) Null")
                sb.AppendLine(" alter table TBB009T add C59 char(12) Null")
                sb.AppendLine(" alter table TBB009 add C58 char(12) Null")
                sb.AppendLine(" alter table TBB009 add C59 char(12) Null")
                sb.AppendLine(" alter table TBB009R add C58 char(12) Null")
                sb.AppendLine(" alter table TBB009R add C59 char(12) Null")
                sb.AppendLine(" alter table TBB009D add C58 char(12) Null")
                sb.AppendLine(" alter table TBB009D add C59 char(12) Null")
                sb.AppendLine(" alter table TBB016 add C18 char(12) Null")
                sb.AppendLine(" alter table TBB016 add C19 char(12) Null")
                sb.AppendLine(" alter table TBB018 add C14 char(12) Null")
                sb.AppendLine(" alter table TBB018 add C15 char(12) Null")
                ' This blanking line sits between TBB018's ALTERs and TBB020's, so it runs as soon
                ' as C14 and C15 exist.
                sb.AppendLine(" Update TBB018 set C14='',C15=''")
                sb.AppendLine(" alter table TBB020 add C13 char(12) Null")
                sb.AppendLine(" alter table TBB020 add C14 char(12) Null")
                sb.AppendLine(" alter table TBB107 add C10 char(12) Null")
                sb.AppendLine(" alter table TBB107 add C11 char(12) Null")
            Case Else
                sb.AppendLine(" ALTER TABLE TBB014 ALTER COLUMN C29 char(12) Null")
                sb.AppendLine(" alter table TBB006 add C19 char(12) Null")
                sb.AppendLine(" alter table TBB006 add C20 char(12) Null")
                sb.AppendLine(" alter table TBB009T add C58 char(12) Null")
                sb.AppendLine(" alter table TBB009T add C59 char(12) Null")
                sb.AppendLine(" alter table TBB009 add C58 char(12) Null")
                sb.AppendLine(" alter table TBB009 add C59 char(12) Null")
                sb.AppendLine(" alter table TBB009R add C58 char(12) Null")
                sb.AppendLine(" alter table TBB009R add C59 char(12) Null")
                sb.AppendLine(" alter table TBB009D add C58 char(12) Null")
                sb.AppendLine(" alter table TBB009D add C59 char(12) Null")
                sb.AppendLine(" alter table TBB016 add C18 char(12) Null")
                sb.AppendLine(" alter table TBB016 add C19 char(12) Null")
                sb.AppendLine(" alter table TBB018 add C14 char(12) Null")
                sb.AppendLine(" alter table TBB018 add C15 char(12) Null")
                sb.AppendLine(" Update TBB018 set C14='',C15=''")
                sb.AppendLine(" alter table TBB020 add C13 char(12) Null")
                sb.AppendLine(" alter table TBB020 add C14 char(12) Null")
                sb.AppendLine(" alter table TBB107 add C10 char(12) Null")
                sb.AppendLine(" alter table TBB107 add C11 char(12) Null")
        End Select
        Dim aryData() As String = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(aryData) - 1
            DB.objCmd.CommandText = aryData(i)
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
    ''' Adds C16 to C20 to TBB018, after the C14/C15 pair from Update10383, and sets them to '' or
    ''' 0. The branches differ only in string type: nvarchar for C18 and C19 on MSSQL, varchar
    ''' elsewhere.
    ''' </summary>
    Private Sub Update10384(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine(" alter table TBB018 add C16 char(1) Null")
                sb.AppendLine(" alter table TBB018 add C17 char(1) Null")
                sb.AppendLine(" alter table TBB018 add C18 nvarchar(20) Null")
                sb.AppendLine(" alter table TBB018 add C19 nvarchar(255) Null")
                sb.AppendLine(" alter table TBB018 add C20 decimal(16,2) Null")
                ' C20 is decimal, so it is zeroed while the character columns get empty strings.
                ' The six statements give seven pieces for the loop below.
                sb.AppendLine(" Update TBB018 set C16='',C17='',C18='',C19='',C20=0")
            Case Else
                sb.AppendLine(" alter table TBB018 add C16 char(1) Null")
                sb.AppendLine(" alter table TBB018 add C17 char(1) Null")
                sb.AppendLine(" alter table TBB018 add C18 varchar(20) Null")
                sb.AppendLine(" alter table TBB018 add C19 varchar(255) Null")
                sb.AppendLine(" alter table TBB018 add C20 decimal(16,2) Null")
                sb.AppendLine(" Update TBB018 set C16='',C17='',C18='',C19='',C20=0")
        End Select
        Dim aryData() As String = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(aryData) - 1
            DB.objCmd.CommandText = aryData(i)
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
    ''' Adds two varchar(20) and two char(12) columns to each of TBB009Q, TBB009L and TBB022,
    ''' blanking each table's set right after its ALTERs. It then calls SubAddTBA003 with "1073"
    ''' before stamping.
    ''' </summary>
    Private Sub Update10386(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine(" alter table TBB009Q add C81 varchar(20) Null")
                sb.AppendLine(" alter table TBB009Q add C82 varchar(20) Null")
                sb.AppendLine(" alter table TBB009Q add C83 char(12) Null")
                sb.AppendLine(" alter table TBB009Q add C84 char(12) Null")
                sb.AppendLine(" Update TBB009Q set C81='',C82='',C83='',C84=''")
                sb.AppendLine(" alter table TBB009L add C81 varchar(20) Null")
                sb.AppendLine(" alter table TBB009L add C82 varchar(20) Null")
                sb.AppendLine(" alter table TBB009L add C83 char(12) Null")
                sb.AppendLine(" alter table TBB009L add C84 char(12) Null")
                sb.AppendLine(" Update TBB009L set C81='',C82='',C83='',C84=''")
                sb.AppendLine(" alter table TBB022 add C16 varchar(20) Null")
                sb.AppendLine(" alter table TBB022 add C17 varchar(20) Null")
                sb.AppendLine(" alter table TBB022 add C18 char(12) Null")
                sb.AppendLine(" alter table TBB022 add C19 char(12) Null")
                sb.AppendLine(" Update TBB022 set C16='',C17='',C18='',C19=''")
            Case Else
                sb.AppendLine(" alter table TBB009Q add C81 varchar(20) Null")
                sb.AppendLine(" alter table TBB009Q add C82 varchar(20) Null")
                sb.AppendLine(" alter table TBB009Q add C83 char(12) Null")
                sb.AppendLine(" alter table TBB009Q add C84 char(12) Null")
                sb.AppendLine(" Update TBB009Q set C81='',C82='',C83='',C84=''")
                sb.AppendLine(" alter table TBB009L add C81 varchar(20) Null")
                sb.AppendLine(" alter table TBB009L add C82 varchar(20) Null")
                sb.AppendLine(" alter table TBB009L add C83 char(12) Null")
                sb.AppendLine(" alter table TBB009L add C84 char(12) Null")
                sb.AppendLine(" Update TBB009L set C81='',C82='',C83='',C84=''")
                sb.AppendLine(" alter table TBB022 add C16 varchar(20) Null")
                sb.AppendLine(" alter table TBB022 add C17 varchar(20) Null")
                sb.AppendLine(" alter table TBB022 add C18 char(12) Null")
                sb.AppendLine(" alter table TBB022 add C19 char(12) Null")
                sb.AppendLine(" Update TBB022 set C16='',C17='',C18='',C19=''")
        End Select
        Dim aryData() As String = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(aryData) - 1
            DB.objCmd.CommandText = aryData(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        ' SubAddTBA003 runs after the schema loop and before the stamp, so if it throws,
        ' TBA021.C06 and PcnMinDBNo also stay at the previous version.
        SubAddTBA003(DB, "1073")

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Adds TBA006.C25, as decimal(16,2) on MSSQL or double elsewhere, and zeroes it. It then calls
    ''' SubTBA003NameUpdate before stamping.
    ''' </summary>
    Private Sub Update10394(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine(" alter table TBA006 add C25 decimal(16,2) Null")
                sb.AppendLine(" Update TBA006 set C25=0")
            Case Else
                sb.AppendLine(" alter table TBA006 add C25 double Null")
                sb.AppendLine(" Update TBA006 set C25=0")
        End Select
        Dim aryData() As String = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(aryData) - 1
            DB.objCmd.CommandText = aryData(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        SubTBA003NameUpdate(DB)

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Runs no SQL of its own besides the stamp. It calls SubAddTBA003 with "1074" and then
    ''' SubTBA003NameUpdate, so the name update runs after the add.
    ''' </summary>
    Private Sub Update10396(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        SubAddTBA003(DB, "1074")
        SubTBA003NameUpdate(DB)

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Recomputes TBB005.C03 from TBB011L joined to TBB009L, but only when TBA011 has a row with
    ''' C51='Y'. Otherwise it only stamps the version.
    ''' </summary>
    Private Sub Update10398(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        ' An empty trimmed result from Fun_GetData counts as no such TBA011 row. The empty Then
        ' branch then skips straight to the stamp.
        If Fun_GetData(DB, "Select top 1 A01 from TBA011 where C51='Y'", False).Trim = "" Then
        Else
            Dim strSql As String
            ' SELECT INTO creates a work table named through Ft_Tb. Its A01, A02 and A03 columns
            ' come from TBB011L.C01, TBB011L.A02 and TBB009L.C63, C03 holds the summed
            ' TBB011L.C02, and the other columns are constant fillers. Example: two TBB011L lines
            ' with C01='X', A02='Y' and C02 values 3 and 4, each joined to one TBB009L row with
            ' C63='Z' and C45='1', give one work row X/Y/Z with C03 = 7.
            strSql = " Select a.C01 as A01,a.A02,b.C63 as A03,0 as C01,' ' as C02,sum(a.C02) as C03,0 as C04,0 as C05"
            strSql &= " into " & Ft_Tb("TB5_171208") & " from TBB011L a "
            strSql &= " inner join TBB009L b on a.A01=b.A01 and a.A02=b.A02 "
            strSql &= " where b.C45='1'"
            strSql &= " Group by a.C01,a.A02,b.C63"
            DB.objCmd.CommandText = strSql
            DB.objCmd.ExecuteNonQuery()

            ' Every TBB005 row is zeroed first, so rows with no matching group end at 0 instead of
            ' keeping an old C03. Swapping this step with the next would wipe out the copied sums.
            strSql = "update TBB005 set C03=0"
            DB.objCmd.CommandText = strSql
            DB.objCmd.ExecuteNonQuery()

            ' Ft_Update_Join gets TBB005 as the first table and the work table as the second, with
            ' the set clause a.C03=b.C03 and a match on A01, A02 and A03. The statement it returns
            ' is executed as is.
            strSql = Ft_Update_Join("TBB005", Ft_Tb("TB5_171208"), "a.C03=b.C03", "a.A01=b.A01 and a.A02=b.A02 and a.A03=b.A03")
            DB.objCmd.CommandText = strSql
            DB.objCmd.ExecuteNonQuery()

            ' The drop also goes through Ft_Tb, so it addresses the same table the SELECT INTO
            ' created.
            strSql = " drop table " & Ft_Tb("TB5_171208")
            DB.objCmd.CommandText = strSql
            DB.objCmd.ExecuteNonQuery()
        End If

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Creates TBA117 with primary key A01 nchar(6) and C01 of up to 100 characters, nvarchar on
    ''' MSSQL and varchar elsewhere. The single statement is executed directly, so sb is used only
    ''' for the stamp. If TBA117 already exists, the CREATE throws and the stamp is not written.
    ''' </summary>
    Private Sub Update10399(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim strSql As String

        Select Case PubDBType
            Case "MSSQL"
                strSql = " Create Table TBA117"
                strSql &= " (A01 nchar (6),"
                strSql &= " C01 nvarchar (100) Null,"
                strSql &= " PRIMARY KEY  (A01))"
            Case Else
                strSql = " Create Table TBA117"
                strSql &= " (A01 nchar (6),"
                strSql &= " C01 varchar (100) Null,"
                strSql &= " PRIMARY KEY  (A01))"
        End Select
        DB.objCmd.CommandText = strSql
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Sets TBA003.C08 from 'N' to 'Y', then adds columns to TBA106, TBB012 and TBA011 and fills
    ''' each table's new columns with '' or 0. Numeric columns are decimal(16,2) on MSSQL and Double
    ''' elsewhere, and TBA106.C19 is nvarchar on MSSQL only.
    ''' </summary>
    Private Sub Update10401(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                ' The C08 update does not depend on the new columns; rows holding any value other
                ' than 'N' are left unchanged.
                sb.AppendLine("UPDATE TBA003 SET C08='Y' where C08='N'")
                sb.AppendLine("alter table TBA106 add C13 char(1) Null")
                sb.AppendLine("alter table TBA106 add C14 decimal(16,2) Null")
                sb.AppendLine("alter table TBA106 add C15 decimal(16,2) Null")
                sb.AppendLine("alter table TBA106 add C16 decimal(16,2) Null")
                sb.AppendLine("alter table TBA106 add C17 char(1) Null")
                sb.AppendLine("alter table TBA106 add C18 char(3) Null")
                sb.AppendLine("alter table TBA106 add C19 nvarchar(20) Null")
                sb.AppendLine("alter table TBA106 add C20 decimal(16,2) Null")
                sb.AppendLine("Update TBA106 set C13='',C14=0,C15=0,C16=0,C17='',C18='',C19='',C20=0")
                sb.AppendLine("alter table TBB012 add C20 varchar(20) Null")
                sb.AppendLine("alter table TBB012 add C21 varchar(20) Null")
                sb.AppendLine("alter table TBB012 add C22 char(19) Null")
                sb.AppendLine("alter table TBB012 add C23 char(19) Null")
                sb.AppendLine("Update TBB012 set C20='',C21='',C22='',C23=''")
                sb.AppendLine("alter table TBA011 add C61 varchar(20) Null")
                sb.AppendLine("alter table TBA011 add C62 varchar(20) Null")
                sb.AppendLine("alter table TBA011 add C63 char(19) Null")
                sb.AppendLine("alter table TBA011 add C64 char(19) Null")
                sb.AppendLine("Update TBA011 set C61='',C62='',C63='',C64=''")
            Case Else
                sb.AppendLine("UPDATE TBA003 SET C08='Y' where C08='N'")
                sb.AppendLine("alter table TBA106 add C13 char(1) Null")
                sb.AppendLine("alter table TBA106 add C14 Double Null")
                sb.AppendLine("alter table TBA106 add C15 Double Null")
                sb.AppendLine("alter table TBA106 add C16 Double Null")
                sb.AppendLine("alter table TBA106 add C17 char(1) Null")
                sb.AppendLine("alter table TBA106 add C18 char(3) Null")
                sb.AppendLine("alter table TBA106 add C19 varchar(20) Null")
                sb.AppendLine("alter table TBA106 add C20 Double Null")
                sb.AppendLine("Update TBA106 set C13='',C14=0,C15=0,C16=0,C17='',C18='',C19='',C20=0")
                sb.AppendLine("alter table TBB012 add C20 varchar(20) Null")
                sb.AppendLine("alter table TBB012 add C21 varchar(20) Null")
                sb.AppendLine("alter table TBB012 add C22 char(19) Null")
                sb.AppendLine("alter table TBB012 add C23 char(19) Null")
                sb.AppendLine("Update TBB012 set C20='',C21='',C22='',C23=''")
                sb.AppendLine("alter table TBA011 add C61 varchar(20) Null")
                sb.AppendLine("alter table TBA011 add C62 varchar(20) Null")
                sb.AppendLine("alter table TBA011 add C63 char(19) Null")
                sb.AppendLine("alter table TBA011 add C64 char(19) Null")
                sb.AppendLine("Update TBA011 set C61='',C62='',C63='',C64=''")
        End Select
        ' The 20 statements give 21 pieces, and indices 0 to 19 are executed.
        Dim aryData() As String = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(aryData) - 1
            DB.objCmd.CommandText = aryData(i)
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
    ''' Adds C60 to TBB009D, TBB009R, TBB009 and TBB009T, and C85 to TBB009L and TBB009Q. Each new
    ''' column is zeroed by the update that immediately follows its ALTER.
    ''' </summary>
    Private Sub Update10402(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("alter table TBB009D add C60 decimal(16,2) Null")
                sb.AppendLine("Update TBB009D set C60=0")
                sb.AppendLine("alter table TBB009R add C60 decimal(16,2) Null")
                sb.AppendLine("Update TBB009R set C60=0")
                sb.AppendLine("alter table TBB009 add C60 decimal(16,2) Null")
                sb.AppendLine("Update TBB009 set C60=0")
                sb.AppendLine("alter table TBB009T add C60 decimal(16,2) Null")
                sb.AppendLine("Update TBB009T set C60=0")
                sb.AppendLine("alter table TBB009L add C85 decimal(16,2) Null")
                sb.AppendLine("Update TBB009L set C85=0")
                sb.AppendLine("alter table TBB009Q add C85 decimal(16,2) Null")
                sb.AppendLine("Update TBB009Q set C85=0")
            Case Else
                sb.AppendLine("alter table TBB009D add C60 Double Null")
                sb.AppendLine("Update TBB009D set C60=0")
                sb.AppendLine("alter table TBB009R add C60 Double Null")
                sb.AppendLine("Update TBB009R set C60=0")
                sb.AppendLine("alter table TBB009 add C60 Double Null")
                sb.AppendLine("Update TBB009 set C60=0")
                sb.AppendLine("alter table TBB009T add C60 Double Null")
                sb.AppendLine("Update TBB009T set C60=0")
                sb.AppendLine("alter table TBB009L add C85 Double Null")
                sb.AppendLine("Update TBB009L set C85=0")
                sb.AppendLine("alter table TBB009Q add C85 Double Null")
                sb.AppendLine("Update TBB009Q set C85=0")
        End Select
        ' The ALTER/UPDATE pairs run table by table. A failure midway leaves earlier tables
        ' changed and later ones untouched, and the stamp is not written.
        Dim aryData() As String = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(aryData) - 1
            DB.objCmd.CommandText = aryData(i)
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
