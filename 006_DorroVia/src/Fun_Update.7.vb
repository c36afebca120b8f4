' Applies numbered database upgrade steps 10038 through 10046. Each step shows its number on
' frmLogImage and builds SQL in the shared builder sb, using one dialect when PubDBType is "MSSQL"
' and another for any other value. It runs that SQL through DB.objCmd, then writes its own number
' into TBA021.C06 and into PcnMinDBNo. The version stamp runs last and nothing here catches
' exceptions, so a failing statement stops the step with both stamps still at the previous number.
' All steps share sb, so each one clears it before building and again on exit.
Imports System.Text
Imports System.Data.SqlClient

Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars


Partial Module fun_Update
    ''' <summary>
    ''' Adds decimal columns C35 and C36 to TBB009, and C34, C35 and C36 to TBB009R. It fills them
    ''' on existing rows and inserts four TBA012 rows keyed 7410 to 7413. bycNo is used only in the
    ''' progress text.
    ''' </summary>
    Private Sub Update10038(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '---------訂金實收-------
        'Add 銷貨單身-進貨成本
        'Add 借出單身-進貨成本
        'Add （運費暫支 7410  運費暫收 7411 其他費用暫支 7412 其他費用暫支 7413) A1190     
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        ' Refresh repaints the label at once, so the new text shows before the blocking SQL calls
        ' below instead of after the step ends.
        frmLogImage.Refresh()
        ' The branches differ only in column types: decimal(16,2) and nchar for "MSSQL", double
        ' and char for every other engine. Column names are the same in both.
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBB009 add C35 decimal(16,2) Null")
                sb.AppendLine("alter table TBB009 add C36 decimal(16,2) Null")
                sb.AppendLine("alter table TBB009R add C34 nchar(1) Null")
                sb.AppendLine("alter table TBB009R add C35 decimal(16,2) Null")
                sb.AppendLine("alter table TBB009R add C36 decimal(16,2) Null")
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBB009 add C35 double Null")
                sb.AppendLine("alter table TBB009 add C36 double Null")
                sb.AppendLine("alter table TBB009R add C34 char(1) Null")
                sb.AppendLine("alter table TBB009R add C35 double Null")
                sb.AppendLine("alter table TBB009R add C36 double Null")
        End Select

        ' On Windows, AppendLine ends each line with CR LF, so splitting on vbCr gives one element
        ' per statement plus a trailing remainder. For lines "a" and "b" the text splits into "a",
        ' "LF b" and "LF". The loop stops at UBound - 1 to skip that last fragment, and the
        ' leading LF on later statements is just whitespace to SQL.
        Dim sSql As String() = sb.ToString.Split(vbCr)
        ' Each ALTER is sent as its own command. If one throws, for example because the column
        ' already exists, the columns after it are not added and the version stamp is not written.
        For i As Integer = 0 To UBound(sSql) - 1
            DB.objCmd.CommandText = sSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        ' With no WHERE clause this sets both new columns on every existing TBB009 row, so none is
        ' left NULL after the upgrade.
        sb.AppendLine("Update TBB009 set C35=0,C36=0")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        ' Same treatment for TBB009R, where every existing row also gets C34 = 'Y'.
        sb.AppendLine("Update TBB009R set C34='Y',C35=0,C36=0")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        ' Each insert sits on its own line, so the split loop below sends them as four separate
        ' commands. Cdays() is called once per statement and its result is embedded as a quoted
        ' literal in C07.
        sb.AppendLine(" insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) values ('7410','運費暫支',0,'B','B','Y','C','" & Cdays() & "','B')")
        sb.AppendLine(" insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) values ('7411','運費暫收',0,'B','B','Y','C','" & Cdays() & "','B')")
        sb.AppendLine(" insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) values ('7412','其他費用暫支',0,'B','B','Y','C','" & Cdays() & "','B')")
        sb.AppendLine(" insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) values ('7413','其他費用暫收',0,'B','B','Y','C','" & Cdays() & "','B')")

        ' Reuses the sSql array for the insert batch. The same UBound - 1 bound drops the trailing
        ' LF fragment.
        sSql = sb.ToString.Split(vbCr)
        For i As Integer = 0 To UBound(sSql) - 1
            DB.objCmd.CommandText = sSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        ' The stamp comes after every schema and data statement, so the stored number only
        ' advances once all of them succeeded. With no filter it writes every row of TBA021.
        sb.AppendLine(" Update TBA021 set C06='10038'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        ' PcnMinDBNo holds the same number in memory as TBA021.C06. sb was cleared just before, so
        ' the next step starts from an empty builder.
        PcnMinDBNo = "10038"

    End Sub
    ''' <summary>
    ''' Creates table TBBCostAvg with an auto-numbered key A01 and ten nullable columns. A01 uses
    ''' IDENTITY(1,1) under "MSSQL" and AUTOINCREMENT otherwise.
    ''' </summary>
    Private Sub Update10039(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '平均計價法-不同班別成本
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' The CREATE TABLE spans several AppendLine calls but is sent as one command, not
                ' split on vbCr. Each line alone is only a fragment of the statement and would
                ' fail if run separately.
                sb.AppendLine(" Create Table TBBCostAvg")
                sb.AppendLine("(A01 bigint IDENTITY(1,1),")
                sb.AppendLine("C01 nchar(10) Null,")
                sb.AppendLine("C02 nchar(15) Null,")
                sb.AppendLine("C03 nchar(1) Null,")
                sb.AppendLine("C04 nvarchar(20) Null,")
                sb.AppendLine("C05 Numeric (11,2) Null,")
                sb.AppendLine("C06 Numeric (11,2)Null,")
                sb.AppendLine("C07 Numeric (11,2) Null,")
                sb.AppendLine("C08 Numeric (11,2) Null,")
                sb.AppendLine("C09 Numeric (11,2) Null,")
                sb.AppendLine("C10 nchar (1) Null,")
                sb.AppendLine("primary key(A01))")
                ' Inside a single statement the CR LF line breaks, including the trailing one, are
                ' ordinary whitespace.
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

            Case Else
                sb.Clear()
                sb.AppendLine(" Create Table TBBCostAvg")
                sb.AppendLine("(A01 AUTOINCREMENT,")
                sb.AppendLine("C01 char(10) Null,")
                sb.AppendLine("C02 char(15) Null,")
                sb.AppendLine("C03 char(1) Null,")
                sb.AppendLine("C04 varchar(20) Null,")
                sb.AppendLine("C05 double Null,")
                sb.AppendLine("C06 double Null,")
                sb.AppendLine("C07 double Null,")
                sb.AppendLine("C08 double Null,")
                sb.AppendLine("C09 double Null,")
                sb.AppendLine("C10 char (1) Null,")
                sb.AppendLine("primary key(A01))")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()
        End Select
       
        ' No data fill follows the CREATE, so the new table starts empty when the step is stamped.
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='10039'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        PcnMinDBNo = "10039"
    End Sub
    ''' <summary>
    ''' Adds TBA001.C23 and sets it to 'B' on every existing row.
    ''' </summary>
    Private Sub Update10040(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '銘細單別-現金對帳單(TBA001) 
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C23 nvarchar(50) Null")
                ' The UPDATE is in the same builder as the ALTER but runs as a separate command
                ' through the split loop, so the column exists when it is filled. Sent together as
                ' one MSSQL batch, the UPDATE could fail to compile against a column that is not
                ' there yet.
                sb.AppendLine("Update TBA001 Set C23='B'")

            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C23 varchar(50) Null")
                sb.AppendLine("Update TBA001 Set C23='B'")
        End Select


        ' Two lines give three split elements, so the loop runs i = 0 (the ALTER) and i = 1 (the
        ' UPDATE).
        Dim sSql As String() = sb.ToString.Split(vbCr)
        For i As Integer = 0 To UBound(sSql) - 1
            DB.objCmd.CommandText = sSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='10040'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        PcnMinDBNo = "10040"
    End Sub
    ''' <summary>
    ''' Adds TBA001.C24, filled with 'Y', and TBA006.C18, filled with 'B'. C18 is nvarchar(1000)
    ''' under "MSSQL" and the note type on the other engine.
    ''' </summary>
    Private Sub Update10041(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '銘細單別-皆加一個欄位 '建議廠商
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C24 nchar(1) Null")
                sb.AppendLine("Update TBA001 Set C24='Y'")

                sb.AppendLine("alter table TBA006 add C18 nvarchar(1000) Null")
                sb.AppendLine("Update TBA006 Set C18='B'")

            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C24 char(1) Null")
                sb.AppendLine("Update TBA001 Set C24='Y'")

                sb.AppendLine("alter table TBA006 add C18 note Null")
                sb.AppendLine("Update TBA006 Set C18='B'")
        End Select


        ' Four statements run in order: ALTER, UPDATE, ALTER, UPDATE. Each UPDATE follows the
        ' ALTER that adds its own column.
        Dim sSql As String() = sb.ToString.Split(vbCr)
        For i As Integer = 0 To UBound(sSql) - 1
            DB.objCmd.CommandText = sSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='10041'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        PcnMinDBNo = "10041"
    End Sub
    ''' <summary>
    ''' Replaces the character 劵 with 券 in C01 of TBA012 and TBA011. Under "MSSQL" one REPLACE per
    ''' table does it inside the database. Otherwise the rows are read into rs and one UPDATE per
    ''' row is generated, with the replacement done in VB.
    ''' </summary>
    Private Sub Update10042(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '代金券改為禮券
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim rs As New DataTable
        Dim sSql As String
        Dim sSQL2 As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("Update TBA012 Set C01=replace(C01,'劵','券')")
                sb.AppendLine("Update TBA011 Set C01=replace(C01,'劵','券')")
            Case Else
                sb.Clear()

                ' Rows are read through AdoConn1 rather than DB. Fill completes into rs before any
                ' UPDATE is built, so nothing is written while the table is still being read.
                sSql = " select A01,C01 from TBA012"
                AdoConn1.objCmd.CommandText = sSql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(rs)
                For i As Integer = 0 To rs.Rows.Count - 1
                    ' Every row gets an UPDATE, even one whose C01 has no 劵. The Replace acts on
                    ' the whole formatted statement, so it also acts on the A01 literal, and how
                    ' both values are quoted rests on SqlInsert. For C01 '代金劵', the generated text
                    ' carries '代金券'.
                    sSQL2 = String.Format("Update TBA012 set C01={0} where A01={1}", SqlInsert(rs.Rows(i)("C01"), False), SqlInsert(rs.Rows(i)("A01"), False))
                    sb.AppendLine(sSQL2.Replace("劵", "券"))
                Next
                ' Clear drops the TBA012 rows so they are not turned into TBA011 updates. Reset
                ' also drops the columns, so the next Fill rebuilds them from TBA011.
                rs.Clear()
                rs.Reset()
                sSql = " select A01,C01 from TBA011"
                AdoConn1.objCmd.CommandText = sSql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(rs)
                For i As Integer = 0 To rs.Rows.Count - 1
                    sSQL2 = String.Format("Update TBA011 set C01={0} where A01={1}", SqlInsert(rs.Rows(i)("C01"), False), SqlInsert(rs.Rows(i)("A01"), False))
                    sb.AppendLine(sSQL2.Replace("劵", "券"))
                Next
        End Select

        ' If both tables are empty on the non-MSSQL path, sb is empty and the split returns one
        ' empty element. UBound is then 0 and the loop runs no iteration. Under "MSSQL" the two
        ' REPLACE lines run as two commands.
        Dim sSqls As String() = sb.ToString.Split(vbCr)
        For i As Integer = 0 To UBound(sSqls) - 1
            DB.objCmd.CommandText = sSqls(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        ' rs is disposed only after all writes. On the "MSSQL" path it was never filled.
        rs.Dispose()
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='10042'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        PcnMinDBNo = "10042"
    End Sub

    ''' <summary>
    ''' Repeats Update10042 statement for statement. On data already converted no 劵 is left, so the
    ''' MSSQL REPLACE changes no value and the per-row UPDATEs rewrite each C01 with its current
    ''' text.
    ''' </summary>
    Private Sub Update10043(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '代金券改為禮券
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim rs As New DataTable
        Dim sSql As String
        Dim sSQL2 As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("Update TBA012 Set C01=replace(C01,'劵','券')")
                sb.AppendLine("Update TBA011 Set C01=replace(C01,'劵','券')")
            Case Else
                sb.Clear()

                sSql = " select A01,C01 from TBA012"
                AdoConn1.objCmd.CommandText = sSql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(rs)
                For i As Integer = 0 To rs.Rows.Count - 1
                    sSQL2 = String.Format("Update TBA012 set C01={0} where A01={1}", SqlInsert(rs.Rows(i)("C01"), False), SqlInsert(rs.Rows(i)("A01"), False))
                    sb.AppendLine(sSQL2.Replace("劵", "券"))
                Next
                rs.Clear()
                rs.Reset()
                sSql = " select A01,C01 from TBA011"
                AdoConn1.objCmd.CommandText = sSql
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(rs)
                For i As Integer = 0 To rs.Rows.Count - 1
                    sSQL2 = String.Format("Update TBA011 set C01={0} where A01={1}", SqlInsert(rs.Rows(i)("C01"), False), SqlInsert(rs.Rows(i)("A01"), False))
                    sb.AppendLine(sSQL2.Replace("劵", "券"))
                Next
        End Select

        ' Same split rule: the last element is the trailing fragment and is skipped by the UBound
        ' - 1 bound.
        Dim sSqls As String() = sb.ToString.Split(vbCr)
        For i As Integer = 0 To UBound(sSqls) - 1
            DB.objCmd.CommandText = sSqls(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        rs.Dispose()
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='10043'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        PcnMinDBNo = "10043"
    End Sub

    ''' <summary>
    ''' Creates TBB009L, keyed on A01 and A02, and TBB010L and TBB011L, keyed on A01, A02 and A03.
    ''' It then calls SubAddTBA003 with "1043" and inserts TBA012 row '2005'.
    ''' </summary>
    Private Sub Update10044(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '新增訂金的資料表  TBB009L   TBB010L TBB011L ,灌第一筆資料至TBA003
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' Each CREATE TABLE is built and sent as one command, and sb is cleared before the
                ' next, so no text from one table definition runs with another.
                sb.AppendLine("Create Table TBB009L")
                sb.AppendLine("(A01 nchar (12 ),")
                sb.AppendLine("A02 nchar (5),")
                sb.AppendLine("C01 nchar (10) Null,")
                sb.AppendLine("C02 nchar (5) Null,")
                sb.AppendLine("C03 nvarchar (1000) Null,")
                sb.AppendLine("C04 nchar (12) Null,")
                sb.AppendLine("C05 nchar (12) Null,")
                sb.AppendLine("C10 DECIMAL (16,2) Null,")
                sb.AppendLine("C11 DECIMAL (16,2) Null,")
                sb.AppendLine("C12 DECIMAL (16,2) Null,")
                sb.AppendLine("C13 DECIMAL (16,2) Null,")
                sb.AppendLine("C14 DECIMAL (16,2) Null,")
                sb.AppendLine("C15 DECIMAL (16,2) Null,")
                sb.AppendLine("C23 nvarchar (32) Null,")
                sb.AppendLine("C24 nchar (8) Null,")
                sb.AppendLine("C25 DECIMAL (16,2) Null,")
                sb.AppendLine("C26 DECIMAL (16,2) Null,")
                sb.AppendLine("C27 nchar (12) Null,")
                sb.AppendLine("C30 DECIMAL (16,2) Null,")
                sb.AppendLine("C31 DECIMAL (16,2) Null,")
                sb.AppendLine("C32 DECIMAL (16,2) Null,")
                sb.AppendLine("C33 nchar (12) Null,")
                sb.AppendLine("C34 nchar (12) Null,")
                sb.AppendLine("C35 DECIMAL (16,2) Null,")
                sb.AppendLine("C36 DECIMAL (16,2) Null,")
                sb.AppendLine("C37 nvarchar (20) Null,")
                sb.AppendLine("C38 varchar (10) Null,")
                sb.AppendLine("C39 nvarchar (200) Null,")
                sb.AppendLine("C40 nvarchar (20) Null,")
                sb.AppendLine("C41 nvarchar (20) Null,")
                sb.AppendLine("C42 nvarchar (100) Null,")
                sb.AppendLine("C43 nchar (12) Null,")
                sb.AppendLine("C44 Int Null,")
                sb.AppendLine("C45 nchar (1) Null,")
                sb.AppendLine("C46 DECIMAL (16,2) Null,")
                sb.AppendLine("C47 nchar (5) Null,")
                sb.AppendLine("C48 nchar (1) Null,")
                sb.AppendLine("C49 nvarchar (20) Null,")
                sb.AppendLine("C50 nvarchar (20) Null,")
                sb.AppendLine("C51 nvarchar (20) Null,")
                sb.AppendLine("C52 nchar (1) Null")
                ' PRIMARY KEY (A01,A02) makes that pair unique per row. A01 and A02 carry no Null
                ' clause, while the C columns are declared Null.
                sb.AppendLine("PRIMARY KEY  (A01,A02))")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()

                sb.AppendLine("Create Table TBB010L")
                sb.AppendLine("(A01 nchar (12 ),")
                sb.AppendLine("A02 nchar (5),")
                ' A03 extends the key, so several rows can share one A01 and A02 pair as long as
                ' A03 differs.
                sb.AppendLine("A03 int,")
                sb.AppendLine("C01 nchar (3) Null,")
                sb.AppendLine("C02 DECIMAL (16,2) Null,")
                sb.AppendLine("C03 DECIMAL (16,2) Null,")
                sb.AppendLine("C04 nchar (12) Null,")
                sb.AppendLine("C05 nchar (1) Null,")
                sb.AppendLine("C07 DECIMAL (16,2) Null,")
                sb.AppendLine("C09 nchar (20) Null,")
                sb.AppendLine("C10 nchar (1) Null,")
                sb.AppendLine("C11 nvarchar (12) Null,")
                sb.AppendLine("C12 nvarchar (12) Null,")
                sb.AppendLine("C13 nvarchar (12) Null,")
                sb.AppendLine("C14 nvarchar (12) Null,")
                sb.AppendLine("C15 nchar (3) Null,")
                sb.AppendLine("C17 nchar (3) Null")
                sb.AppendLine("PRIMARY KEY  (A01,A02,A03))")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()

                sb.AppendLine("Create Table TBB011L")
                sb.AppendLine("(A01 nchar (12 ),")
                sb.AppendLine("A02 nchar (5),")
                sb.AppendLine("A03 int,")
                sb.AppendLine("C01 nchar (15) Null,")
                sb.AppendLine("C02 DECIMAL (16,2) Null,")
                sb.AppendLine("C03 DECIMAL (16,2) Null,")
                sb.AppendLine("C04 DECIMAL (16,2) Null,")
                sb.AppendLine("C05 nchar (12) Null,")
                sb.AppendLine("C06 DECIMAL (16,2) Null,")
                sb.AppendLine("C07 nchar (20) Null,")
                sb.AppendLine("C08 nchar (1) Null,")
                sb.AppendLine("C10 nchar (3) Null")
                sb.AppendLine("PRIMARY KEY  (A01,A02,A03))")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

            Case Else
                sb.Clear()
                ' The non-MSSQL definitions keep the same column names, using note for C03 and
                ' double wherever the MSSQL branch uses DECIMAL (16,2).
                sb.AppendLine("Create Table TBB009L")
                sb.AppendLine("(A01 char (12) ,")
                sb.AppendLine("A02 char (5) ,")
                sb.AppendLine("C01 char (10) Null,")
                sb.AppendLine("C02 char (5) Null,")
                sb.AppendLine("C03 note Null,")
                sb.AppendLine("C04 char (12) Null,")
                sb.AppendLine("C05 char (12) Null,")
                sb.AppendLine("C10 double Null,")
                sb.AppendLine("C11 double Null,")
                sb.AppendLine("C12 double Null,")
                sb.AppendLine("C13 double Null,")
                sb.AppendLine("C14 double Null,")
                sb.AppendLine("C15 double Null,")
                sb.AppendLine("C23 varchar (32) Null,")
                sb.AppendLine("C24 char (8) Null,")
                sb.AppendLine("C25 double Null,")
                sb.AppendLine("C26 double Null,")
                sb.AppendLine("C27 char (12) Null,")
                sb.AppendLine("C30 double Null,")
                sb.AppendLine("C31 double Null,")
                sb.AppendLine("C32 double Null,")
                sb.AppendLine("C33 char (12) Null,")
                sb.AppendLine("C34 char (12) Null,")
                sb.AppendLine("C35 double Null,")
                sb.AppendLine("C36 double Null,")
                sb.AppendLine("C37 varchar (20) Null,")
                sb.AppendLine("C38 varchar (10) Null,")
                sb.AppendLine("C39 varchar (200) Null,")
                sb.AppendLine("C40 varchar (20) Null,")
                sb.AppendLine("C41 varchar (20) Null,")
                sb.AppendLine("C42 varchar (100) Null,")
                sb.AppendLine("C43 char (12) Null,")
                sb.AppendLine("C44 Int Null,")
                sb.AppendLine("C45 char (1) Null,")
                sb.AppendLine("C46 double Null,")
                sb.AppendLine("C47 char (5) Null,")
                sb.AppendLine("C48 char (1) Null,")
                sb.AppendLine("C49 varchar (20) Null,")
                sb.AppendLine("C50 varchar (20) Null,")
                sb.AppendLine("C51 varchar (20) Null,")
                sb.AppendLine("C52 char (1) Null,")
                sb.AppendLine("primary key(A01,A02))")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine(" Create Table TBB010L")
                sb.AppendLine("(A01 char (12 ) ,")
                sb.AppendLine("A02 char (5) ,")
                sb.AppendLine("A03 int,")
                sb.AppendLine("C01 char (3) Null,")
                sb.AppendLine("C02 double Null,")
                sb.AppendLine("C03 double Null,")
                sb.AppendLine("C04 char (12) Null,")
                sb.AppendLine("C05 char (1) Null,")
                sb.AppendLine("C07 double Null,")
                sb.AppendLine("C09 char (20) Null,")
                sb.AppendLine("C10 char (1) Null,")
                sb.AppendLine("C11 varchar (12) Null,")
                sb.AppendLine("C12 varchar (12) Null,")
                sb.AppendLine("C13 varchar (12) Null,")
                sb.AppendLine("C14 varchar (12) Null,")
                sb.AppendLine("C15 char (3) Null,")
                sb.AppendLine("C17 char (3) Null,")
                sb.AppendLine("primary key(A01,A02,A03))")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()

                sb.Clear()
                sb.AppendLine(" Create Table TBB011L")
                sb.AppendLine("(A01 char (12),")
                sb.AppendLine("A02 CHAR (5) ,")
                sb.AppendLine("A03 int,")
                sb.AppendLine("C01 char (15) Null,")
                sb.AppendLine("C02 double Null,")
                sb.AppendLine("C03 double Null,")
                sb.AppendLine("C04 double Null,")
                sb.AppendLine("C05 char (12) Null,")
                sb.AppendLine("C06 double Null,")
                sb.AppendLine("C07 char (20) Null,")
                sb.AppendLine("C08 char (1) Null,")
                sb.AppendLine("C10 char (3) Null,")
                sb.AppendLine("primary key(A01,A02,A03))")
                DB.objCmd.CommandText = sb.ToString
                DB.objCmd.ExecuteNonQuery()
        End Select

        '灌一筆資料到 FORM資料表TB003
        SubAddTBA003(DB, "1043")


        sb.Clear()
        ' A single statement, so it is sent directly rather than through the split loop. Cdays()
        ' supplies the quoted C07 value, as in Update10038.
        sb.AppendLine(" insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) values ('2005','訂金',0,'B','B','Y','C','" & Cdays() & "','B')")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='10044'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()

        sb.Clear()
        PcnMinDBNo = "10044"
    End Sub

    ''' <summary>
    ''' Adds one-character columns C25 and C26 to TBA001 and sets every existing row to C25 = 'B',
    ''' C26 = 'A'.
    ''' </summary>
    Private Sub Update10045(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '新增銷貨單的兩個欄位 快速結帳 進貨單增加列印價格欄位
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C25 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C26 nchar(1) Null")
                sb.AppendLine("Update TBA001 Set C25='B',C26='A'")
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C25 char(1) Null")
                sb.AppendLine("alter table TBA001 add C26 char(1) Null")
                sb.AppendLine("Update TBA001 Set C25='B',C26='A'")
        End Select
        ' Three statements: two ALTERs, then the UPDATE that needs both columns, so the UPDATE
        ' must stay last in the builder.
        Dim sSql As String() = sb.ToString.Split(vbCr)
        For i As Integer = 0 To UBound(sSql) - 1
            DB.objCmd.CommandText = sSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='10045'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10045"
    End Sub

    ''' <summary>
    ''' Adds seven TBA001 columns, C27 through C33, and fills them on existing rows. It then passes
    ''' codes 1044 to 1047 to SubAddTBA003 and finally calls SubTBA003NameUpdate.
    ''' </summary>
    Private Sub Update10046(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '自動產生
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C27 nvarchar(200) Null")
                sb.AppendLine("alter table TBA001 add C28 nvarchar(200) Null")
                sb.AppendLine("alter table TBA001 add C29 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C30 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C31 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C32 int null")
                sb.AppendLine("alter table TBA001 add C33 int null")

                ' One UPDATE fills all seven new columns on every existing row: C27 and C28 get
                ' 'B', C29 to C31 get 'N', and the integers get C32 = 60 and C33 = 15.
                sb.AppendLine("Update TBA001 Set C27='B',C28='B',C29='N',C30='N',C31='N',C32=60,C33=15")
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA001 add C27 varchar(200) Null")
                sb.AppendLine("alter table TBA001 add C28 varchar(200) Null")
                sb.AppendLine("alter table TBA001 add C29 char(1) Null")
                sb.AppendLine("alter table TBA001 add C30 char(1) Null")
                sb.AppendLine("alter table TBA001 add C31 char(1) Null")
                sb.AppendLine("alter table TBA001 add C32 int null")
                sb.AppendLine("alter table TBA001 add C33 int null")
                sb.AppendLine("Update TBA001 Set C27='B',C28='B',C29='N',C30='N',C31='N',C32=60,C33=15")
        End Select
        ' Eight lines give nine split elements, so the loop runs i = 0 to 7: the seven ALTERs,
        ' then the UPDATE.
        Dim sSql As String() = sb.ToString.Split(vbCr)
        For i As Integer = 0 To UBound(sSql) - 1
            DB.objCmd.CommandText = sSql(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        ' The four SubAddTBA003 calls run after the TBA001 columns exist, each with DB, and all of
        ' them finish before SubTBA003NameUpdate is called.
        SubAddTBA003(DB, "1044") '自動入貨
        SubAddTBA003(DB, "1045") '自動入貨
        SubAddTBA003(DB, "1046") '自動出貨
        SubAddTBA003(DB, "1047") '自動出貨

        SubTBA003NameUpdate(DB)

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='10046'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = "10046"
    End Sub
End Module
