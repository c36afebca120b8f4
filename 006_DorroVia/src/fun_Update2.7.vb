' Upgrades the database one version step at a time. Each Update sub shows its step number bycNo on
' frmLogImage, then builds that step's SQL statements for the current PubDBType and runs them
' through DB.objCmd. It then stamps bycNo into TBA021.C06 and into PcnMinDBNo. Statements are
' gathered one per line in a StringBuilder and split apart again, so each one is sent as its own
' command. The MSSQL branch and the other branch create the same tables, column names and keys,
' but use different type names, such as nvarchar against varchar and decimal against double. The
' version stamp is written only after every statement of the step has run.
Partial Module fun_Update2

    Private Sub Update10571(ByRef DB As EZTSlogic.ClassDB, bycNo As String)

        ' The label names the step being applied. Refresh repaints the form right away, because
        ' the statements below run synchronously on the same thread and the label could not
        ' otherwise update until the sub returns.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        ' CmdText assembles one statement piece by piece before it is appended. StrSQL holds one
        ' statement per line through AppendLine, and Str receives those lines after the split
        ' below.
        Dim StrSQL As New Text.StringBuilder, Str() As String, CmdText As String = ""
        StrSQL.Clear()

        ' Any PubDBType other than "MSSQL" takes Case Else. That branch must build the same tables
        ' and keys with its own type names, so a change made to one branch usually needs the
        ' matching change in the other.
        Select Case PubDBType
            Case "MSSQL"
                '保留字處理，鎖定必建欄位

                CmdText = "  Create Table TBB165"
                ' A01 is the only primary key column of TBB165, so each value must be unique and
                ' cannot be null. Its width of 12 matches A01 in TBB166 below.
                CmdText = CmdText & " (A01 char (12 ),"
                CmdText = CmdText & " C01 char (10) Null,"  '日期
                CmdText = CmdText & " C02 char (14) Null,"  '客戶
                ' nvarchar(1000) keeps Unicode text up to 1000 characters. The other branch uses
                ' note for this column.
                CmdText = CmdText & " C03 nvarchar (1000) Null,"    '備註
                CmdText = CmdText & " C04 char (5) Null,"   '銷售員
                CmdText = CmdText & " C05 char (1) Null,"
                CmdText = CmdText & " C06 char (12) Null,"
                CmdText = CmdText & " C07 char (12) Null,"
                ' C08 and C09 are nchar here but char in the other branch, so only MSSQL stores
                ' them as Unicode at a fixed width of 21.
                CmdText = CmdText & " C08 nchar (21) Null,"
                CmdText = CmdText & " C09 nchar (21) Null,"
                CmdText = CmdText & " C10 char (1) Null,"   '狀態
                CmdText = CmdText & " C11 char (10) Null,"  '變更日期
                CmdText = CmdText & " C12 varchar (30) Null,"
                ' decimal(16,4) keeps 4 digits after the point and 12 before, so its largest value
                ' is 999999999999.9999.
                CmdText = CmdText & " C13 decimal (16,4) Null,"  '匯率
                CmdText = CmdText & " C14 varchar (20) Null,"
                CmdText = CmdText & " C15 varchar (20) Null,"
                CmdText = CmdText & " C16 char (19) Null,"
                CmdText = CmdText & " C17 char (19) Null,"
                ' The key clause and both closing brackets end the same string, so the whole
                ' Create statement stays on one line. The split on line breaks below relies on one
                ' statement per line.
                CmdText = CmdText & " PRIMARY KEY  (A01))"
                StrSQL.AppendLine(CmdText)


                CmdText = " Create Table TBB166"
                ' TBB166 repeats the 12-character A01 of TBB165 and adds an int A02, and the pair
                ' (A01, A02) is the key. Many A02 rows can therefore share one A01. No foreign key
                ' is declared between the two tables.
                CmdText = CmdText & " (A01 char (12 ),"
                CmdText = CmdText & " A02 int,"
                '20200414保留字欄位處理
                CmdText = CmdText & " C01 nvarchar (200) Null," ' 品號
                CmdText = CmdText & " C02 nvarchar (200) Null," ' 品名
                ' decimal(10,4) leaves 6 digits before the point, capping C03 and C04 at
                ' 999999.9999. C05 allows 12, so a subtotal such as 500000 × 3 = 1500000.0000 fits
                ' C05 but would overflow C03 or C04.
                CmdText = CmdText & " C03 decimal (10,4) Null," ' 單價
                CmdText = CmdText & " C04 decimal (10,4) Null," ' 數量
                CmdText = CmdText & " C05 decimal (16,4) Null," ' 小計
                CmdText = CmdText & " C06 char (1) Null,"
                CmdText = CmdText & " C07 char (20) Null,"
                CmdText = CmdText & " PRIMARY KEY  (A01,A02))"
                StrSQL.AppendLine(CmdText)

                ' There is no Where clause, so C836 becomes 'B' on every row of TBA001M. Both
                ' branches run this same update after the two Create statements.
                CmdText = " Update TBA001M Set C836='B'"
                StrSQL.AppendLine(CmdText)
            Case Else
                '保留字處理，鎖定必建欄位

                CmdText = "  Create Table TBB165"
                CmdText = CmdText & " (A01 char (12 ),"
                CmdText = CmdText & " C01 char (10) Null,"  '日期
                CmdText = CmdText & " C02 char (14) Null,"  '客戶
                ' note stands in for nvarchar(1000). The other columns match the MSSQL list,
                ' except that C08 and C09 are char rather than nchar.
                CmdText = CmdText & " C03 note Null,"    '備註
                CmdText = CmdText & " C04 char (5) Null,"   '銷售員
                CmdText = CmdText & " C05 char (1) Null,"
                CmdText = CmdText & " C06 char (12) Null,"
                CmdText = CmdText & " C07 char (12) Null,"
                CmdText = CmdText & " C08 char (21) Null,"
                CmdText = CmdText & " C09 char (21) Null,"
                CmdText = CmdText & " C10 char (1) Null,"   '狀態
                CmdText = CmdText & " C11 char (10) Null,"  '變更日期
                CmdText = CmdText & " C12 varchar (30) Null,"
                CmdText = CmdText & " C13 decimal (16,4) Null,"  '匯率
                CmdText = CmdText & " C14 varchar (20) Null,"
                CmdText = CmdText & " C15 varchar (20) Null,"
                CmdText = CmdText & " C16 char (19) Null,"
                CmdText = CmdText & " C17 char (19) Null,"
                CmdText = CmdText & " PRIMARY KEY  (A01))"
                StrSQL.AppendLine(CmdText)


                CmdText = " Create Table TBB166"
                ' In this branch C01 and C02 of TBB166 are varchar(200) rather than nvarchar(200).
                ' The keys and decimal columns match the MSSQL form.
                CmdText = CmdText & " (A01 char (12 ),"
                CmdText = CmdText & " A02 int,"
                '20200414保留字欄位處理
                CmdText = CmdText & " C01 varchar (200) Null," ' 品號
                CmdText = CmdText & " C02 varchar (200) Null," ' 品名
                CmdText = CmdText & " C03 decimal (10,4) Null," ' 單價
                CmdText = CmdText & " C04 decimal (10,4) Null," ' 數量
                CmdText = CmdText & " C05 decimal (16,4) Null," ' 小計
                CmdText = CmdText & " C06 char (1) Null,"
                CmdText = CmdText & " C07 char (20) Null,"
                CmdText = CmdText & " PRIMARY KEY  (A01,A02))"
                StrSQL.AppendLine(CmdText)

                CmdText = " Update TBA001M Set C836='B'"
                StrSQL.AppendLine(CmdText)
        End Select

        '---------執行
        Str = StrSQL.ToString().Split(vbCrLf)

        ' Statements run in the order they were appended. The last element of Str comes after the
        ' final line break and holds no statement, so the loop stops at UBound(Str) - 1. For three
        ' appended statements, Str has indices 0 to 3 and the loop runs 0 to 2.
        For i As Integer = 0 To UBound(Str) - 1
            DB.objCmd.CommandText = Str(i)
            ' If a statement throws, for example a Create Table for a table that already exists,
            ' the exception leaves the sub here. The version write is skipped, and statements
            ' already executed are not undone by this code.
            DB.objCmd.ExecuteNonQuery()

        Next
        '---------寫入版本號
        StrSQL.Clear()
        ' This line is reached only after every statement succeeded. With no Where clause, C06 is
        ' set on every row of TBA021.
        StrSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")

        DB.objCmd.CommandText = StrSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        StrSQL.Clear()
        ' PcnMinDBNo is updated last, so the in-memory number matches TBA021.C06 only once the
        ' whole step has completed.
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Creates TBB167 and TBB168 as another header and line pair. The header is keyed by a
    ''' 12-character A01 and the lines by (A01, A02), the same layout as TBB165 and TBB166.
    ''' </summary>
    Private Sub Update10572(ByRef DB As EZTSlogic.ClassDB, bycNo As String)

        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim StrSQL As New Text.StringBuilder, Str() As String, CmdText As String = ""
        StrSQL.Clear()

        Select Case PubDBType
            Case "MSSQL"
                '保留字處理，鎖定必建欄位

                CmdText = "  Create Table TBB167"
                CmdText = CmdText & " (A01 char (12),"
                CmdText = CmdText & " C01 char (10) Null,"  '日期
                CmdText = CmdText & " C02 char (14) Null,"  '客戶
                CmdText = CmdText & " C03 nvarchar (1000) Null,"    '備註
                CmdText = CmdText & " C04 char (5) Null,"   '銷售員
                ' Unlike TBB165, C05 and C06 here are 20 characters wide, and C08, C09 and C12
                ' hold decimals rather than text.
                CmdText = CmdText & " C05 char (20) Null,"
                CmdText = CmdText & " C06 char (20) Null,"
                CmdText = CmdText & " C07 char (1) Null,"
                CmdText = CmdText & " C08 decimal (16,4) Null,"
                CmdText = CmdText & " C09 decimal (16,4) Null,"
                CmdText = CmdText & " C10 varchar (20) Null,"
                CmdText = CmdText & " C11 varchar (20) Null,"
                ' C12 uses decimal(10,4), capped at 999999.9999, while C08 and C09 allow 12 digits
                ' before the point.
                CmdText = CmdText & " C12 decimal (10,4) Null,"
                CmdText = CmdText & " C13 varchar (20) Null,"
                CmdText = CmdText & " C14 varchar (20) Null,"
                CmdText = CmdText & " C15 char (19) Null,"
                CmdText = CmdText & " C16 char (19) Null,"
                CmdText = CmdText & " PRIMARY KEY  (A01))"
                StrSQL.AppendLine(CmdText)

                CmdText = "  Create Table TBB168"
                CmdText = CmdText & " (A01 char (12),"
                CmdText = CmdText & " A02 int,"
                '20200414保留字欄位處理
                CmdText = CmdText & " C01 nvarchar (200) Null," ' 品號
                CmdText = CmdText & " C02 nvarchar (200) Null," ' 品名
                CmdText = CmdText & " C03 decimal (10,4) Null," ' 單價
                CmdText = CmdText & " C04 decimal (10,4) Null," ' 數量
                CmdText = CmdText & " C05 decimal (16,4) Null," ' 小計
                CmdText = CmdText & " C06 char (1) Null,"
                CmdText = CmdText & " C07 char (20) Null,"
                CmdText = CmdText & " PRIMARY KEY  (A01,A02))"
                StrSQL.AppendLine(CmdText)
            Case Else
                '保留字處理，鎖定必建欄位

                CmdText = "  Create Table TBB167"
                CmdText = CmdText & " (A01 char (12),"
                CmdText = CmdText & " C01 char (10) Null,"  '日期
                CmdText = CmdText & " C02 char (14) Null,"  '客戶
                CmdText = CmdText & " C03 note Null,"    '備註
                CmdText = CmdText & " C04 char (5) Null,"   '銷售員
                CmdText = CmdText & " C05 char (20) Null,"
                CmdText = CmdText & " C06 char (20) Null,"
                CmdText = CmdText & " C07 char (1) Null,"
                ' Here each MSSQL decimal becomes double, a binary floating type. Values such as
                ' 0.1 are stored approximately, and the fixed 4 decimal places of decimal are not
                ' enforced.
                CmdText = CmdText & " C08 double Null,"
                CmdText = CmdText & " C09 double Null,"
                CmdText = CmdText & " C10 varchar (20) Null,"
                CmdText = CmdText & " C11 varchar (20) Null,"
                CmdText = CmdText & " C12 double Null,"
                CmdText = CmdText & " C13 varchar (20) Null,"
                CmdText = CmdText & " C14 varchar (20) Null,"
                CmdText = CmdText & " C15 char (19) Null,"
                CmdText = CmdText & " C16 char (19) Null,"
                CmdText = CmdText & " PRIMARY KEY  (A01))"
                StrSQL.AppendLine(CmdText)

                CmdText = "  Create Table TBB168"
                CmdText = CmdText & " (A01 char (12),"
                ' TBB168 keeps nvarchar for C01 and C02 in this branch, unlike TBB166 in
                ' Update10571. Its amounts C03 to C05 are double.
                CmdText = CmdText & " A02 int,"
                '20200414保留字欄位處理
                CmdText = CmdText & " C01 nvarchar (200) Null," ' 品號
                CmdText = CmdText & " C02 nvarchar (200) Null," ' 品名
                CmdText = CmdText & " C03 double Null," ' 單價
                CmdText = CmdText & " C04 double Null," ' 數量
                CmdText = CmdText & " C05 double Null," ' 小計
                CmdText = CmdText & " C06 char (1) Null,"
                CmdText = CmdText & " C07 char (20) Null,"
                CmdText = CmdText & " PRIMARY KEY  (A01,A02))"
                StrSQL.AppendLine(CmdText)
        End Select

        '---------執行
        Str = StrSQL.ToString().Split(vbCrLf)

        ' Same run loop as in Update10571. The element after the last line break is skipped, and
        ' any exception skips the version write below.
        For i As Integer = 0 To UBound(Str) - 1
            DB.objCmd.CommandText = Str(i)
            DB.objCmd.ExecuteNonQuery()

        Next
        '---------寫入版本號
        StrSQL.Clear()
        ' Reached only after both tables were created. The version is stored on every row of
        ' TBA021.
        StrSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")

        DB.objCmd.CommandText = StrSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        StrSQL.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Creates TBC100, keyed by A01 alone, and TBC101, keyed by A01 plus a 5-character A02. Both
    ''' tables have C01 to C05 with matching types, and TBC100 adds C06.
    ''' </summary>
    Private Sub Update10573(ByRef DB As EZTSlogic.ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim StrSQL As New Text.StringBuilder, Str() As String, CmdText As String = ""
        StrSQL.Clear()
        Select Case PubDBType
            Case "MSSQL"
                CmdText = " Create Table TBC100"
                CmdText = CmdText & " (A01 bigint,"
                ' nchar(26) stores exactly 26 Unicode characters and pads shorter values with
                ' spaces. The other branch uses char(26).
                CmdText = CmdText & " C01 nchar (26) Null,"
                CmdText = CmdText & " C02 decimal (16,4) Null,"
                CmdText = CmdText & " C03 varchar (20) Null,"
                CmdText = CmdText & " C04 char (19) Null,"
                CmdText = CmdText & " C05 nvarchar (250) Null,"
                CmdText = CmdText & " C06 decimal (16,4) Null,"
                CmdText = CmdText & " PRIMARY KEY  (A01))"
                StrSQL.AppendLine(CmdText)

                CmdText = " Create Table TBC101"
                CmdText = CmdText & " (A01 bigint,"
                CmdText = CmdText & " A02 char (5),"
                CmdText = CmdText & " C01 nchar (26) Null,"
                CmdText = CmdText & " C02 decimal (16,4) Null,"
                CmdText = CmdText & " C03 varchar (20) Null,"
                CmdText = CmdText & " C04 char (19) Null,"
                CmdText = CmdText & " C05 nvarchar (250) Null,"
                CmdText = CmdText & " PRIMARY KEY  (A01,A02))"
                StrSQL.AppendLine(CmdText)
            Case Else
                CmdText = " Create Table TBC100"
                ' A01 is Long in this branch where MSSQL uses bigint, and the amounts C02 and C06
                ' are double instead of decimal(16,4).
                CmdText = CmdText & " (A01 Long,"
                CmdText = CmdText & " C01 char (26) Null,"
                CmdText = CmdText & " C02 double Null,"
                CmdText = CmdText & " C03 varchar (20) Null,"
                CmdText = CmdText & " C04 char (19) Null,"
                CmdText = CmdText & " C05 varchar (250) Null,"
                CmdText = CmdText & " C06 double Null,"
                CmdText = CmdText & " PRIMARY KEY (A01))"
                StrSQL.AppendLine(CmdText)

                CmdText = " Create Table TBC101"
                CmdText = CmdText & " (A01 Long,"
                CmdText = CmdText & " A02 char(5),"
                CmdText = CmdText & " C01 char (26) Null,"
                CmdText = CmdText & " C02 double Null,"
                CmdText = CmdText & " C03 varchar (20) Null,"
                CmdText = CmdText & " C04 char (19) Null,"
                CmdText = CmdText & " C05 varchar (250) Null,"
                CmdText = CmdText & " PRIMARY KEY (A01,A02))"
                StrSQL.AppendLine(CmdText)

                ' Only this branch runs this update, after both tables exist. With no Where clause
                ' it sets C743 on every row of TBA001.
                CmdText = " Update TBA001 Set C743=''"
                StrSQL.AppendLine(CmdText)
        End Select


        '---------執行
        Str = StrSQL.ToString().Split(vbCrLf)

        ' Each statement runs in order, and the tail element after the last line break is skipped.
        ' A failure here leaves TBA021.C06 and PcnMinDBNo at the previous step.
        For i As Integer = 0 To UBound(Str) - 1
            DB.objCmd.CommandText = Str(i)
            DB.objCmd.ExecuteNonQuery()

        Next
        '---------寫入版本號
        StrSQL.Clear()
        StrSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")

        DB.objCmd.CommandText = StrSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        StrSQL.Clear()
        PcnMinDBNo = bycNo


    End Sub
    ''' <summary>
    ''' Creates TBB169 as a header keyed by a 12-character A01 and TBB170 as lines keyed by (A01,
    ''' A02). TBB170 stops at C06, which is 20 characters wide.
    ''' </summary>
    Private Sub Update10575(ByRef DB As EZTSlogic.ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim StrSQL As New Text.StringBuilder, Str() As String, CmdText As String = ""
        StrSQL.Clear()
        Select Case PubDBType
            Case "MSSQL"
                CmdText = "  Create Table TBB169 "
                CmdText = CmdText & " (A01 char (12), "
                CmdText = CmdText & " C01 char (10) Null, "
                CmdText = CmdText & " C02 char (14) Null, "
                CmdText = CmdText & " C03 nvarchar (1000) Null, "
                CmdText = CmdText & " C04 char (5) Null, "
                CmdText = CmdText & " C05 char (20) Null, "
                CmdText = CmdText & " C06 char (20) Null, "
                CmdText = CmdText & " C07 char (1) Null, "
                CmdText = CmdText & " C08 char (1) Null, "
                CmdText = CmdText & " C09 char (10) Null, "
                CmdText = CmdText & " C10 varchar (20) Null, "
                ' C11 is decimal(16,4) here and double in the other branch. C12 is fixed at 15
                ' characters and C09 at 10.
                CmdText = CmdText & " C11 decimal (16,4) Null, "
                CmdText = CmdText & " C12 char (15) Null, "
                CmdText = CmdText & " C13 varchar (20) Null, "
                CmdText = CmdText & " C14 varchar (20) Null, "
                CmdText = CmdText & " C15 char (19) Null, "
                CmdText = CmdText & " C16 char (19) Null, "
                CmdText = CmdText & " PRIMARY KEY (A01)) "
                StrSQL.AppendLine(CmdText)

                CmdText = "  Create Table TBB170 "
                CmdText = CmdText & " (A01 char (12), "
                CmdText = CmdText & " A02 int, "
                CmdText = CmdText & " C01 nvarchar (200) Null, "
                CmdText = CmdText & " C02 nvarchar (200) Null, "
                CmdText = CmdText & " C03 decimal (10,4) Null, "
                CmdText = CmdText & " C04 decimal (10,4) Null, "
                CmdText = CmdText & " C05 decimal (16,4) Null, "
                CmdText = CmdText & " C06 char (20) Null, "
                CmdText = CmdText & " PRIMARY KEY (A01,A02)) "
                StrSQL.AppendLine(CmdText)
            Case Else
                CmdText = "  Create Table TBB169 "
                CmdText = CmdText & " (A01 char (12), "
                CmdText = CmdText & " C01 char (10) Null, "
                CmdText = CmdText & " C02 char (14) Null, "
                ' note replaces nvarchar(1000) for C03, and double replaces each decimal column:
                ' C11 here and C03 to C05 of TBB170.
                CmdText = CmdText & " C03 note Null, "
                CmdText = CmdText & " C04 char (5) Null, "
                CmdText = CmdText & " C05 char (20) Null, "
                CmdText = CmdText & " C06 char (20) Null, "
                CmdText = CmdText & " C07 char (1) Null, "
                CmdText = CmdText & " C08 char (1) Null, "
                CmdText = CmdText & " C09 char (10) Null, "
                CmdText = CmdText & " C10 varchar (20) Null, "
                CmdText = CmdText & " C11 double Null, "
                CmdText = CmdText & " C12 char (15) Null, "
                CmdText = CmdText & " C13 varchar (20) Null, "
                CmdText = CmdText & " C14 varchar (20) Null, "
                CmdText = CmdText & " C15 char (19) Null, "
                CmdText = CmdText & " C16 char (19) Null, "
                CmdText = CmdText & " PRIMARY KEY (A01)) "
                StrSQL.AppendLine(CmdText)

                CmdText = "  Create Table TBB170 "
                CmdText = CmdText & " (A01 char (12), "
                CmdText = CmdText & " A02 int, "
                ' In this branch TBB170's C01 and C02 are varchar rather than nvarchar, as with
                ' TBB166 in Update10571.
                CmdText = CmdText & " C01 varchar (200) Null, "
                CmdText = CmdText & " C02 varchar (200) Null, "
                CmdText = CmdText & " C03 double Null, "
                CmdText = CmdText & " C04 double Null, "
                CmdText = CmdText & " C05 double Null, "
                CmdText = CmdText & " C06 char (20) Null, "
                CmdText = CmdText & " PRIMARY KEY (A01,A02)) "
                StrSQL.AppendLine(CmdText)

        End Select


        '---------執行
        Str = StrSQL.ToString().Split(vbCrLf)

        ' The loop runs every appended statement except the tail element after the final line
        ' break.
        For i As Integer = 0 To UBound(Str) - 1
            DB.objCmd.CommandText = Str(i)
            DB.objCmd.ExecuteNonQuery()

        Next
        '---------寫入版本號
        StrSQL.Clear()
        StrSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")

        DB.objCmd.CommandText = StrSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        StrSQL.Clear()
        PcnMinDBNo = bycNo

    End Sub
    ''' <summary>
    ''' Makes no schema change and has no PubDBType branch. It calls SubAddTBA003 once for each code
    ''' from "1081" to "1092", in ascending order, and then writes the version. StrSQL is used only
    ''' for that version update.
    ''' </summary>
    Private Sub Update10578(ByRef DB As EZTSlogic.ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim StrSQL As New Text.StringBuilder
        StrSQL.Clear()

        ' Every call gets the same DB object. If one throws, the later calls and the version write
        ' are skipped, and the calls already made are not undone here.
        SubAddTBA003(DB, "1081")
        SubAddTBA003(DB, "1082")
        SubAddTBA003(DB, "1083")
        SubAddTBA003(DB, "1084")
        SubAddTBA003(DB, "1085")
        SubAddTBA003(DB, "1086")
        SubAddTBA003(DB, "1087")
        SubAddTBA003(DB, "1088")
        SubAddTBA003(DB, "1089")
        SubAddTBA003(DB, "1090")
        SubAddTBA003(DB, "1091")
        SubAddTBA003(DB, "1092") '個人材料費


        StrSQL.Clear()
        ' Written only after all twelve calls have returned.
        StrSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")

        DB.objCmd.CommandText = StrSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        StrSQL.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Renames TBA003.C02 entries that start with '財務系統' so they start with '會計系統' instead, using a
    ''' different statement in each dialect.
    ''' </summary>
    Private Sub Update10579(ByRef DB As EZTSlogic.ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim StrSQL As New Text.StringBuilder, Str() As String, CmdText As String = ""
        StrSQL.Clear()

        Select Case PubDBType
            Case "MSSQL"
                ' replace changes every occurrence of '財務系統' anywhere in C02, and with no Where
                ' clause it touches every row. For example, '財務系統-傳票' becomes '會計系統-傳票', and rows
                ' without the text keep the same value.
                CmdText = "update TBA003 set c02=replace(c02,'財務系統','會計系統') "
                StrSQL.AppendLine(CmdText)
            Case Else
                ' Only rows whose first 4 characters are '財務系統' change. MID from position 6 drops
                ' those 4 characters plus the 5th, and '-' is put in place of the 5th. So
                ' '財務系統-傳票' and '財務系統:傳票' both become '會計系統-傳票'. Later occurrences in the text
                ' stay unchanged.
                CmdText = "update TBA003 set c02='會計系統-'+ MID(C02,6,LEN(C02)) Where left(c02,4)='財務系統'"
                StrSQL.AppendLine(CmdText)
        End Select



        '---------執行
        Str = StrSQL.ToString().Split(vbCrLf)

        ' A single statement still goes through the split loop, and only its tail element is
        ' skipped.
        For i As Integer = 0 To UBound(Str) - 1
            DB.objCmd.CommandText = Str(i)
            DB.objCmd.ExecuteNonQuery()

        Next

        '---------寫入版本號
        StrSQL.Clear()
        StrSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")

        DB.objCmd.CommandText = StrSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        StrSQL.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Retypes three existing columns with ALTER COLUMN and creates no tables. TBA037.C14 becomes
    ''' 100 characters, and TBB009Q.C37 and C49 become 60 characters, as nvarchar in MSSQL and
    ''' varchar otherwise.
    ''' </summary>
    Private Sub Update10580(ByRef DB As EZTSlogic.ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim StrSQL As New Text.StringBuilder, Str() As String
        StrSQL.Clear()

        Select Case PubDBType
            Case "MSSQL"
                ' In MSSQL, ALTER COLUMN keeps the existing data but raises an error if a stored
                ' value does not fit the new type. That error stops the step before the version
                ' write.
                StrSQL.AppendLine("ALTER TABLE TBA037 ALTER COLUMN C14 nvarchar(100) Null")


                StrSQL.AppendLine("ALTER TABLE TBB009Q ALTER COLUMN C37 nvarchar(60) Null")
                StrSQL.AppendLine("ALTER TABLE TBB009Q ALTER COLUMN C49 nvarchar(60) Null")

            Case Else
                StrSQL.AppendLine("ALTER TABLE TBA037 ALTER COLUMN C14 varchar(100) Null")

                StrSQL.AppendLine("ALTER TABLE TBB009Q ALTER COLUMN C37 varchar(60) Null")
                StrSQL.AppendLine("ALTER TABLE TBB009Q ALTER COLUMN C49 varchar(60) Null")
        End Select

        '---------執行
        Str = StrSQL.ToString().Split(vbCrLf)

        ' All three statements run in append order, so a failure on C37 leaves C49 unchanged.
        For i As Integer = 0 To UBound(Str) - 1
            DB.objCmd.CommandText = Str(i)
            DB.objCmd.ExecuteNonQuery()

        Next

        '---------寫入版本號
        StrSQL.Clear()
        StrSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")

        DB.objCmd.CommandText = StrSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        StrSQL.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Sets TBB158.C06 to char(19) Null. Both branches append the identical statement, so PubDBType
    ''' does not change the SQL here.
    ''' </summary>
    Private Sub Update10581(ByRef DB As EZTSlogic.ClassDB, bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim StrSQL As New Text.StringBuilder, Str() As String
        StrSQL.Clear()

        Select Case PubDBType
            Case "MSSQL"
                ' char(19) is fixed width, so values stored after the change are padded with
                ' spaces to 19 characters.
                StrSQL.AppendLine("ALTER TABLE TBB158 ALTER COLUMN C06 char(19) Null")
            Case Else
                StrSQL.AppendLine("ALTER TABLE TBB158 ALTER COLUMN C06 char(19) Null")
        End Select


        '---------執行
        Str = StrSQL.ToString().Split(vbCrLf)

        ' Str holds the one statement plus the tail element after its line break, so this loop
        ' runs exactly once.
        For i As Integer = 0 To UBound(Str) - 1
            DB.objCmd.CommandText = Str(i)
            DB.objCmd.ExecuteNonQuery()

        Next

        '---------寫入版本號
        StrSQL.Clear()
        StrSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")

        DB.objCmd.CommandText = StrSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        StrSQL.Clear()
        ' Set last, after TBA021.C06 has been written, so both copies of the version move
        ' together.
        PcnMinDBNo = bycNo
    End Sub

End Module
