' Applies a series of numbered database schema and data upgrades, one private step per number,
' each run against the ClassDB connection passed in. Every step shows its number on the progress
' form and builds its statements in the module's shared StringBuilder sb. It uses one branch when
' PubDBType is "MSSQL" and another for any other engine, then splits the text into lines and
' executes them one by one on DB.objCmd. It then writes the step number into C06 of every TBA021
' row and finally copies it into PcnMinDBNo. There is no error handling, so a failing statement
' throws out of the step before TBA021 and PcnMinDBNo change, and the earlier statements of that
' step stay applied.
Imports System.Text
Imports EZTDLL.TDLLEZFunction
Imports System.Security.Cryptography

Partial Module fun_Update
    ''' <summary>
    ''' Adds four nullable numeric columns, C26 to C29, to ten tables of the TBB011 family and sets
    ''' them to 0 in every existing row, so old rows hold 0 rather than NULL. MSSQL gets
    ''' decimal(16,4) and other engines get double. Ten tables with five statements each give 50
    ''' statements in total.
    ''' </summary>
    Private Sub Update10494(ByRef DB As EZTSlogic.ClassDB, bycNo As String)
        ' The message carries bycNo so the user can see which step is running. It is set before
        ' any SQL, so it is already showing if a statement fails.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        ' Refresh repaints the form at once. The statements below run on the same thread, so
        ' without it the new text might not appear until the step has finished.
        frmLogImage.Refresh()
        ' sb is shared module state. Clearing it first keeps text left by an earlier step from
        ' being executed again here.
        sb.Clear()

        Dim SQLS() As String
        ' Only the exact string "MSSQL" takes the first branch, and every other value falls to
        ' Case Else.
        Select Case PubDBType
            Case "MSSQL"
                ' Each table gets its four ALTERs first and then one Update. The Update must
                ' follow them, or it would name columns that do not exist yet.
                sb.AppendLine("ALTER TABLE  TBB011L add C26 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011L add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011L add C28 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011L add C29 decimal(16,4) null")
                sb.AppendLine("Update TBB011L set C26=0,C27=0,C28=0,C29=0")

                sb.AppendLine("ALTER TABLE  TBB011LGR add C26 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011LGR add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011LGR add C28 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011LGR add C29 decimal(16,4) null")
                sb.AppendLine("Update TBB011LGR set C26=0,C27=0,C28=0,C29=0")


                sb.AppendLine("ALTER TABLE  TBB011T add C26 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011T add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011T add C28 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011T add C29 decimal(16,4) null")
                sb.AppendLine("Update TBB011T set C26=0,C27=0,C28=0,C29=0")


                sb.AppendLine("ALTER TABLE  TBB011TGR add C26 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011TGR add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011TGR add C28 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011TGR add C29 decimal(16,4) null")
                sb.AppendLine("Update TBB011TGR set C26=0,C27=0,C28=0,C29=0")

                sb.AppendLine("ALTER TABLE  TBB011 add C26 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011 add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011 add C28 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011 add C29 decimal(16,4) null")
                sb.AppendLine("Update TBB011 set C26=0,C27=0,C28=0,C29=0")

                sb.AppendLine("ALTER TABLE  TBB011GR add C26 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011GR add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011GR add C28 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011GR add C29 decimal(16,4) null")
                sb.AppendLine("Update TBB011GR set C26=0,C27=0,C28=0,C29=0")

                sb.AppendLine("ALTER TABLE  TBB011R add C26 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011R add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011R add C28 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011R add C29 decimal(16,4) null")
                sb.AppendLine("Update TBB011R set C26=0,C27=0,C28=0,C29=0")

                sb.AppendLine("ALTER TABLE  TBB011RGR add C26 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011RGR add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011RGR add C28 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011RGR add C29 decimal(16,4) null")
                sb.AppendLine("Update TBB011RGR set C26=0,C27=0,C28=0,C29=0")

                sb.AppendLine("ALTER TABLE  TBB011D add C26 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011D add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011D add C28 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011D add C29 decimal(16,4) null")
                sb.AppendLine("Update TBB011D set C26=0,C27=0,C28=0,C29=0")


                sb.AppendLine("ALTER TABLE  TBB011GRD add C26 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011GRD add C27 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011GRD add C28 decimal(16,4) null")
                sb.AppendLine("ALTER TABLE  TBB011GRD add C29 decimal(16,4) null")
                sb.AppendLine("Update TBB011GRD set C26=0,C27=0,C28=0,C29=0")
            Case Else
                ' Same tables in the same order as the MSSQL branch, with double in place of
                ' decimal(16,4). When changing the table list, both branches must be kept
                ' matching.
                sb.AppendLine("ALTER TABLE  TBB011L add C26 double null")
                sb.AppendLine("ALTER TABLE  TBB011L add C27 double null")
                sb.AppendLine("ALTER TABLE  TBB011L add C28 double null")
                sb.AppendLine("ALTER TABLE  TBB011L add C29 double null")
                sb.AppendLine("Update TBB011L set C26=0,C27=0,C28=0,C29=0")

                sb.AppendLine("ALTER TABLE  TBB011LGR add C26 double null")
                sb.AppendLine("ALTER TABLE  TBB011LGR add C27 double null")
                sb.AppendLine("ALTER TABLE  TBB011LGR add C28 double null")
                sb.AppendLine("ALTER TABLE  TBB011LGR add C29 double null")
                sb.AppendLine("Update TBB011LGR set C26=0,C27=0,C28=0,C29=0")


                sb.AppendLine("ALTER TABLE  TBB011T add C26 double null")
                sb.AppendLine("ALTER TABLE  TBB011T add C27 double null")
                sb.AppendLine("ALTER TABLE  TBB011T add C28 double null")
                sb.AppendLine("ALTER TABLE  TBB011T add C29 double null")
                sb.AppendLine("Update TBB011T set C26=0,C27=0,C28=0,C29=0")


                sb.AppendLine("ALTER TABLE  TBB011TGR add C26 double null")
                sb.AppendLine("ALTER TABLE  TBB011TGR add C27 double null")
                sb.AppendLine("ALTER TABLE  TBB011TGR add C28 double null")
                sb.AppendLine("ALTER TABLE  TBB011TGR add C29 double null")
                sb.AppendLine("Update TBB011TGR set C26=0,C27=0,C28=0,C29=0")

                sb.AppendLine("ALTER TABLE  TBB011 add C26 double null")
                sb.AppendLine("ALTER TABLE  TBB011 add C27 double null")
                sb.AppendLine("ALTER TABLE  TBB011 add C28 double null")
                sb.AppendLine("ALTER TABLE  TBB011 add C29 double null")
                sb.AppendLine("Update TBB011 set C26=0,C27=0,C28=0,C29=0")

                sb.AppendLine("ALTER TABLE  TBB011GR add C26 double null")
                sb.AppendLine("ALTER TABLE  TBB011GR add C27 double null")
                sb.AppendLine("ALTER TABLE  TBB011GR add C28 double null")
                sb.AppendLine("ALTER TABLE  TBB011GR add C29 double null")
                sb.AppendLine("Update TBB011GR set C26=0,C27=0,C28=0,C29=0")

                sb.AppendLine("ALTER TABLE  TBB011R add C26 double null")
                sb.AppendLine("ALTER TABLE  TBB011R add C27 double null")
                sb.AppendLine("ALTER TABLE  TBB011R add C28 double null")
                sb.AppendLine("ALTER TABLE  TBB011R add C29 double null")
                sb.AppendLine("Update TBB011R set C26=0,C27=0,C28=0,C29=0")

                sb.AppendLine("ALTER TABLE  TBB011RGR add C26 double null")
                sb.AppendLine("ALTER TABLE  TBB011RGR add C27 double null")
                sb.AppendLine("ALTER TABLE  TBB011RGR add C28 double null")
                sb.AppendLine("ALTER TABLE  TBB011RGR add C29 double null")
                sb.AppendLine("Update TBB011RGR set C26=0,C27=0,C28=0,C29=0")

                sb.AppendLine("ALTER TABLE  TBB011D add C26 double null")
                sb.AppendLine("ALTER TABLE  TBB011D add C27 double null")
                sb.AppendLine("ALTER TABLE  TBB011D add C28 double null")
                sb.AppendLine("ALTER TABLE  TBB011D add C29 double null")
                sb.AppendLine("Update TBB011D set C26=0,C27=0,C28=0,C29=0")


                sb.AppendLine("ALTER TABLE  TBB011GRD add C26 double null")
                sb.AppendLine("ALTER TABLE  TBB011GRD add C27 double null")
                sb.AppendLine("ALTER TABLE  TBB011GRD add C28 double null")
                sb.AppendLine("ALTER TABLE  TBB011GRD add C29 double null")
                sb.AppendLine("Update TBB011GRD set C26=0,C27=0,C28=0,C29=0")

        End Select
        ' AppendLine ends every statement with a line break, so the split text has one trailing
        ' piece after the last statement that holds no statement. On MSSQL this gives 50
        ' statements and 51 pieces, UBound is 50, and the loop runs indexes 0 to 49.
        SQLS = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(SQLS) - 1
            ' Statements run one at a time on the same command object. Running this step again
            ' after it has succeeded fails at the first ALTER, because the columns already exist.
            DB.objCmd.CommandText = SQLS(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        ' Records bycNo in C06 of every TBA021 row, since there is no WHERE clause, with the value
        ' placed between single quotes by concatenation. This is reached only after every upgrade
        ' statement above has succeeded.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        ' Here the whole builder text, trailing line break included, is sent as one command rather
        ' than split.
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' PcnMinDBNo is set last, so it equals bycNo only once the stored number has been written.
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Rebuilds TBB116 with a composite primary key on (A01, C01) while keeping its nine columns
    ''' and data. Rows are copied into a holding table named through Ft_Tb, TBB116 is dropped and
    ''' recreated, the rows are copied back, and the holding table is dropped. Any existing rows
    ''' with a duplicate (A01, C01) pair or NULL in either column make the reinsert fail, because
    ''' primary key columns must be unique and not null.
    ''' </summary>
    Private Sub Update10495(ByRef DB As EZTSlogic.ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim SQLS() As String
        Dim SQL As String, tName As String, tName2 As String
        Select Case PubDBType
            Case "MSSQL"
                ' tName is the column list for SELECT INTO and for the reinsert's select list.
                ' tName2 is the same list in parentheses for the insert target, so both must name
                ' the same columns in the same order.
                tName = "A01,C01,C02,C03,C04,C05,C06,C07,C08"
                tName2 = "(A01,C01,C02,C03,C04,C05,C06,C07,C08)"
                sb.Clear()
                ' SELECT INTO creates the holding table from TBB116's current rows. It must run
                ' before the Drop below, or the rows would be lost.
                SQL = " select " & tName & " into " & Ft_Tb("TBB116_190812") & " from TBB116"
                sb.AppendLine(SQL)
                SQL = "Drop Table TBB116"
                sb.AppendLine(SQL)
                ' MSSQL definition: A01 becomes decimal(16,0), C06 becomes nvarchar(2000), and the
                ' key covers A01 and C01.
                SQL = " Create Table TBB116"
                SQL &= " (A01 decimal (16,0),"
                SQL &= " C01 varchar (20) ,"
                SQL &= " C02 char (50) Null,"
                SQL &= " C03 char (50) Null,"
                SQL &= " C04 nvarchar (255) Null,"
                SQL &= " C05 char (19) Null,"
                SQL &= " C06 nvarchar (2000) Null,"
                SQL &= " C07 char (1) Null,"
                SQL &= " C08 char (1) Null"
                SQL &= " PRIMARY KEY  (A01,C01))"
                sb.AppendLine(SQL)
                ' Rows are copied back by explicit column lists on both sides, so the physical
                ' column order of either table does not matter.
                SQL = " insert into TBB116 " & tName2 & " select " & tName & " from " & Ft_Tb("TBB116_190812")
                sb.AppendLine(SQL)
                ' The holding table is dropped only after the reinsert succeeds. If an earlier
                ' statement throws, it stays in the database with the copied rows.
                SQL = " drop table " & Ft_Tb("TBB116_190812")
                sb.AppendLine(SQL)
            Case Else
                tName = "A01,C01,C02,C03,C04,C05,C06,C07,C08"
                tName2 = "(A01,C01,C02,C03,C04,C05,C06,C07,C08)"
                sb.Clear()
                ' If a holding table of this name is still present from an earlier failed run,
                ' this SELECT INTO fails because the table already exists.
                SQL = " select " & tName & " into " & Ft_Tb("TBB116_190812") & " from TBB116"
                sb.AppendLine(SQL)
                SQL = "Drop Table TBB116"
                sb.AppendLine(SQL)
                ' Non-MSSQL definition: A01 is double and C06 uses note in place of
                ' nvarchar(2000), and the rest mirrors the MSSQL table.
                SQL = " Create Table TBB116"
                SQL &= " (A01 double,"
                SQL &= " C01 varchar (20) ,"
                SQL &= " C02 char (50) Null,"
                SQL &= " C03 char (50) Null,"
                SQL &= " C04 varchar (255) Null,"
                SQL &= " C05 char (19) Null,"
                SQL &= " C06 note Null,"
                SQL &= " C07 char (1) Null,"
                SQL &= " C08 char (1) Null,"
                SQL &= " PRIMARY KEY  (A01,C01))"
                sb.AppendLine(SQL)
                SQL = " insert into TBB116 " & tName2 & " select " & tName & " from " & Ft_Tb("TBB116_190812")
                sb.AppendLine(SQL)
                SQL = " drop table " & Ft_Tb("TBB116_190812")
                sb.AppendLine(SQL)

        End Select
        ' Five statements give six split pieces, and the loop executes indexes 0 to 4, skipping
        ' the trailing piece.
        SQLS = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(SQLS) - 1
            DB.objCmd.CommandText = SQLS(i)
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
    ''' Rewrites C02 of the TBA003 rows whose A03 is '1079' or '1080', using the text LanguageTextX
    ''' returns for those keys, passed through SqlInsert with False. It then calls SubAddTBA003 for
    ''' "1080". Both branches build identical statements.
    ''' </summary>
    Private Sub Update10496(ByRef DB As EZTSlogic.ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim SQLS() As String
        Dim SQL As String
        Select Case PubDBType
            Case "MSSQL"
                ' String.Format places SqlInsert's result directly after C02=, with no quotes of
                ' its own. That result must therefore already be a complete SQL value, including
                ' any quoting.
                SQL = String.Format("Update TBA003 set C02={0} where A03='1079'", SqlInsert(LanguageTextX("1079"), False))
                sb.AppendLine(SQL)

                SQL = String.Format("Update TBA003 set C02={0} where A03='1080'", SqlInsert(LanguageTextX("1080"), False))
                sb.AppendLine(SQL)
            Case Else
                SQL = String.Format("Update TBA003 set C02={0} where A03='1079'", SqlInsert(LanguageTextX("1079"), False))
                sb.AppendLine(SQL)

                SQL = String.Format("Update TBA003 set C02={0} where A03='1080'", SqlInsert(LanguageTextX("1080"), False))
                sb.AppendLine(SQL)
        End Select
        ' Two updates give three split pieces and two executions.
        SQLS = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(SQLS) - 1
            DB.objCmd.CommandText = SQLS(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        ' SubAddTBA003 runs after both updates and before the step number is written. If it
        ' throws, TBA021 and PcnMinDBNo stay unchanged.
        SubAddTBA003(DB, "1080")

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Changes TBA015.C04 to a nullable char(3) column. Both branches send the same statement, and
    ''' String.Format with no placeholders returns its text unchanged.
    ''' </summary>
    Private Sub Update10501(ByRef DB As EZTSlogic.ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim SQLS() As String
        Dim SQL As String
        Select Case PubDBType
            Case "MSSQL"
                SQL = String.Format("ALTER TABLE TBA015 ALTER COLUMN C04 char(3) Null")
                sb.AppendLine(SQL)

            Case Else
                SQL = String.Format("ALTER TABLE TBA015 ALTER COLUMN C04 char(3) Null")
                sb.AppendLine(SQL)
        End Select
        ' One statement gives two split pieces, so the loop body runs once.
        SQLS = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(SQLS) - 1
            DB.objCmd.CommandText = SQLS(i)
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
    ''' Adds six nullable columns, C20 to C25, to TBINVO: four text columns, one decimal or double
    ''' column and one int column. Unlike the other columns added in this module, none is filled
    ''' afterwards, so existing rows hold NULL in them.
    ''' </summary>
    Private Sub Update10502(ByRef DB As EZTSlogic.ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim SQLS() As String
        Select Case PubDBType
            Case "MSSQL"
                ' MSSQL uses nvarchar and decimal(16,2), and Case Else uses varchar and double for
                ' the same columns. C21 is one character wide.
                sb.AppendLine(String.Format("ALTER TABLE TBINVO add C20 nvarchar(50) Null"))
                sb.AppendLine(String.Format("ALTER TABLE TBINVO add C21 nvarchar(1) Null"))
                sb.AppendLine(String.Format("ALTER TABLE TBINVO add C22 nvarchar(50) Null"))
                sb.AppendLine(String.Format("ALTER TABLE TBINVO add C23 nvarchar(50) Null"))
                sb.AppendLine(String.Format("ALTER TABLE TBINVO add C24 decimal(16,2) Null"))
                sb.AppendLine(String.Format("ALTER TABLE TBINVO add C25 int Null"))
            Case Else
                sb.AppendLine(String.Format("ALTER TABLE TBINVO add C20 varchar(50) Null"))
                sb.AppendLine(String.Format("ALTER TABLE TBINVO add C21 varchar(1) Null"))
                sb.AppendLine(String.Format("ALTER TABLE TBINVO add C22 varchar(50) Null"))
                sb.AppendLine(String.Format("ALTER TABLE TBINVO add C23 varchar(50) Null"))
                sb.AppendLine(String.Format("ALTER TABLE TBINVO add C24 double Null"))
                sb.AppendLine(String.Format("ALTER TABLE TBINVO add C25 int Null"))
        End Select
        ' Six statements give seven split pieces and six executions.
        SQLS = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(SQLS) - 1
            DB.objCmd.CommandText = SQLS(i)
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
    ''' Sets C255 to 'A' in every TBA001WHM row, since the statement has no WHERE clause. Both
    ''' branches are identical.
    ''' </summary>
    Private Sub Update10503(ByRef DB As EZTSlogic.ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim SQLS() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine(String.Format("Update TBA001WHM set C255='A'"))
            Case Else
                sb.AppendLine(String.Format("Update TBA001WHM set C255='A'"))
        End Select
        ' One statement gives two split pieces, so only index 0 is executed.
        SQLS = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(SQLS) - 1
            DB.objCmd.CommandText = SQLS(i)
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
    ''' Sets C255 to 'B' in every TBA001WHM row. It then widens C11 in eleven TBB011 tables and C18
    ''' in five TBB010 tables to 255-character nullable text, nvarchar on MSSQL and varchar
    ''' elsewhere. Seventeen statements run in order, with the Update first.
    ''' </summary>
    Private Sub Update10505(ByRef DB As EZTSlogic.ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim SQLS() As String
        Select Case PubDBType
            Case "MSSQL"
                ' The Update runs before the ALTERs. If any ALTER then fails, C255 has already
                ' become 'B' while the step number is not recorded.
                sb.AppendLine(String.Format("Update TBA001WHM set C255='B'"))
                '單號超過20
                sb.AppendLine("ALTER TABLE TBB011Q ALTER COLUMN C11 nvarchar(255) Null")
                ' Raising a column's length keeps the values already stored, so no data is cut by
                ' these ALTERs.
                sb.AppendLine("ALTER TABLE TBB011QGR ALTER COLUMN C11 nvarchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011L ALTER COLUMN C11 nvarchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011LGR ALTER COLUMN C11 nvarchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011TGR ALTER COLUMN C11 nvarchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011 ALTER COLUMN C11 nvarchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011GR ALTER COLUMN C11 nvarchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011R ALTER COLUMN C11 nvarchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011RGR ALTER COLUMN C11 nvarchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011D ALTER COLUMN C11 nvarchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011GRD ALTER COLUMN C11 nvarchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB010Q ALTER COLUMN C18 nvarchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB010L ALTER COLUMN C18 nvarchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB010T ALTER COLUMN C18 nvarchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB010 ALTER COLUMN C18 nvarchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB010D ALTER COLUMN C18 nvarchar(255) Null")
            Case Else
                sb.AppendLine(String.Format("Update TBA001WHM set C255='B'"))
                '單號超過20
                sb.AppendLine("ALTER TABLE TBB011Q ALTER COLUMN C11 varchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011QGR ALTER COLUMN C11 varchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011L ALTER COLUMN C11 varchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011LGR ALTER COLUMN C11 varchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011TGR ALTER COLUMN C11 varchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011 ALTER COLUMN C11 varchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011GR ALTER COLUMN C11 varchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011R ALTER COLUMN C11 varchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011RGR ALTER COLUMN C11 varchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011D ALTER COLUMN C11 varchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB011GRD ALTER COLUMN C11 varchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB010Q ALTER COLUMN C18 varchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB010L ALTER COLUMN C18 varchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB010T ALTER COLUMN C18 varchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB010 ALTER COLUMN C18 varchar(255) Null")
                sb.AppendLine("ALTER TABLE TBB010D ALTER COLUMN C18 varchar(255) Null")
        End Select
        ' Seventeen statements give eighteen split pieces, and indexes 0 to 16 are executed.
        SQLS = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(SQLS) - 1
            DB.objCmd.CommandText = SQLS(i)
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
    ''' Adds ten nullable 255-character text columns, C301 to C310, to TBA001WHM. It then sets all
    ''' ten to an empty string in every existing row, so those rows hold '' rather than NULL.
    ''' </summary>
    Private Sub Update10506(ByRef DB As EZTSlogic.ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim SQLS() As String
        Select Case PubDBType
            Case "MSSQL"
                ' Each new column is a separate ALTER because the statements are executed one line
                ' at a time.
                sb.AppendLine("ALTER TABLE TBA001WHM add C301 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001WHM add C302 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001WHM add C303 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001WHM add C304 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001WHM add C305 nvarchar(255) null")

                sb.AppendLine("ALTER TABLE TBA001WHM add C306 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001WHM add C307 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001WHM add C308 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001WHM add C309 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001WHM add C310 nvarchar(255) null")
                ' This one Update must come after all ten ALTERs, because it names every new
                ' column.
                sb.AppendLine("update TBA001WHM set C301='',C302='',C303='',C304='',C305='',C306='',C307='',C308='',C309='',C310=''")
            Case Else
                sb.AppendLine("ALTER TABLE TBA001WHM add C301 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001WHM add C302 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001WHM add C303 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001WHM add C304 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001WHM add C305 varchar(255) null")

                sb.AppendLine("ALTER TABLE TBA001WHM add C306 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001WHM add C307 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001WHM add C308 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001WHM add C309 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBA001WHM add C310 varchar(255) null")
                sb.AppendLine("update TBA001WHM set C301='',C302='',C303='',C304='',C305='',C306='',C307='',C308='',C309='',C310=''")
        End Select
        ' Eleven statements give twelve split pieces and eleven executions.
        SQLS = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(SQLS) - 1
            DB.objCmd.CommandText = SQLS(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        ' Written only after all eleven statements succeed, so a failure above leaves the previous
        ' number in TBA021 and in PcnMinDBNo.
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
End Module
