' Applies a series of database schema upgrade steps, one Private Sub per step, each taking the
' shared DB wrapper and a version string bycNo. Every step shows bycNo on frmLogImage and builds
' its ALTER TABLE, UPDATE or CREATE TABLE statements in a StringBuilder, one statement per line.
' The wording of those statements is chosen by PubDBType: MSSQL gets nvarchar, nchar and decimal
' where the branches differ, and any other value gets varchar, char and double. The text is then
' split on carriage returns and each line is run through DB.objCmd. Only after every schema
' statement has run does a step write bycNo into C06 of TBA021 and copy it into PcnMinDBNo. Each
' step assumes the columns or tables it adds do not exist yet, so it is meant to run once per
' database.
Partial Module fun_Update2

    ''' <summary>
    ''' Adds five columns to TBB009AC and twelve to TBA012, then blanks them on every existing row.
    ''' Both PubDBType branches emit identical text, so the schema comes out the same on every
    ''' server type.
    ''' </summary>
    Private Sub Update10553(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' The label reads "Upgrading 「bycNo」, please wait patiently." Refresh repaints the form at
        ' once, so the text is visible before the blocking SQL below runs on the same thread.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        '=============================================================================================
        Dim strSQL As New System.Text.StringBuilder
        Dim aryTmp As String()


        strSQL.Clear()
        ' Any PubDBType other than "MSSQL", including an empty or unexpected value, falls into
        ' Case Else, so the builder is never left empty.
        Select Case PubDBType
            Case "MSSQL"
                strSQL.AppendLine("ALTER TABLE TBB009AC add C06 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBB009AC add C07 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBB009AC add C08 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBB009AC add C09 char(1) null")
                strSQL.AppendLine("ALTER TABLE TBB009AC add C10 char(1) null")
                ' Runs after the ALTER lines because it names the columns they create. New columns
                ' hold NULL on existing rows, and this UPDATE has no WHERE, so every row gets ''
                ' instead.
                strSQL.AppendLine("Update TBB009AC set C06='',C07='',C08='',C09='',C10=''")

                ' Two char(1) columns (C09, C10) followed by ten char(20) columns (C11 to C20),
                ' again filled with '' by the UPDATE that closes this block.
                strSQL.AppendLine("ALTER TABLE TBA012 add C09 char(1) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C10 char(1) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C11 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C12 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C13 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C14 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C15 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C16 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C17 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C18 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C19 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C20 char(20) null")
                strSQL.AppendLine("Update TBA012 set C09='',C10='',C11='',C12='',C13='',C14='',C15='',C16='',C17='',C18='',C19='',C20=''")


            Case Else
                strSQL.AppendLine("ALTER TABLE TBB009AC add C06 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBB009AC add C07 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBB009AC add C08 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBB009AC add C09 char(1) null")
                strSQL.AppendLine("ALTER TABLE TBB009AC add C10 char(1) null")
                strSQL.AppendLine("Update TBB009AC set C06='',C07='',C08='',C09='',C10=''")

                strSQL.AppendLine("ALTER TABLE TBA012 add C09 char(1) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C10 char(1) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C11 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C12 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C13 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C14 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C15 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C16 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C17 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C18 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C19 char(20) null")
                strSQL.AppendLine("ALTER TABLE TBA012 add C20 char(20) null")

                strSQL.AppendLine("Update TBA012 set C09='',C10='',C11='',C12='',C13='',C14='',C15='',C16='',C17='',C18='',C19='',C20=''")
        End Select
        ' Each AppendLine ends its line with a carriage return and line feed, so splitting on the
        ' CR alone gives one piece per statement. Every piece after the first starts with the
        ' leftover LF, which the server reads as whitespace. The final piece is just that LF after
        ' the last CR. This is also why each statement must sit on a single AppendLine: a
        ' statement spread over two lines would be sent as two broken commands.
        aryTmp = strSQL.ToString.Split(ControlChars.Cr)
        For I As Integer = 0 To UBound(aryTmp) - 1
            DB.objCmd.CommandText = aryTmp(I)
            ' The statements are sent one at a time with no Try block. If one throws, for example
            ' because a column already exists, the rest of this step, the version stamp and the
            ' PcnMinDBNo assignment are all skipped.
            DB.objCmd.ExecuteNonQuery()
        Next
        '=============================================================================================
        strSQL.Clear()
        With strSQL
            '更新DB 版號
            .AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
            DB.objCmd.CommandText = strSQL.ToString()
            DB.objCmd.ExecuteNonQuery()
            ' Leaves the builder empty once the stamp has been sent.
            strSQL.Clear()
        End With
        '=============================================================================================

        PcnMinDBNo = bycNo

    End Sub



    ''' <summary>
    ''' Adds thirty columns, C821 to C850, to TBA001M in groups of five. C821 to C835 are char(20),
    ''' C836 to C845 are char(1) and C846 to C850 are 255-wide text. A single UPDATE then gives
    ''' every existing row a value in each new column.
    ''' </summary>
    Private Sub Update10554(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim strSQL As New System.Text.StringBuilder
        Dim aryTmp As String()
        Dim strTmp As String = ""

        '建立 資料表、資料欄、INDEX
        '=============================================================================================
        strSQL.Clear()
        With strSQL
            ' The only difference between the branches is the type of C846 to C850: MSSQL declares
            ' them nvarchar(255) and every other type declares them varchar(255).
            Select Case PubDBType
                Case "MSSQL"
                    .AppendLine("ALTER TABLE TBA001M add C821 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C822 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C823 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C824 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C825 char (20) ")

                    .AppendLine("ALTER TABLE TBA001M add C826 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C827 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C828 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C829 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C830 char (20) ")

                    .AppendLine("ALTER TABLE TBA001M add C831 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C832 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C833 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C834 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C835 char (20) ")

                    ' The ten char(1) columns are the ones the UPDATE below seeds with 'B' rather
                    ' than ''.
                    .AppendLine("ALTER TABLE TBA001M add C836 char (1) ")
                    .AppendLine("ALTER TABLE TBA001M add C837 char (1) ")
                    .AppendLine("ALTER TABLE TBA001M add C838 char (1) ")
                    .AppendLine("ALTER TABLE TBA001M add C839 char (1) ")
                    .AppendLine("ALTER TABLE TBA001M add C840 char (1) ")

                    .AppendLine("ALTER TABLE TBA001M add C841 char (1) ")
                    .AppendLine("ALTER TABLE TBA001M add C842 char (1) ")
                    .AppendLine("ALTER TABLE TBA001M add C843 char (1) ")
                    .AppendLine("ALTER TABLE TBA001M add C844 char (1) ")
                    .AppendLine("ALTER TABLE TBA001M add C845 char (1) ")

                    .AppendLine("ALTER TABLE TBA001M add C846 nvarchar (255) ")
                    .AppendLine("ALTER TABLE TBA001M add C847 nvarchar (255) ")
                    .AppendLine("ALTER TABLE TBA001M add C848 nvarchar (255) ")
                    .AppendLine("ALTER TABLE TBA001M add C849 nvarchar (255) ")
                    .AppendLine("ALTER TABLE TBA001M add C850 nvarchar (255) ")

                    ' The UPDATE is assembled in strTmp and appended as one line because the split
                    ' below turns each line into a separate command. Putting each SET fragment on
                    ' its own AppendLine would send fragments such as ",C826=''" as commands on
                    ' their own.
                    strTmp = "Update TBA001M set"
                    strTmp += " C821='',C822='',C823='',C824='',C825=''"
                    strTmp += ",C826='',C827='',C828='',C829='',C830=''"
                    strTmp += ",C831='',C832='',C833='',C834='',C835=''"
                    ' C836 to C845 start as 'B' on every existing row, while all the other new
                    ' columns start as ''.
                    strTmp += ",C836='B',C837='B',C838='B',C839='B',C840='B'"
                    strTmp += ",C841='B',C842='B',C843='B',C844='B',C845='B'"
                    strTmp += ",C846='',C847='',C848='',C849='',C850=''"
                    .AppendLine(strTmp)

                Case Else
                    .AppendLine("ALTER TABLE TBA001M add C821 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C822 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C823 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C824 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C825 char (20) ")

                    .AppendLine("ALTER TABLE TBA001M add C826 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C827 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C828 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C829 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C830 char (20) ")

                    .AppendLine("ALTER TABLE TBA001M add C831 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C832 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C833 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C834 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C835 char (20) ")

                    .AppendLine("ALTER TABLE TBA001M add C836 char (1) ")
                    .AppendLine("ALTER TABLE TBA001M add C837 char (1) ")
                    .AppendLine("ALTER TABLE TBA001M add C838 char (1) ")
                    .AppendLine("ALTER TABLE TBA001M add C839 char (1) ")
                    .AppendLine("ALTER TABLE TBA001M add C840 char (1) ")

                    .AppendLine("ALTER TABLE TBA001M add C841 char (1) ")
                    .AppendLine("ALTER TABLE TBA001M add C842 char (1) ")
                    .AppendLine("ALTER TABLE TBA001M add C843 char (1) ")
                    .AppendLine("ALTER TABLE TBA001M add C844 char (1) ")
                    .AppendLine("ALTER TABLE TBA001M add C845 char (1) ")

                    .AppendLine("ALTER TABLE TBA001M add C846 varchar (255) ")
                    .AppendLine("ALTER TABLE TBA001M add C847 varchar (255) ")
                    .AppendLine("ALTER TABLE TBA001M add C848 varchar (255) ")
                    .AppendLine("ALTER TABLE TBA001M add C849 varchar (255) ")
                    .AppendLine("ALTER TABLE TBA001M add C850 varchar (255) ")

                    strTmp = "Update TBA001M set"
                    strTmp += " C821='',C822='',C823='',C824='',C825=''"
                    strTmp += ",C826='',C827='',C828='',C829='',C830=''"
                    strTmp += ",C831='',C832='',C833='',C834='',C835=''"
                    strTmp += ",C836='B',C837='B',C838='B',C839='B',C840='B'"
                    strTmp += ",C841='B',C842='B',C843='B',C844='B',C845='B'"
                    strTmp += ",C846='',C847='',C848='',C849='',C850=''"
                    .AppendLine(strTmp)
            End Select
        End With

        aryTmp = strSQL.ToString.Split(ControlChars.Cr)
        For I As Integer = 0 To UBound(aryTmp) - 1
            DB.objCmd.CommandText = aryTmp(I)
            DB.objCmd.ExecuteNonQuery()
        Next


        '更新 資料庫 DB 版號
        '=============================================================================================
        strSQL.Clear()
        With strSQL
            ' Reached only if all 31 statements above succeeded, so TBA021 never records this
            ' version for a half-applied schema.
            .AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
            DB.objCmd.CommandText = strSQL.ToString()
            DB.objCmd.ExecuteNonQuery()
            strSQL.Clear()
        End With

        ' Keeps the in-memory PcnMinDBNo in step with the value just written to TBA021.
        PcnMinDBNo = bycNo
    End Sub


    ''' <summary>
    ''' Adds ten char(20) columns, C851 to C860, to TBA001M and blanks them. This continues the
    ''' numbering left off by Update10554, so TBA001M must already have had those earlier columns
    ''' added.
    ''' </summary>
    Private Sub Update10555(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim strSQL As New System.Text.StringBuilder
        Dim aryTmp As String()
        Dim strTmp As String = ""

        '建立 資料表、資料欄、INDEX
        '=============================================================================================
        strSQL.Clear()
        With strSQL
            ' Both branches are identical here, since char(20) is declared the same way on every
            ' server type this code handles.
            Select Case PubDBType
                Case "MSSQL"
                    .AppendLine("ALTER TABLE TBA001M add C851 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C852 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C853 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C854 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C855 char (20) ")

                    .AppendLine("ALTER TABLE TBA001M add C856 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C857 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C858 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C859 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C860 char (20) ")

                    ' A single UPDATE with no WHERE sets all ten new columns to '' on every row.
                    strTmp = "Update TBA001M set"
                    strTmp += " C851='',C852='',C853='',C854='',C855=''"
                    strTmp += ",C856='',C857='',C858='',C859='',C860=''"
                    .AppendLine(strTmp)

                Case Else
                    .AppendLine("ALTER TABLE TBA001M add C851 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C852 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C853 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C854 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C855 char (20) ")

                    .AppendLine("ALTER TABLE TBA001M add C856 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C857 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C858 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C859 char (20) ")
                    .AppendLine("ALTER TABLE TBA001M add C860 char (20) ")

                    strTmp = "Update TBA001M set"
                    strTmp += " C851='',C852='',C853='',C854='',C855=''"
                    strTmp += ",C856='',C857='',C858='',C859='',C860=''"
                    .AppendLine(strTmp)
            End Select
        End With

        aryTmp = strSQL.ToString.Split(ControlChars.Cr)
        For I As Integer = 0 To UBound(aryTmp) - 1
            DB.objCmd.CommandText = aryTmp(I)
            DB.objCmd.ExecuteNonQuery()
        Next


        '更新 資料庫 DB 版號
        '=============================================================================================
        strSQL.Clear()
        With strSQL
            .AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
            DB.objCmd.CommandText = strSQL.ToString()
            DB.objCmd.ExecuteNonQuery()
            strSQL.Clear()
        End With

        ' Set last, so a failure anywhere above leaves PcnMinDBNo at its previous value.
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Creates three new tables, TBA166, TBB159 and TBB160, each as one CREATE TABLE statement on
    ''' one line. Running this again on a database that already has any of them makes the first
    ''' duplicate CREATE throw, which stops the step before the version stamp.
    ''' </summary>
    Private Sub Update10556(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim strSQL As New System.Text.StringBuilder
        Dim aryTmp As String()
        Dim strTmp As String = ""

        '建立 資料表、資料欄、INDEX
        '=============================================================================================
        strSQL.Clear()
        With strSQL
            ' MSSQL gets nvarchar/nchar for most text columns and decimal(16,4) for numbers. Other
            ' types get varchar/char and double. Some columns are nchar in both branches: TBB159
            ' C22 and TBB160 A02.
            Select Case PubDBType
                Case "MSSQL"
                    ' TBA166 is keyed on A01 alone, so each A01 value can appear in only one row.
                    ' On SQL Server a PRIMARY KEY column is implicitly NOT NULL even though A01
                    ' has no Null clause.
                    strTmp = "  Create Table TBA166 "
                    strTmp += " (A01 char (10 ), "
                    strTmp += " C01 nvarchar (50) Null, "
                    strTmp += " C02 nvarchar (50) Null, "
                    strTmp += " C03 nvarchar (50) Null, "
                    strTmp += " C04 char (20) Null, "
                    strTmp += " C05 char (5) Null, "
                    strTmp += " C06 nchar (5) Null, "
                    strTmp += " C07 char (10) Null, "
                    strTmp += " C08 char (1) Null, "
                    strTmp += " C09 nvarchar (255) Null, "
                    strTmp += " C10 char (1) Null, "
                    strTmp += " C11 varchar (20) Null, "
                    strTmp += " C12 nvarchar (255) Null, "
                    ' decimal(16,4) holds 16 digits with 4 after the point, so values up to
                    ' 999999999999.9999 are stored exactly; a fifth decimal digit is rounded away.
                    strTmp += " C13 decimal (16,4) Null, "
                    strTmp += " C14 decimal (16,4) Null, "
                    strTmp += " C15 decimal (16,4) Null, "
                    strTmp += " PRIMARY KEY  (A01)) "
                    .AppendLine(strTmp)

                    strTmp = "  Create Table TBB159 "
                    strTmp += " (A01 char (12 ), "
                    strTmp += " C01 char (10) Null, "
                    strTmp += " C02 char (5) Null, "
                    strTmp += " C03 char (5) Null, "
                    strTmp += " C04 nchar (5) Null, "
                    strTmp += " C05 char (10) Null, "
                    strTmp += " C06 char (1) Null, "
                    strTmp += " C07 char (2) Null, "
                    strTmp += " C08 char (20) Null, "
                    strTmp += " C09 int Null, "
                    strTmp += " C10 decimal (16,4) Null, "
                    strTmp += " C11 char (12) Null, "
                    strTmp += " C12 char (20) Null, "
                    strTmp += " C13 char (20) Null, "
                    strTmp += " C14 char (1) Null, "
                    strTmp += " C15 varchar (20) Null, "
                    strTmp += " C16 varchar (20) Null, "
                    strTmp += " C17 char (19) Null, "
                    strTmp += " C18 char (19) Null, "
                    strTmp += " C19 nvarchar (255) Null, "
                    strTmp += " C20 char (1) Null, "
                    strTmp += " C21 nvarchar (255) Null, "
                    strTmp += " C22 nchar (10) Null, "
                    strTmp += " C23 decimal (16,4) Null, "
                    strTmp += " C24 decimal (16,4) Null, "
                    strTmp += " C25 decimal (16,4) Null, "
                    strTmp += " PRIMARY KEY  (A01)) "
                    .AppendLine(strTmp)

                    ' TBB160 uses the composite key (A01, A02), so one A01 may appear in many rows
                    ' as long as each row has a different A02. For example, ('X', '1') and ('X',
                    ' '2') can coexist, but a second ('X', '1') is rejected.
                    strTmp = "  Create Table TBB160 "
                    strTmp += " (A01 char (10 ), "
                    strTmp += " A02 nchar (10), "
                    strTmp += " C01 decimal (16,4) Null, "
                    strTmp += " C02 decimal (16,4) Null, "
                    strTmp += " C03 char (1) Null, "
                    strTmp += " C04 nvarchar (255) Null, "
                    strTmp += " C05 decimal (16,4) Null, "
                    strTmp += " PRIMARY KEY  (A01,A02)) "
                    .AppendLine(strTmp)
                Case Else

                    strTmp = "  Create Table TBA166 "
                    strTmp += " (A01 char (10), "
                    strTmp += " C01 varchar (50) Null, "
                    strTmp += " C02 varchar (50) Null, "
                    strTmp += " C03 varchar (50) Null, "
                    strTmp += " C04 char (20) Null, "
                    strTmp += " C05 char (5) Null, "
                    strTmp += " C06 char (5) Null, "
                    strTmp += " C07 char (10) Null, "
                    strTmp += " C08 char (1) Null, "
                    strTmp += " C09 varchar (255) Null, "
                    strTmp += " C10 char (1) Null, "
                    strTmp += " C11 varchar (20) Null, "
                    strTmp += " C12 varchar (255) Null, "
                    ' double is binary floating point, so on non-MSSQL servers these columns can
                    ' hold values such as 0.1 only approximately, unlike the decimal(16,4) columns
                    ' in the MSSQL branch.
                    strTmp += " C13 double Null, "
                    strTmp += " C14 double Null, "
                    strTmp += " C15 double Null, "
                    strTmp += " PRIMARY KEY  (A01)) "
                    .AppendLine(strTmp)

                    strTmp = "  Create Table TBB159 "
                    strTmp += " (A01 char (12), "
                    strTmp += " C01 char (10) Null, "
                    strTmp += " C02 char (5) Null, "
                    strTmp += " C03 char (5) Null, "
                    strTmp += " C04 char (5) Null, "
                    strTmp += " C05 char (10) Null, "
                    strTmp += " C06 char (1) Null, "
                    strTmp += " C07 char (2) Null, "
                    strTmp += " C08 char (20) Null, "
                    strTmp += " C09 int Null, "
                    strTmp += " C10 double Null, "
                    strTmp += " C11 char (12) Null, "
                    strTmp += " C12 char (20) Null, "
                    strTmp += " C13 char (20) Null, "
                    strTmp += " C14 char (1) Null, "
                    strTmp += " C15 varchar (20) Null, "
                    strTmp += " C16 varchar (20) Null, "
                    strTmp += " C17 char (19) Null, "
                    strTmp += " C18 char (19) Null, "
                    strTmp += " C19 varchar (255) Null, "
                    strTmp += " C20 char (1) Null, "
                    strTmp += " C21 varchar (255) Null, "
                    strTmp += " C22 nchar (10) Null, "
                    strTmp += " C23 double Null, "
                    strTmp += " C24 double Null, "
                    strTmp += " C25 double Null, "
                    strTmp += " PRIMARY KEY  (A01)) "
                    .AppendLine(strTmp)

                    strTmp = "  Create Table TBB160 "
                    strTmp += " (A01 char (10), "
                    strTmp += " A02 nchar (10), "
                    strTmp += " C01 double Null, "
                    strTmp += " C02 double Null, "
                    strTmp += " C03 char (1) Null, "
                    strTmp += " C04 varchar (255) Null, "
                    strTmp += " C05 double Null, "
                    strTmp += " PRIMARY KEY (A01,A02)) "
                    .AppendLine(strTmp)
            End Select
        End With

        aryTmp = strSQL.ToString.Split(ControlChars.Cr)
        For I As Integer = 0 To UBound(aryTmp) - 1
            DB.objCmd.CommandText = aryTmp(I)
            DB.objCmd.ExecuteNonQuery()
        Next


        '更新 資料庫 DB 版號
        '=============================================================================================
        strSQL.Clear()
        With strSQL
            .AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
            DB.objCmd.CommandText = strSQL.ToString()
            DB.objCmd.ExecuteNonQuery()
            strSQL.Clear()
        End With

        ' Set only after TBA021 has been stamped with bycNo.
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Creates one table, TBB161, keyed on a char(12) A01, with thirty nullable columns C01 to C30
    ''' whose types follow the same MSSQL and non-MSSQL split as the earlier table-creating steps.
    ''' </summary>
    Private Sub Update10557(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim strSQL As New System.Text.StringBuilder
        Dim aryTmp As String()
        Dim strTmp As String = ""

        '建立 資料表、資料欄、INDEX
        '=============================================================================================
        strSQL.Clear()
        With strSQL
            Select Case PubDBType
                Case "MSSQL"
                    ' The whole CREATE TABLE is built in strTmp and appended once, so it reaches
                    ' the server as a single command.
                    strTmp = "  Create Table TBB161"
                    strTmp += " (A01 char (12) ,"
                    strTmp += " C01 char (10) Null,"
                    strTmp += " C02 char (10) Null,"
                    strTmp += " C03 char (10) Null,"
                    strTmp += " C04 char (14) Null,"
                    strTmp += " C05 char (13) Null,"
                    strTmp += " C06 char (5) Null,"
                    strTmp += " C07 char (5) Null,"
                    strTmp += " C08 decimal (16,4) Null,"
                    strTmp += " C09 nchar (10) Null,"
                    strTmp += " C10 decimal (16,4) Null,"
                    strTmp += " C11 char (1) Null,"
                    strTmp += " C12 char (10) Null,"
                    strTmp += " C13 char (12) Null,"
                    strTmp += " C14 char (12) Null,"
                    strTmp += " C15 varchar (20) Null,"
                    strTmp += " C16 nvarchar (20) Null,"
                    strTmp += " C17 nvarchar (20) Null,"
                    strTmp += " C18 char (20) Null,"
                    strTmp += " C19 char (20) Null,"
                    strTmp += " C20 char (1) Null,"
                    strTmp += " C21 varchar (20) Null,"
                    strTmp += " C22 varchar (20) Null,"
                    strTmp += " C23 char (19) Null,"
                    strTmp += " C24 char (19) Null,"
                    strTmp += " C25 nvarchar (255) Null,"
                    strTmp += " C26 char (1) Null,"
                    strTmp += " C27 nchar (5) Null,"
                    strTmp += " C28 nvarchar (255) Null,"
                    strTmp += " C29 varchar (20) Null,"
                    strTmp += " C30 decimal (16,4) Null,"
                    strTmp += " PRIMARY KEY  (A01))"
                    .AppendLine(strTmp)
                Case Else
                    strTmp = "  Create Table TBB161"
                    strTmp += " (A01 char (12) ,"
                    strTmp += " C01 char (10) Null,"
                    strTmp += " C02 char (10) Null,"
                    strTmp += " C03 char (10) Null,"
                    strTmp += " C04 char (14) Null,"
                    strTmp += " C05 char (13) Null,"
                    strTmp += " C06 char (5) Null,"
                    strTmp += " C07 char (5) Null,"
                    ' Where MSSQL uses decimal(16,4) for C08, C10 and C30, this branch uses
                    ' double, and nchar/nvarchar columns become char/varchar.
                    strTmp += " C08 double Null,"
                    strTmp += " C09 char (10) Null,"
                    strTmp += " C10 double Null,"
                    strTmp += " C11 char (1) Null,"
                    strTmp += " C12 char (10) Null,"
                    strTmp += " C13 char (12) Null,"
                    strTmp += " C14 char (12) Null,"
                    strTmp += " C15 varchar (20) Null,"
                    strTmp += " C16 varchar (20) Null,"
                    strTmp += " C17 varchar (20) Null,"
                    strTmp += " C18 char (20) Null,"
                    strTmp += " C19 char (20) Null,"
                    strTmp += " C20 char (1) Null,"
                    strTmp += " C21 varchar (20) Null,"
                    strTmp += " C22 varchar (20) Null,"
                    strTmp += " C23 char (19) Null,"
                    strTmp += " C24 char (19) Null,"
                    strTmp += " C25 varchar (255) Null,"
                    strTmp += " C26 char (1) Null,"
                    strTmp += " C27 char (5) Null,"
                    strTmp += " C28 varchar (255) Null,"
                    strTmp += " C29 varchar (20) Null,"
                    strTmp += " C30 double Null,"
                    strTmp += " PRIMARY KEY  (A01))"
                    .AppendLine(strTmp)

            End Select
        End With

        ' One line gives two pieces, the statement and the trailing LF, so UBound is 1 and the
        ' loop runs only for I = 0.
        aryTmp = strSQL.ToString.Split(ControlChars.Cr)
        For I As Integer = 0 To UBound(aryTmp) - 1
            DB.objCmd.CommandText = aryTmp(I)
            DB.objCmd.ExecuteNonQuery()
        Next


        '更新 資料庫 DB 版號
        '=============================================================================================
        strSQL.Clear()
        With strSQL
            .AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
            DB.objCmd.CommandText = strSQL.ToString()
            DB.objCmd.ExecuteNonQuery()
            strSQL.Clear()
        End With

        ' Mirrors the TBA021 stamp, so later code in this module sees the same version that the
        ' database records.
        PcnMinDBNo = bycNo
    End Sub


    ''' <summary>
    ''' Adds C24 (255-wide text) and C25 (varchar(20)) to TBB154 and sets both to '' on every row.
    ''' TBB154 must already exist, and it must not already have these columns.
    ''' </summary>
    Private Sub Update10558(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim strSQL As New System.Text.StringBuilder
        Dim aryTmp As String()
        Dim strTmp As String = ""

        '建立 資料表、資料欄、INDEX
        '=============================================================================================
        strSQL.Clear()
        With strSQL
            Select Case PubDBType
                Case "MSSQL"
                    ' Only C24 differs between the branches: it is nvarchar on MSSQL and varchar
                    ' elsewhere.
                    .AppendLine("ALTER TABLE TBB154 add C24 nvarchar (255) ")
                    .AppendLine("ALTER TABLE TBB154 add C25 varchar (20) ")
                    ' Must follow the two ALTER lines, which create the columns this UPDATE
                    ' assigns.
                    strTmp = "Update TBB154 set C24='',C25=''"
                    .AppendLine(strTmp)
                Case Else
                    .AppendLine("ALTER TABLE TBB154 add C24 varchar (255) ")
                    .AppendLine("ALTER TABLE TBB154 add C25 varchar (20) ")
                    strTmp = "Update TBB154 set C24='',C25=''"
                    .AppendLine(strTmp)
            End Select
        End With

        aryTmp = strSQL.ToString.Split(ControlChars.Cr)
        For I As Integer = 0 To UBound(aryTmp) - 1
            DB.objCmd.CommandText = aryTmp(I)
            DB.objCmd.ExecuteNonQuery()
        Next


        '更新 資料庫 DB 版號
        '=============================================================================================
        strSQL.Clear()
        With strSQL
            .AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
            DB.objCmd.CommandText = strSQL.ToString()
            DB.objCmd.ExecuteNonQuery()
            strSQL.Clear()
        End With
        ' Updated after the stamp, so a thrown statement leaves both TBA021 and PcnMinDBNo at the
        ' previous version.
        PcnMinDBNo = bycNo

    End Sub

    ''' <summary>
    ''' Creates TBB103AP and TBB162. TBB162 is declared with exactly the same columns and types as
    ''' TBB161 in Update10557, on both branches.
    ''' </summary>
    Private Sub Update10559(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim strSQL As New System.Text.StringBuilder
        Dim aryTmp As String()
        Dim strTmp As String = ""

        '建立 資料表、資料欄、INDEX
        '=============================================================================================
        strSQL.Clear()
        With strSQL
            Select Case PubDBType
                Case "MSSQL"
                    ' TBB103AP is keyed on the pair (A01, A02), where A02 is text up to 20
                    ' characters. One A01 may therefore hold several rows as long as their A02
                    ' values differ.
                    strTmp = "Create Table TBB103AP "
                    strTmp += "(A01 char (15), "
                    strTmp += "A02 nvarchar (20), "
                    strTmp += "C01 nchar (10) Null, "
                    strTmp += "C02 char (14) Null, "
                    strTmp += "C03 nchar (10) Null, "
                    strTmp += "C04 nchar (10) Null, "
                    strTmp += "C05 nchar (10) Null, "
                    strTmp += "C06 nvarchar (20) Null, "
                    strTmp += "C07 nvarchar (100) Null, "
                    strTmp += "C08 decimal (16,4) Null, "
                    strTmp += "C09 nchar (1) Null, "
                    strTmp += "C10 nchar (15) Null,"
                    strTmp += "PRIMARY KEY (A01,A02)) "
                    .AppendLine(strTmp)

                    ' The leading space and the LF left over from the split are whitespace before
                    ' CREATE, so they do not affect the statement.
                    strTmp = " Create Table TBB162 "
                    strTmp += "(A01 char (12), "
                    strTmp += "C01 char (10) Null, "
                    strTmp += "C02 char (10) Null, "
                    strTmp += "C03 char (10) Null, "
                    strTmp += "C04 char (14) Null, "
                    strTmp += "C05 char (13) Null, "
                    strTmp += "C06 char (5) Null, "
                    strTmp += "C07 char (5) Null, "
                    strTmp += "C08 decimal (16,4) Null, "
                    strTmp += "C09 nchar (10) Null, "
                    strTmp += "C10 decimal (16,4) Null, "
                    strTmp += "C11 char (1) Null, "
                    strTmp += "C12 char (10) Null, "
                    strTmp += "C13 char (12) Null, "
                    strTmp += "C14 char (12) Null, "
                    strTmp += "C15 varchar (20) Null, "
                    strTmp += "C16 nvarchar (20) Null, "
                    strTmp += "C17 nvarchar (20) Null, "
                    strTmp += "C18 char (20) Null, "
                    strTmp += "C19 char (20) Null, "
                    strTmp += "C20 char (1) Null, "
                    strTmp += "C21 varchar (20) Null, "
                    strTmp += "C22 varchar (20) Null, "
                    strTmp += "C23 char (19) Null, "
                    strTmp += "C24 char (19) Null, "
                    strTmp += "C25 nvarchar (255) Null, "
                    strTmp += "C26 char (1) Null, "
                    strTmp += "C27 nchar (5) Null, "
                    strTmp += "C28 nvarchar (255) Null, "
                    strTmp += "C29 varchar (20) Null, "
                    strTmp += "C30 decimal (16,4) Null,"
                    strTmp += "PRIMARY KEY (A01)) "
                    .AppendLine(strTmp)
                Case Else

                    strTmp = "Create Table TBB103AP "
                    strTmp += "(A01 char (15), "
                    strTmp += "A02 varchar (20), "
                    strTmp += "C01 char (10) Null, "
                    strTmp += "C02 char (14) Null, "
                    strTmp += "C03 char (10) Null, "
                    strTmp += "C04 char (10) Null, "
                    strTmp += "C05 char (10) Null, "
                    strTmp += "C06 varchar (20) Null, "
                    strTmp += "C07 varchar (100) Null, "
                    strTmp += "C08 double Null, "
                    strTmp += "C09 char (1) Null, "
                    strTmp += "C10 char (15) Null,"
                    strTmp += "PRIMARY KEY (A01,A02)) "
                    .AppendLine(strTmp)

                    strTmp = " Create Table TBB162 "
                    strTmp += "(A01 char (12), "
                    strTmp += "C01 char (10) Null, "
                    strTmp += "C02 char (10) Null, "
                    strTmp += "C03 char (10) Null, "
                    strTmp += "C04 char (14) Null, "
                    strTmp += "C05 char (13) Null, "
                    strTmp += "C06 char (5) Null, "
                    strTmp += "C07 char (5) Null, "
                    strTmp += "C08 double Null, "
                    strTmp += "C09 char (10) Null, "
                    strTmp += "C10 double Null, "
                    strTmp += "C11 char (1) Null, "
                    strTmp += "C12 char (10) Null, "
                    strTmp += "C13 char (12) Null, "
                    strTmp += "C14 char (12) Null, "
                    strTmp += "C15 varchar (20) Null, "
                    strTmp += "C16 varchar (20) Null, "
                    strTmp += "C17 varchar (20) Null, "
                    strTmp += "C18 char (20) Null, "
                    strTmp += "C19 char (20) Null, "
                    strTmp += "C20 char (1) Null, "
                    strTmp += "C21 varchar (20) Null, "
                    strTmp += "C22 varchar (20) Null, "
                    strTmp += "C23 char (19) Null, "
                    strTmp += "C24 char (19) Null, "
                    strTmp += "C25 varchar (255) Null, "
                    strTmp += "C26 char (1) Null, "
                    strTmp += "C27 char (5) Null, "
                    strTmp += "C28 varchar (255) Null, "
                    strTmp += "C29 varchar (20) Null, "
                    strTmp += "C30 double Null,"
                    strTmp += "PRIMARY KEY (A01)) "
                    .AppendLine(strTmp)


            End Select
        End With

        aryTmp = strSQL.ToString.Split(ControlChars.Cr)
        For I As Integer = 0 To UBound(aryTmp) - 1
            DB.objCmd.CommandText = aryTmp(I)
            DB.objCmd.ExecuteNonQuery()
        Next


        '更新 資料庫 DB 版號
        '=============================================================================================
        strSQL.Clear()
        With strSQL
            .AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
            DB.objCmd.CommandText = strSQL.ToString()
            DB.objCmd.ExecuteNonQuery()
            strSQL.Clear()
        End With

        ' As in every other step, PcnMinDBNo is updated only once the database itself carries
        ' bycNo.
        PcnMinDBNo = bycNo

    End Sub

End Module
