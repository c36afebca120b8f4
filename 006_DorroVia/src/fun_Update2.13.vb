' Applies versioned database upgrade steps through an EZTSlogic.ClassDB connection, one Private
' Sub per version number passed in bycNo. Each step follows the same order: show a progress
' message on frmLogImage, read TBA021 and stamp its C15 column with the current time when that
' column exists, run the step's table or data statements, then write bycNo into TBA021.C06 and the
' shared PcnMinDBNo. PubDBType picks the SQL text: "MSSQL" gets its own branch and every other
' value shares the Case Else text. The version record is written last, so a statement that throws
' earlier leaves C06 at its previous value.
Partial Module fun_Update2
    ''' <summary>
    ''' Rebuilds the TBA003 rows whose A03 is '1108' by cloning every row whose A03 is '1002'. A01
    ''' and C04 through C14 are copied from each source row. A03, C02 and C03 are filled with values
    ''' for '1108'.
    ''' </summary>
    Private Sub Update10723(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' The message is set and then Refresh is called, so the form repaints before the
        ' long-running statements block the thread.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sSQL As New System.Text.StringBuilder
        Dim sCmd As String = ""
        Dim dtTmp As New DataTable
        Dim sErr As String = ""
        sCmd = "select * from TBA021 "
        ' GetDataTable reports failure through sErr rather than throwing. Err.Raise turns a
        ' non-blank sErr into an exception that stops the step before any change is made.
        dtTmp = DB.GetDataTable(DB, sCmd, sErr)
        If sErr.Trim <> "" Then
            Err.Description = sErr
            Err.Raise(1)
        End If

        ' IndexOf returns -1 when TBA021 has no C15 column, so the timestamp update is skipped on
        ' databases that lack it.
        If dtTmp.Columns.IndexOf("C15") > 0 Then
            sCmd = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff, False))
            DB.objCmd.CommandText = sCmd : DB.objCmd.ExecuteNonQuery()
        End If
        ' dtTmp was only needed for its column list. Reset drops its columns as well as its rows.
        dtTmp.Clear()
        dtTmp.Reset()

        '***************************************************************************** 
        Dim dtTmp102 As New DataTable
        Dim drs As DataRow, sA As String

        '*****************************************************************************
        ' 1.0.7.23 
        '*****************************************************************************
        'TBA003  介面
        sSQL.Clear()
        ' Both branches currently send the same statements, so a change to one must be copied to
        ' the other to keep the database types in step.
        Select Case PubDBType
            Case "MSSQL"
                ' Deleting the '1108' rows before inserting means a rerun replaces them instead of
                ' adding a second copy for each A01.
                sCmd = " Delete From TBA003 where A03={0}"
                sCmd = String.Format(sCmd, SqlInsert("1108", False))
                DB.objCmd.CommandText = sCmd : DB.objCmd.ExecuteNonQuery()

                sCmd = " select * from TBA003 where A03='1002'"
                ' The source rows are read through AdoConn1 while the deletes and inserts go
                ' through DB. Both must point at the same database for the copy to see current
                ' data.
                dtTmp102 = AdoConn1.GetDataTable(AdoConn1, sCmd, sErr)
                For Each drs In dtTmp102.Rows
                    ' sA is cleared on every row so that a value left from the previous row is not
                    ' written when the next call leaves it unchanged.
                    sA = ""
                    sCmd = " Insert into TBA003 (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14) Values("

                    ' Values are written in the order of the column list above. A01 comes from the
                    ' source row, A02 and C01 are empty, A03 is '1108', and C02 is the language
                    ' text for '1108'.
                    sCmd &= SqlInsert(drs("A01").ToString, False) & ","
                    sCmd &= SqlInsert("", False) & ","
                    sCmd &= SqlInsert("1108", False) & ","
                    sCmd &= SqlInsert("", False) & ","
                    sCmd &= SqlInsert(MBastIn.LanguageTextX("1108"), False) & ","
                    ' Whatever sA holds after this call is written as C03 for the new row.
                    MLogin.fun_AddRightTableExe("1108", sA)
                    sCmd &= SqlInsert(sA, False) & ","
                    sCmd &= SqlInsert(drs("C04").ToString, False) & ","
                    sCmd &= SqlInsert(drs("C05").ToString, False) & ","
                    sCmd &= SqlInsert(drs("C06").ToString, False) & ","
                    sCmd &= SqlInsert(drs("C07").ToString, False) & ","
                    sCmd &= SqlInsert(drs("C08").ToString, False) & ","
                    sCmd &= SqlInsert(drs("C09").ToString, False) & ","
                    sCmd &= SqlInsert(drs("C10").ToString, False) & ","
                    sCmd &= SqlInsert(drs("C11").ToString, False) & ","
                    ' C12 is the only value passed to SqlInsert with True as its second argument.
                    ' The other columns pass False.
                    sCmd &= SqlInsert(drs("C12").ToString, True) & ","
                    sCmd &= SqlInsert(drs("C13").ToString, False) & ","
                    sCmd &= SqlInsert(drs("C14").ToString, False)
                    sCmd &= ")"
                    DB.objCmd.CommandText = sCmd : DB.objCmd.ExecuteNonQuery()
                Next
            Case Else
                sCmd = " Delete From TBA003 where A03={0}"
                sCmd = String.Format(sCmd, SqlInsert("1108", False))
                DB.objCmd.CommandText = sCmd : DB.objCmd.ExecuteNonQuery()

                sCmd = " select * from TBA003 where A03='1002'"
                dtTmp102 = AdoConn1.GetDataTable(AdoConn1, sCmd, sErr)
                For Each drs In dtTmp102.Rows
                    sA = ""
                    sCmd = " Insert into TBA003 (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14) Values("

                    sCmd &= SqlInsert(drs("A01").ToString, False) & ","
                    sCmd &= SqlInsert("", False) & ","
                    sCmd &= SqlInsert("1108", False) & ","
                    sCmd &= SqlInsert("", False) & ","
                    sCmd &= SqlInsert(MBastIn.LanguageTextX("1108"), False) & ","
                    MLogin.fun_AddRightTableExe("1108", sA)
                    sCmd &= SqlInsert(sA, False) & ","
                    sCmd &= SqlInsert(drs("C04").ToString, False) & ","
                    sCmd &= SqlInsert(drs("C05").ToString, False) & ","
                    sCmd &= SqlInsert(drs("C06").ToString, False) & ","
                    sCmd &= SqlInsert(drs("C07").ToString, False) & ","
                    sCmd &= SqlInsert(drs("C08").ToString, False) & ","
                    sCmd &= SqlInsert(drs("C09").ToString, False) & ","
                    sCmd &= SqlInsert(drs("C10").ToString, False) & ","
                    sCmd &= SqlInsert(drs("C11").ToString, False) & ","
                    sCmd &= SqlInsert(drs("C12").ToString, True) & ","
                    sCmd &= SqlInsert(drs("C13").ToString, False) & ","
                    sCmd &= SqlInsert(drs("C14").ToString, False)
                    sCmd &= ")"
                    DB.objCmd.CommandText = sCmd : DB.objCmd.ExecuteNonQuery()
                Next
        End Select

        sSQL.Clear()
        ' bycNo is concatenated into the quotes directly. For example, "10723" produces Update
        ' TBA021 set C06='10723' on every row of TBA021.
        sSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sSQL.ToString : DB.objCmd.ExecuteNonQuery()
        ' The in-memory version is updated only after the stored C06 write succeeds, so the two
        ' stay equal.
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Creates table TBB188 with composite primary key (A01, A02).
    ''' </summary>
    Private Sub Update10724(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sSQL As New System.Text.StringBuilder
        Dim sCmd As String = ""
        Dim dtTmp As New DataTable
        Dim sErr As String = ""
        sCmd = "select * from TBA021 "
        dtTmp = DB.GetDataTable(DB, sCmd, sErr)
        If sErr.Trim <> "" Then
            Err.Description = sErr
            Err.Raise(1)
        End If

        If dtTmp.Columns.IndexOf("C15") > 0 Then
            sCmd = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff, False))
            DB.objCmd.CommandText = sCmd : DB.objCmd.ExecuteNonQuery()
        End If
        dtTmp.Clear()
        dtTmp.Reset()
        sSQL.Clear()

        Dim aryTmp() As String

        '***************************************************************************** 
        ' 1.0.7.24 
        '*****************************************************************************
        Select Case PubDBType
            Case "MSSQL"
                sSQL.Clear()
                ' If TBB188 already exists the CREATE fails, the exception propagates, and C06 is
                ' not advanced past the previous version.
                sCmd = "  Create Table TBB188 "
                sCmd &= " (A01 char (15), "
                sCmd &= " A02 char (12) , "
                sCmd &= " C01 char (14) Null, "
                ' The quantity columns use decimal(16,4) on SQL Server. The other branch uses
                ' double for C02 and C03, so the value ranges and rounding differ between the two
                ' database types.
                sCmd &= " C02 decimal (16,4) Null, "
                sCmd &= " C03 decimal (16,4) Null, "
                sCmd &= " C04 varchar (20) Null, "
                sCmd &= " C05 char (1) Null, "
                sCmd &= " PRIMARY KEY (A01,A02)) "

                sSQL.AppendLine(sCmd)

            Case Else
                sSQL.Clear()
                sCmd = "  Create Table TBB188 "
                sCmd &= " (A01 char (15), "
                sCmd &= " A02 char (12) , "
                sCmd &= " C01 char (14) Null, "
                sCmd &= " C02 double Null, "
                sCmd &= " C03 double Null, "
                sCmd &= " C04 varchar (20) Null, "
                sCmd &= " C05 char (1) Null, "
                sCmd &= " PRIMARY KEY (A01,A02)) "
                sSQL.AppendLine(sCmd)
        End Select

        ' AppendLine ends each statement with CR LF, so splitting on CR alone yields one piece per
        ' statement plus a final piece holding only the last LF. For example, "A" CR LF "B" CR LF
        ' splits into "A", LF+"B", and LF.
        aryTmp = sSQL.ToString.Split(vbCr)
        ' The loop stops at UBound - 1, which skips the trailing LF-only piece. The leading LF on
        ' later pieces is whitespace to SQL. Here there is one statement, so the loop runs once.
        For i As Integer = 0 To UBound(aryTmp) - 1
            DB.objCmd.CommandText = aryTmp(i) : DB.objCmd.ExecuteNonQuery()
        Next

        sSQL.Clear()
        sSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sSQL.ToString : DB.objCmd.ExecuteNonQuery()
        PcnMinDBNo = bycNo
        sSQL.Clear()
    End Sub

    ''' <summary>
    ''' Adds 25 nullable columns C371 to C395 to TBA001WHM, then gives every existing row default
    ''' values for them.
    ''' </summary>
    Private Sub Update10726(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sSQL As New System.Text.StringBuilder
        Dim aryTmp() As String

        Dim sCmd As String = ""
        Dim dtTmp As New DataTable
        Dim sErr As String = ""
        sCmd = "select * from TBA021 "
        dtTmp = DB.GetDataTable(DB, sCmd, sErr)
        If sErr.Trim <> "" Then
            Err.Description = sErr
            Err.Raise(1)
        End If
        If dtTmp.Columns.IndexOf("C15") > 0 Then
            sCmd = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff, False))
            DB.objCmd.CommandText = sCmd : DB.objCmd.ExecuteNonQuery()
        End If
        dtTmp.Clear()
        dtTmp.Reset()

        '***************************************************************************** 
        ' 1.0.7.26 
        '*****************************************************************************
        Dim i As Integer

        Dim dtTmp3 As New DataTable


        sSQL.Clear()
        Select Case PubDBType
            Case "MSSQL"

                ' C371 to C385 are 15 one-character flag columns, and C386 to C395 are 10
                ' nvarchar(255) columns. Each ALTER is a separate line because the split below
                ' runs them one at a time.
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C371 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C372 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C373 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C374 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C375 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C376 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C377 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C378 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C379 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C380 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C381 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C382 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C383 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C384 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C385 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C386 nvarchar(255) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C387 nvarchar(255) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C388 nvarchar(255) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C389 nvarchar(255) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C390 nvarchar(255) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C391 nvarchar(255) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C392 nvarchar(255) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C393 nvarchar(255) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C394 nvarchar(255) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C395 nvarchar(255) null")


            Case Else
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C371 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C372 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C373 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C374 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C375 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C376 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C377 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C378 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C379 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C380 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C381 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C382 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C383 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C384 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C385 char(1) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C386 nvarchar(255) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C387 nvarchar(255) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C388 nvarchar(255) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C389 nvarchar(255) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C390 nvarchar(255) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C391 nvarchar(255) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C392 nvarchar(255) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C393 nvarchar(255) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C394 nvarchar(255) null")
                sSQL.AppendLine("ALTER TABLE TBA001WHM add C395 nvarchar(255) null")

        End Select
        ' With 25 appended lines the split gives 26 pieces (UBound 25), and the loop runs i = 0 to
        ' 24, which is one ALTER per column.
        aryTmp = sSQL.ToString.Split(vbCr)
        For i = 0 To UBound(aryTmp) - 1
            DB.objCmd.CommandText = aryTmp(i) : DB.objCmd.ExecuteNonQuery()
        Next

        ' The update has no WHERE clause, so every existing row gets 'B' in each flag column and
        ' an empty string in each text column instead of NULL.
        sCmd = " Update TBA001WHM set "
        sCmd &= "C371 ='B',C372='B',C373='B',C374='B',C375='B',C376='B',C377='B',C378='B',C379='B',C380='B',"
        sCmd &= "C381 ='B',C382='B',C383='B',C384='B',C385='B',C386='',C387='',C388='',C389='',C390='',"
        sCmd &= "C391 ='',C392='',C393='',C394='',C395=''"
        DB.objCmd.CommandText = sCmd : DB.objCmd.ExecuteNonQuery()

        sSQL.Clear()
        sSQL.AppendLine(" Update TBA021 Set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sSQL.ToString : DB.objCmd.ExecuteNonQuery()
        PcnMinDBNo = bycNo
    End Sub
    '*********************************************************************************************************
    Private Sub Update10727(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sSQL As New System.Text.StringBuilder
        Dim aryTmp() As String


        Dim sCmd As String = ""
        Dim dtTmp As New DataTable
        Dim sErr As String = ""
        sCmd = "select * from TBA021 "
        dtTmp = DB.GetDataTable(DB, sCmd, sErr)
        If sErr.Trim <> "" Then
            Err.Description = sErr
            Err.Raise(1)
        End If
        If dtTmp.Columns.IndexOf("C15") > 0 Then
            sCmd = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff, False))
            DB.objCmd.CommandText = sCmd : DB.objCmd.ExecuteNonQuery()
        End If
        dtTmp.Clear()
        dtTmp.Reset()

        Dim dtTmp3 As New DataTable
        sSQL.Clear()
        Select Case PubDBType
            Case "MSSQL"
                ' decimal(16,4) is used on SQL Server and double elsewhere, matching the numeric
                ' columns created in Update10724.
                sSQL.AppendLine("ALTER TABLE TBB007GS add C12 decimal(16,4) null")
            Case Else
                sSQL.AppendLine("ALTER TABLE TBB007GS add C12 double null")
        End Select
        aryTmp = sSQL.ToString.Split(vbCr)
        For i As Integer = 0 To UBound(aryTmp) - 1
            DB.objCmd.CommandText = aryTmp(i) : DB.objCmd.ExecuteNonQuery()
        Next
        ' The new column starts out NULL. This sets it to 0 on every existing row.
        sCmd = " Update TBB007GS set C12=0"
        DB.objCmd.CommandText = sCmd : DB.objCmd.ExecuteNonQuery()

        sSQL.Clear()
        sSQL.AppendLine(" Update TBA021 Set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sSQL.ToString : DB.objCmd.ExecuteNonQuery()
        PcnMinDBNo = bycNo
    End Sub
    '*********************************************************************************************************
    Private Sub Update10728(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sSQL As New System.Text.StringBuilder
        Dim aryTmp() As String


        Dim sCmd As String = ""
        Dim dtTmp As New DataTable
        Dim sErr As String = ""
        sCmd = "select * from TBA021 "
        dtTmp = DB.GetDataTable(DB, sCmd, sErr)
        If sErr.Trim <> "" Then
            Err.Description = sErr
            Err.Raise(1)
        End If
        If dtTmp.Columns.IndexOf("C15") > 0 Then
            sCmd = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff, False))
            DB.objCmd.CommandText = sCmd : DB.objCmd.ExecuteNonQuery()
        End If
        dtTmp.Clear()
        dtTmp.Reset()

        Dim dtTmp3 As New DataTable
        sSQL.Clear()
        Select Case PubDBType
            Case "MSSQL"
                ' Both database types get the same char(20) definition. The Select still keeps a
                ' separate branch for each.
                sSQL.AppendLine("ALTER TABLE TBB163 add C35 char(20) null")
                sSQL.AppendLine("ALTER TABLE TBB163 add C36 char(20) null")
            Case Else
                sSQL.AppendLine("ALTER TABLE TBB163 add C35 char(20) null")
                sSQL.AppendLine("ALTER TABLE TBB163 add C36 char(20) null")
        End Select
        aryTmp = sSQL.ToString.Split(vbCr)
        For i As Integer = 0 To UBound(aryTmp) - 1
            DB.objCmd.CommandText = aryTmp(i) : DB.objCmd.ExecuteNonQuery()
        Next
        ' Every existing TBB163 row gets empty strings in the two new columns instead of NULL.
        sCmd = " Update TBB163 set C35='',C36=''"
        DB.objCmd.CommandText = sCmd : DB.objCmd.ExecuteNonQuery()

        ' Copies C827 into C870 on every TBA001M row. Both columns must already exist, or the
        ' statement throws and the version is not advanced.
        sCmd = " Update TBA001M set C870=C827"
        DB.objCmd.CommandText = sCmd : DB.objCmd.ExecuteNonQuery()

        sSQL.Clear()
        ' This write runs only after every statement above has succeeded, so C06 records bycNo
        ' only when the whole step completed.
        sSQL.AppendLine(" Update TBA021 Set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sSQL.ToString : DB.objCmd.ExecuteNonQuery()
        PcnMinDBNo = bycNo
    End Sub

End Module
