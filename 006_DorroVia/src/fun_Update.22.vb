' Runs a chain of database upgrade steps, each named by the step number bycNo, through the shared
' command object on the ClassDB argument. Update10274 counts the rows in TBA011, stores "15" or
' "26" in the module-level PuC730 and in TBA001.C730, and within this module it is the only place
' PuC730 is set. Update10275, Update10276 and Update10277 read PuC730 to decide whether to widen
' key and reference columns to 26 characters, so Update10274 must run before them in the same
' session. Most steps build their statements in the shared StringBuilder sb, pick an MSSQL or
' other dialect from PubDBType, and execute the text one line at a time. Every step ends by
' writing bycNo to TBA021.C06 and to PcnMinDBNo.
Partial Module fun_Update
    ''' <summary>
    ''' Decides the column width mode from the size of TBA011, saves that choice, and on the "26"
    ''' path redefines six tables so their item key columns hold 26 characters. The choice left in
    ''' PuC730 is what the later steps in this module branch on.
    ''' </summary>
    Private Sub Update10274(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        ' Refresh repaints the label at once, so the message is visible before the SQL below
        ' blocks this thread.
        frmLogImage.Refresh()

        Dim sSQL As String = ""
        Dim sPKA As String = ""
        Dim sPKC As String = ""
        Dim sPKD As String = ""

        Dim S As String = ""
        ' The count is read through AdoConn1 rather than through the DB argument, and comes back
        ' as a string.
        sSQL = "select count(A01) as count1 from TBA011"
        S = Fun_GetData(AdoConn1, sSQL, False)

        ' Picks the width mode from the row count. An empty result gives "26". A count of 20 is
        ' above 15 and gives "15". A count of 3, or exactly 15, gives "26".
        If S = "" Then
            PuC730 = "26"
        ElseIf CDBL_X(S) > 15 Then
            PuC730 = "15"
        Else
            PuC730 = "26"
        End If
        ' There is no WHERE clause, so every row of TBA001 gets the value. The value is placed
        ' unquoted, as a numeric literal.
        sSQL = "Update TBA001 set C730=" & PuC730 & ""
        DB.objCmd.CommandText = sSQL
        DB.objCmd.ExecuteNonQuery()


        ' Only the "26" mode changes the schema. In the "15" mode the tables keep their current
        ' column widths and only the version stamp below is written.
        If PuC730 = "26" Then
            ' sb is shared module state, so it is cleared first; otherwise text left over from an
            ' earlier step would be executed again here.
            sb.Clear()
            Select Case PubDBType
                Case "MSSQL"
                    sb.Clear()
                    ' Each table is described by four strings passed to
                    ' Fun_SQL_add_col_primarykey: the table name, the column definitions, the
                    ' primary key columns, and the full column list. The SQL it returns becomes
                    ' one line of the batch.
                    sSQL = "TBA006Item"
                    ' Every definition string ends with a trailing comma, and the 26-wide column
                    ' here is A02, which is part of the key.
                    sPKA = "[A01] [nchar](12) NOT NULL,[A02] [nchar](26) NOT NULL,[C01] [decimal](10, 2) NULL,"
                    sPKC = "A01,A02"
                    sPKD = "A01,A02,C01"
                    sSQL = Fun_SQL_add_col_primarykey(sSQL, sPKA, sPKC, sPKD)
                    sb.AppendLine(sSQL)

                    ' TBA011 keeps A01 as its only key column, now nchar(26). sPKD lists every
                    ' column of sPKA in the same order, so a column added to one string must also
                    ' be added to the other.
                    sSQL = "TBA011"
                    sPKA = "[A01] [nchar](26) NOT NULL,[C01] [nvarchar](200) NULL,[C03] [nvarchar](30) NULL,[C04] [char](9) NULL,[C05] [decimal](10, 2) NULL,[C06] [decimal](10, 2) NULL,[C07] [nchar](2) NULL,[C09] [decimal](10, 2) NULL,[C10] [decimal](10, 2) NULL,[C17] [nchar](20) NULL,[C22] [nchar](10) NULL,[C23] [nchar](10) NULL,[C24] [nvarchar](32) NULL,[C25] [nvarchar](32) NULL,[C27] [nchar](1) NULL,[C28] [nchar](1) NULL,[C29] [nchar](1) NULL,[C30] [nvarchar](50) NULL,[C31] [nvarchar](50) NULL,[C32] [decimal](10, 2) NULL,[C33] [decimal](10, 2) NULL,[C34] [decimal](10, 2) NULL,[C35] [nchar](10) NULL,[C36] [decimal](16, 2) NULL,[C37] [decimal](16, 2) NULL,[C38] [nvarchar](2000) NULL,[C39] [nvarchar](2000) NULL,[C40] [nvarchar](2000) NULL,[C41] [nchar](8) NULL,[C42] [nvarchar](255) NULL,[C43] [nvarchar](255) NULL,[C44] [nvarchar](255) NULL,[C45] [decimal](16, 2) NULL,[C46] [decimal](16, 2) NULL,[C47] [decimal](16, 2) NULL,[C48] [nchar](1) NULL,[C49] [decimal](16, 2) NULL,[C50] [decimal](16, 2) NULL,[C51] [char](1) NULL,[C52] [char](10) NULL,[C53] [char](10) NULL,[C54] [char](1) NULL,[C55] [char](1) NULL,[C56] [char](1) NULL,[C57] [char](1) NULL,"
                    sPKC = "A01"
                    sPKD = "A01,C01,C03,C04,C05,C06,C07,C09,C10,C17,C22,C23,C24,C25,C27,C28,C29,C30,C31,C32,C33,C34,C35,C36,C37,C38,C39,C40,C41,C42,C43,C44,C45,C46,C47,C48,C49,C50,C51,C52,C53,C54,C55,C56,C57"
                    sSQL = Fun_SQL_add_col_primarykey(sSQL, sPKA, sPKC, sPKD)
                    sb.AppendLine(sSQL)

                    sSQL = "TBA011dt"
                    sPKA = "[A01] [nchar](5) NOT NULL,[A02] [nchar](26) NOT NULL,[C01] [decimal](16, 2) NULL,[C02] [char](1) NULL,"
                    sPKC = "A01,A02"
                    sPKD = "A01,A02,C01,C02"
                    sSQL = Fun_SQL_add_col_primarykey(sSQL, sPKA, sPKC, sPKD)
                    sb.AppendLine(sSQL)

                    sSQL = "TBA011dtCu"
                    sPKA = "[A01] [nchar](12) NOT NULL,[A02] [nchar](26) NOT NULL,[C01] [decimal](16, 2) NULL,[C02] [nvarchar](500) NULL,"
                    sPKC = "A01,A02"
                    sPKD = "A01,A02,C01,C02"
                    sSQL = Fun_SQL_add_col_primarykey(sSQL, sPKA, sPKC, sPKD)
                    sb.AppendLine(sSQL)

                    sSQL = "TBA011GRIT"
                    ' In TBA011GRIT both the key column A01 and the non-key column C01 are 26
                    ' wide, while A02 stays an int.
                    sPKA = "[A01] [nchar](26) NOT NULL,[A02] [int] NOT NULL,[C01] [nchar](26) NULL,[C02] [decimal](16, 2) NULL,[C03] [decimal](16, 2) NULL,[C04] [decimal](16, 2) NULL,"
                    sPKC = "A01,A02"
                    sPKD = "A01,A02,C01,C02,C03,C04"
                    sSQL = Fun_SQL_add_col_primarykey(sSQL, sPKA, sPKC, sPKD)
                    sb.AppendLine(sSQL)

                    sSQL = "TBA011GRSA"
                    sPKA = "[A01] [nchar](26) NOT NULL,[A02] [int] NOT NULL,[C01] [char](3) NULL,[C02] [decimal](16, 2) NULL,[C03] [decimal](16, 2) NULL,[C04] [decimal](16, 2) NULL,"
                    sPKC = "A01,A02"
                    sPKD = "A01,A02,C01,C02,C03,C04"
                    sSQL = Fun_SQL_add_col_primarykey(sSQL, sPKA, sPKC, sPKD)
                    sb.AppendLine(sSQL)


                ' Outside MSSQL, the tables are not rebuilt through Fun_SQL_add_col_primarykey.
                ' Only the 26-wide columns are altered in place, using char rather than nchar.
                Case Else
                    sb.Clear()

                    sb.AppendLine("ALTER TABLE TBA006Item ALTER COLUMN A02 char(26)")
                    sb.AppendLine("ALTER TABLE TBA011 ALTER COLUMN A01 char(26)")
                    sb.AppendLine("ALTER TABLE TBA011dt ALTER COLUMN A02 char(26)")
                    sb.AppendLine("ALTER TABLE TBA011dtCu ALTER COLUMN A02 char(26)")
                    sb.AppendLine("ALTER TABLE TBA011GRIT ALTER COLUMN A01 char(26)")
                    sb.AppendLine("ALTER TABLE TBA011GRIT ALTER COLUMN C01 char(26)")
                    sb.AppendLine("ALTER TABLE TBA011GRSA ALTER COLUMN A01 char(26)")

            End Select

            ' AppendLine ends every statement with a line break, so splitting the text leaves one
            ' trailing piece after the last break.
            Dim ASQL() As String
            ASQL = sb.ToString.Split(vbCrLf)
            ' The bound stops at UBound - 1 to skip that trailing piece. With seven statements
            ' there are eight pieces, and indices 0 to 6 are executed.
            For II As Integer = 0 To UBound(ASQL, 1) - 1
                ' Statements run in the order they were appended, and any exception leaves the
                ' method before the version stamp below is written.
                DB.objCmd.CommandText = ASQL(II)
                DB.objCmd.ExecuteNonQuery()
            Next
        End If


        ' Every row of TBA021 gets bycNo in C06, because the update has no WHERE clause. This is
        ' done only after all schema statements have succeeded.
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()

        ' The in-memory step number is set last, after the database write.
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Widens the key columns of the price and stock tables to 26 characters when PuC730 is "26",
    ''' then records the step number.
    ''' </summary>
    Private Sub Update10275(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()


        Dim sSQL As String = ""
        Dim sPKA As String = ""
        Dim sPKC As String = ""
        Dim sPKD As String = ""

        ' PuC730 is not recomputed here; it must already hold the value set by Update10274. Any
        ' value other than "26" skips all of the DDL.
        If PuC730 = "26" Then
            ' The shared builder is cleared before either branch appends to it.
            sb.Clear()
            Select Case PubDBType
                Case "MSSQL"
                    sb.Clear()
                    ' TBA011Pr uses a three-part key, and the 26-wide part is A02.
                    sSQL = "TBA011Pr"
                    sPKA = "[A01] [nchar](5) NOT NULL,[A02] [nchar](26) NOT NULL,[A03] [nchar](1) NOT NULL,[C01] [decimal](16, 2) NULL,[C02] [nchar](1) NULL,[C03] [nchar](1) NULL,"
                    sPKC = "A01,A02,A03"
                    sPKD = "A01,A02,A03,C01,C02,C03"
                    sSQL = Fun_SQL_add_col_primarykey(sSQL, sPKA, sPKC, sPKD)
                    sb.AppendLine(sSQL)

                    sSQL = "TBA011PrAdd"
                    ' In TBA011PrAdd the 26-wide key part is A03, while A01 stays nchar(15).
                    sPKA = "[A01] [nchar](15) NOT NULL,[A02] [nchar](1) NOT NULL,[A03] [nchar](26) NOT NULL,[C01] [decimal](16, 2) NULL,[C02] [nchar](10) NULL,[C03] [nchar](10) NULL,[C04] [nchar](1) NULL,[C05] [nvarchar](50) NULL,[C06] [nvarchar](255) NULL,[C07] [nvarchar](255) NULL,[C08] [decimal](16, 2) NULL,[C09] [decimal](16, 2) NULL,[C10] [decimal](16, 2) NULL,"
                    sPKC = "A01,A02,A03"
                    sPKD = "A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10"
                    sSQL = Fun_SQL_add_col_primarykey(sSQL, sPKA, sPKC, sPKD)
                    sb.AppendLine(sSQL)


                    sSQL = "TBA011PrCu"
                    sPKA = "[A01] [nchar](12) NOT NULL,[A02] [nchar](26) NOT NULL,[C01] [decimal](16, 2) NULL,[C02] [nvarchar](500) NULL,"
                    sPKC = "A01,A02"
                    sPKD = "A01,A02,C01,C02"
                    sSQL = Fun_SQL_add_col_primarykey(sSQL, sPKA, sPKC, sPKD)
                    sb.AppendLine(sSQL)

                    sSQL = "TBA011PrTickX"
                    sPKA = "[A01] [nchar](15) NOT NULL,[A02] [nchar](26) NOT NULL,[A03] [char](1) NOT NULL,[C01] [decimal](11, 2) NULL,[C02] [char](1) NULL,[C03] [char](1) NULL,[C04] [decimal](11, 2) NULL,"
                    sPKC = "A01,A02,A03"
                    sPKD = "A01,A02,A03,C01,C02,C03,C04"
                    sSQL = Fun_SQL_add_col_primarykey(sSQL, sPKA, sPKC, sPKD)
                    sb.AppendLine(sSQL)


                    sSQL = "TBA011PrTyX"
                    ' TBA011PrTyX has a single-column key, and its column definitions contain no
                    ' 26-wide column.
                    sPKA = "[A01] [nchar](15) NOT NULL,[C01] [nvarchar](100) NULL,[C02] [decimal](16, 2) NULL,[C03] [decimal](16, 2) NULL,[C04] [decimal](16, 2) NULL,[C05] [nvarchar](50) NULL,[C06] [nvarchar](50) NULL,[C07] [nvarchar](150) NULL,[C08] [nvarchar](255) NULL,"
                    sPKC = "A01"
                    sPKD = "A01,C01,C02,C03,C04,C05,C06,C07,C08"
                    sSQL = Fun_SQL_add_col_primarykey(sSQL, sPKA, sPKC, sPKD)
                    sb.AppendLine(sSQL)

                    sSQL = "TBA011PrX"
                    sPKA = "[A01] [nchar](15) NOT NULL,[A02] [nchar](26) NOT NULL,[A03] [nchar](1) NOT NULL,[C01] [decimal](16, 2) NULL,[C02] [nchar](1) NULL,[C03] [nchar](1) NULL,[C04] [decimal](16, 2) NULL,"
                    sPKC = "A01,A02,A03"
                    sPKD = "A01,A02,A03,C01,C02,C03,C04"
                    sSQL = Fun_SQL_add_col_primarykey(sSQL, sPKA, sPKC, sPKD)
                    sb.AppendLine(sSQL)

                    sSQL = "TBA011ReA"
                    sPKA = "[A01] [nchar](15) NOT NULL,[A02] [nchar](1) NOT NULL,[A03] [nchar](26) NOT NULL,[C01] [decimal](16, 2) NULL,[C02] [nchar](10) NULL,[C03] [nchar](10) NULL,[C04] [nchar](1) NULL,[C05] [nvarchar](50) NULL,[C06] [nvarchar](255) NULL,[C07] [nvarchar](255) NULL,[C08] [decimal](16, 2) NULL,[C09] [decimal](16, 2) NULL,[C10] [decimal](16, 2) NULL,"
                    sPKC = "A01,A02,A03"
                    sPKD = "A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10"
                    sSQL = Fun_SQL_add_col_primarykey(sSQL, sPKA, sPKC, sPKD)
                    sb.AppendLine(sSQL)

                    ' TBA112ITEM has no non-key columns, so its key list and its full column list
                    ' are identical.
                    sSQL = "TBA112ITEM"
                    sPKA = "[A01] [char](5) NOT NULL,[A02] [nchar](26) NOT NULL,[A03] [char](1) NOT NULL,"
                    sPKC = "A01,A02,A03"
                    sPKD = "A01,A02,A03"
                    sSQL = Fun_SQL_add_col_primarykey(sSQL, sPKA, sPKC, sPKD)
                    sb.AppendLine(sSQL)


                    ' In TBB005 the 26-wide column A01 leads the key, ahead of the two nchar(5)
                    ' parts.
                    sSQL = "TBB005"
                    sPKA = "[A01] [nchar](26) NOT NULL,[A02] [nchar](5) NOT NULL,[A03] [nchar](5) NOT NULL,[C01] [decimal](16, 2) NULL,[C02] [nchar](1) NULL,[C03] [decimal](16, 2) NULL,[C04] [decimal](16, 2) NULL,[C05] [decimal](16, 2) NULL,"
                    sPKC = "A01,A02,A03"
                    sPKD = "A01,A02,A03,C01,C02,C03,C04,C05"
                    sSQL = Fun_SQL_add_col_primarykey(sSQL, sPKA, sPKC, sPKD)
                    sb.AppendLine(sSQL)


                    ' In TBB008 the 26-wide column A03 is the last of the three key parts.
                    sSQL = "TBB008"
                    sPKA = "[A01] [nchar](7) NOT NULL,[A02] [nchar](5) NOT NULL,[A03] [nchar](26) NOT NULL,[C01] [decimal](16, 2) NULL,[C02] [decimal](16, 2) NULL,[C03] [decimal](16, 2) NULL,[C04] [decimal](16, 2) NULL,[C05] [decimal](16, 2) NULL,[C06] [decimal](16, 2) NULL,[C07] [nchar](1) NULL,"
                    sPKC = "A01,A02,A03"
                    sPKD = "A01,A02,A03,C01,C02,C03,C04,C05,C06,C07"
                    sSQL = Fun_SQL_add_col_primarykey(sSQL, sPKA, sPKC, sPKD)
                    sb.AppendLine(sSQL)


                ' The non-MSSQL path alters single columns in place. A table with two 26-wide key
                ' parts, such as TBA011PrAdd or TBA011ReA, gets one ALTER statement per column.
                Case Else
                    sb.Clear()

                    sb.AppendLine("ALTER TABLE TBA011Pr ALTER COLUMN A02 char(26)")
                    sb.AppendLine("ALTER TABLE TBA011PrAdd ALTER COLUMN A01 char(26)")
                    sb.AppendLine("ALTER TABLE TBA011PrAdd ALTER COLUMN A03 char(26)")
                    sb.AppendLine("ALTER TABLE TBA011PrCu ALTER COLUMN A02 char(26)")
                    sb.AppendLine("ALTER TABLE TBA011PrTickX ALTER COLUMN A02 char(26)")
                    sb.AppendLine("ALTER TABLE TBA011PrTyX ALTER COLUMN A01 char(26)")
                    sb.AppendLine("ALTER TABLE TBA011PrX ALTER COLUMN A01 char(26)")
                    sb.AppendLine("ALTER TABLE TBA011PrX ALTER COLUMN A02 char(26)")
                    sb.AppendLine("ALTER TABLE TBA011ReA ALTER COLUMN A01 char(26)")
                    sb.AppendLine("ALTER TABLE TBA011ReA ALTER COLUMN A03 char(26)")
                    sb.AppendLine("ALTER TABLE TBA112ITEM ALTER COLUMN A02 char(26)")
                    sb.AppendLine("ALTER TABLE TBB005 ALTER COLUMN A01 char(26)")
                    sb.AppendLine("ALTER TABLE TBB008 ALTER COLUMN A03 char(26)")

            End Select

            Dim ASQL() As String
            ' The same split and trailing-piece skip as in Update10274 applies here.
            ASQL = sb.ToString.Split(vbCrLf)
            For II As Integer = 0 To UBound(ASQL, 1) - 1
                DB.objCmd.CommandText = ASQL(II)
                DB.objCmd.ExecuteNonQuery()
            Next
        End If


        ' The version stamp is written only after every ALTER statement has run without an
        ' exception.
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()

        PcnMinDBNo = bycNo

    End Sub
    ''' <summary>
    ''' Widens reference columns in many TBA, TBB and related tables to 26 characters when PuC730 is
    ''' "26". This step uses plain ALTER COLUMN statements on every database type instead of
    ''' rebuilding tables.
    ''' </summary>
    Private Sub Update10276(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        ' This depends on PuC730 as left by Update10274. No other check of the schema is made
        ' first.
        If PuC730 = "26" Then
            sb.Clear()
            Select Case PubDBType
                Case "MSSQL"
                    sb.Clear()
                    ' Each statement spells out null, so the altered columns remain nullable.
                    ' MSSQL uses nchar(26).
                    sb.AppendLine("ALTER TABLE TBA107P ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBA151 ALTER COLUMN C03 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBA153 ALTER COLUMN C04 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB007 ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011 ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011D ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011F ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011FD ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011GR ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011GRD ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011GRF ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011L ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011LF ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011LGR ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011LGRF ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011R ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011RGR ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011T ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011TGR ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB015 ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB017 ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB019 ALTER COLUMN C02 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB021 ALTER COLUMN C02 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB023 ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB108 ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB110 ALTER COLUMN C01 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBBRELOG ALTER COLUMN C07 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBINVOD ALTER COLUMN C02 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBC002 ALTER COLUMN C01 nchar(26) null")

                    'TBB010L.C24	TBB010T.C24	TBB010.C24	TBB010D.C24	TBB011L.C17	TBB011LGR.C17	TBB011T.C17	TBB011TGR.C17	TBB011.C17	TBB011GR.C17	TBB011R.C17	TBB011RGR.C17	TBB011D.C17	TBB011GRD.C17

                    sb.AppendLine("ALTER TABLE TBB010L ALTER COLUMN C24 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB010T ALTER COLUMN C24 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB010 ALTER COLUMN C24 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB010D ALTER COLUMN C24 nchar(26) null")

                    sb.AppendLine("ALTER TABLE TBB011L ALTER COLUMN C17 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011LGR ALTER COLUMN C17 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011T ALTER COLUMN C17 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011TGR ALTER COLUMN C17 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011 ALTER COLUMN C17 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011GR ALTER COLUMN C17 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011R ALTER COLUMN C17 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011RGR ALTER COLUMN C17 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011D ALTER COLUMN C17 nchar(26) null")
                    sb.AppendLine("ALTER TABLE TBB011GRD ALTER COLUMN C17 nchar(26) null")

                ' The non-MSSQL branch repeats the same table and column list with char(26) in
                ' place of nchar(26). A change to one list needs the same change in the other.
                Case Else
                    sb.Clear()
                    sb.AppendLine("ALTER TABLE TBA107P ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBA151 ALTER COLUMN C03 char(26) null")
                    sb.AppendLine("ALTER TABLE TBA153 ALTER COLUMN C04 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB007 ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011 ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011D ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011F ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011FD ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011GR ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011GRD ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011GRF ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011L ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011LF ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011LGR ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011LGRF ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011R ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011RGR ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011T ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011TGR ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB015 ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB017 ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB019 ALTER COLUMN C02 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB021 ALTER COLUMN C02 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB023 ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB108 ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB110 ALTER COLUMN C01 char(26) null")
                    sb.AppendLine("ALTER TABLE TBBRELOG ALTER COLUMN C07 char(26) null")
                    sb.AppendLine("ALTER TABLE TBINVOD ALTER COLUMN C02 char(26) null")
                    sb.AppendLine("ALTER TABLE TBC002 ALTER COLUMN C01 char(26) null")

                    'TBB010L.C24	TBB010T.C24	TBB010.C24	TBB010D.C24	TBB011L.C17	TBB011LGR.C17	TBB011T.C17	TBB011TGR.C17	TBB011.C17	TBB011GR.C17	TBB011R.C17	TBB011RGR.C17	TBB011D.C17	TBB011GRD.C17

                    sb.AppendLine("ALTER TABLE TBB010L ALTER COLUMN C24 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB010T ALTER COLUMN C24 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB010 ALTER COLUMN C24 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB010D ALTER COLUMN C24 char(26) null")

                    sb.AppendLine("ALTER TABLE TBB011L ALTER COLUMN C17 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011LGR ALTER COLUMN C17 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011T ALTER COLUMN C17 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011TGR ALTER COLUMN C17 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011 ALTER COLUMN C17 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011GR ALTER COLUMN C17 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011R ALTER COLUMN C17 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011RGR ALTER COLUMN C17 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011D ALTER COLUMN C17 char(26) null")
                    sb.AppendLine("ALTER TABLE TBB011GRD ALTER COLUMN C17 char(26) null")
            End Select


            Dim ASQL() As String
            ' With forty-three statements there are forty-four pieces after the split, and indices
            ' 0 to 42 are executed.
            ASQL = sb.ToString.Split(vbCrLf)
            For II As Integer = 0 To UBound(ASQL, 1) - 1
                DB.objCmd.CommandText = ASQL(II)
                DB.objCmd.ExecuteNonQuery()
            Next
        End If

        ' As in the other steps, the stamp is written only after the whole batch has succeeded.
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()

        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Widens TBBCostAvg.C02 to 26 characters when PuC730 is "26". The single statement is executed
    ''' directly, without using the shared builder.
    ''' </summary>
    Private Sub Update10277(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim sSQL As String = ""
        If PuC730 = "26" Then
            ' Only "MSSQL" and "ACCESS" are handled here. Any other PubDBType skips the ALTER and
            ' still writes the step number below.
            Select Case PubDBType
                Case "MSSQL"
                    sSQL = "ALTER TABLE TBBCostAvg ALTER COLUMN C02 nchar(26) null"
                    DB.objCmd.CommandText = sSQL
                    DB.objCmd.ExecuteNonQuery()
                Case "ACCESS"
                    ' The ACCESS branch uses char(26); the MSSQL branch above uses nchar(26).
                    sSQL = "ALTER TABLE TBBCostAvg ALTER COLUMN C02 char(26) null"
                    DB.objCmd.CommandText = sSQL
                    DB.objCmd.ExecuteNonQuery()
            End Select
        End If

        ' sb is cleared before use because this method did not touch it above.
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()

        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Creates the TBA011WH table keyed on A01 and A02, then records the step number. Unlike the
    ''' three steps before it, it does not consult PuC730, so A02 is 26 wide in either width mode.
    ''' </summary>
    Private Sub Update10279(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim sSQL As String = ""
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' The MSSQL form uses nchar for the key columns and decimal(16,2) for the amount
                ' columns.
                sSQL = " Create Table TBA011WH"
                sSQL += " (A01 nchar (5),"
                sSQL += " A02 nchar (26),"
                sSQL += " C01 decimal (16,2),"
                sSQL += " C02 decimal (16,2),"
                sSQL += " C03 decimal (16,2),"
                sSQL += " C04 char (1) Null,"
                sSQL += " C05 nvarchar(255) Null,"
                ' The composite primary key on A01 and A02 makes these two columns the row
                ' identity.
                sSQL += " PRIMARY KEY (A01,A02))"
                sb.AppendLine(sSQL)

            ' The other dialect uses char, varchar and double in place of nchar, nvarchar and
            ' decimal.
            Case Else
                sb.Clear()
                sSQL = " Create Table TBA011WH"
                sSQL += " (A01 char (5),"
                sSQL += " A02 char (26),"
                sSQL += " C01 double,"
                sSQL += " C02 double,"
                sSQL += " C03 double,"
                sSQL += " C04 char (1) Null,"
                sSQL += " C05 varchar(255) Null,"
                sSQL += " PRIMARY KEY (A01,A02))"
                sb.AppendLine(sSQL)
        End Select

        Dim ASQL() As String
        ' The batch holds one CREATE statement, so after the split the loop executes only index 0.
        ' The CREATE expects TBA011WH not to exist yet; an error from it leaves the method before
        ' the stamp below is written.
        ASQL = sb.ToString.Split(vbCrLf)
        For II As Integer = 0 To UBound(ASQL, 1) - 1
            DB.objCmd.CommandText = ASQL(II)
            DB.objCmd.ExecuteNonQuery()
        Next

        ' Every row of TBA021 is stamped with bycNo in C06 once the table has been created.
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()

        ' PcnMinDBNo is set to bycNo only after the database stamp has been written.
        PcnMinDBNo = bycNo
    End Sub
End Module
