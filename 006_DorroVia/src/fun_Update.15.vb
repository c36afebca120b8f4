' Applies four numbered schema upgrade steps, each of which builds a batch of SQL statements in
' the shared sb buffer, runs them one by one on DB.objCmd, and then records the step number. Each
' step has two versions of its SQL: one for PubDBType "MSSQL", which uses nchar, nvarchar and
' decimal(16,2), and one for any other value, which uses char, varchar, double and note. The steps
' depend on each other's results: Update10177 adds columns to TBA001WH, which only exists after
' Update10174 has created it. No step catches errors, so a failed statement aborts the step before
' its number is written to TBA021.
Imports System.Text
Imports EZTSlogic
Partial Module fun_Update
    ''' <summary>
    ''' Creates TBA001WH with the same column layout as TBA001 plus the key A01, then copies
    ''' TBA001's rows into it. Each copied row gets the value returned by SqlInsert(PuWarehouse,
    ''' False) as its A01. Finally it stamps bycNo as the current schema number in TBA021 and in
    ''' PcnMinDBNo.
    ''' </summary>
    Private Sub Update10174(ByRef DB As ClassDB, ByVal bycNo As String)
        ' Shows the step number on the progress form. Refresh forces the label to repaint at once,
        ' because the statements that follow run on the same thread and would otherwise block the
        ' repaint until the step ends.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim strSQL As String
        ' Only the exact string "MSSQL" selects the Unicode and decimal column types. Every other
        ' value of PubDBType falls through to Case Else.
        Select Case PubDBType
            Case "MSSQL"
                ' sb is shared by every step, so it is cleared first. Otherwise text left over
                ' from an earlier step would be split and executed again below.
                sb.Clear()
                ' The whole CREATE TABLE is built as one string and appended as a single line, so
                ' it runs as a single command. The column order set here is what the positional
                ' INSERT further down depends on.
                strSQL = " Create Table TBA001WH"
                strSQL &= "(A01 nchar (5 ),"
                strSQL &= "C01 nvarchar (100) Null,"
                strSQL &= "C02 nvarchar (100) Null,"
                strSQL &= "C03 nvarchar (200) Null,"
                strSQL &= "C04 nvarchar (100) Null,"
                strSQL &= "C05 nvarchar (200) Null,"
                strSQL &= "C06 nvarchar (100) Null,"
                strSQL &= "C07 nchar (1) Null,"
                strSQL &= "C13 nchar (1) Null,"
                strSQL &= "C14 varchar (200) Null,"
                strSQL &= "C23 varchar (50) Null,"
                strSQL &= "C25 nchar (1) Null,"
                strSQL &= "C27 nvarchar (200) Null,"
                strSQL &= "C28 nvarchar (200) Null,"
                strSQL &= "C30 nchar (1) Null,"
                strSQL &= "C31 nchar (1) Null,"
                strSQL &= "C32 int Null,"
                strSQL &= "C33 int Null,"
                strSQL &= "C34 nchar (5) Null,"
                strSQL &= "C35 nchar (5) Null,"
                strSQL &= "C37 varchar (20) Null,"
                strSQL &= "C38 nchar (1) Null,"
                strSQL &= "C39 nchar (1) Null,"
                strSQL &= "C40 nchar (1) Null,"
                strSQL &= "C43 nchar (1) Null,"
                strSQL &= "C44 int Null,"
                strSQL &= "C47 nchar (1) Null,"
                strSQL &= "C48 nchar (1) Null,"
                strSQL &= "C53 nchar (1) Null,"
                strSQL &= "C54 nchar (1) Null,"
                strSQL &= "C55 nchar (1) Null,"
                strSQL &= "C58 nchar (1) Null,"
                strSQL &= "C59 nchar (1) Null,"
                strSQL &= "C67 nvarchar (10) Null,"
                strSQL &= "C68 nvarchar (10) Null,"
                strSQL &= "C69 nvarchar (10) Null,"
                strSQL &= "C70 nvarchar (100) Null,"
                strSQL &= "C71 nvarchar (100) Null,"
                strSQL &= "C72 nvarchar (100) Null,"
                strSQL &= "C73 nvarchar (100) Null,"
                strSQL &= "C74 nvarchar (100) Null,"
                strSQL &= "C75 nvarchar (100) Null,"
                strSQL &= "C76 nvarchar (255) Null,"
                strSQL &= "C77 nvarchar (255) Null,"
                strSQL &= "C78 nvarchar (255) Null,"
                strSQL &= "C79 nvarchar (255) Null,"
                strSQL &= "C80 nvarchar (255) Null,"
                strSQL &= "C81 nvarchar (255) Null,"
                strSQL &= "C82 nvarchar (255) Null,"
                strSQL &= "C83 nvarchar (255) Null,"
                strSQL &= "C84 nvarchar (255) Null,"
                strSQL &= "C85 nvarchar (255) Null,"
                strSQL &= "C86 nvarchar (255) Null,"
                strSQL &= "C87 nvarchar (255) Null,"
                strSQL &= "C88 nvarchar (255) Null,"
                strSQL &= "C89 nvarchar (255) Null,"
                ' Money-like columns use decimal(16,2) on this engine, which keeps two fixed
                ' decimal places. The other branch uses double for the same columns.
                strSQL &= "C90 decimal (16,2) Null,"
                strSQL &= "C91 decimal (16,2) Null,"
                strSQL &= "C92 decimal (16,2) Null,"
                strSQL &= "C93 decimal (16,2) Null,"
                strSQL &= "C94 decimal (16,2) Null,"
                strSQL &= "C95 decimal (16,2) Null,"
                strSQL &= "C96 decimal (16,2) Null,"
                strSQL &= "C97 decimal (16,2) Null,"
                strSQL &= "C98 decimal (16,2) Null,"
                strSQL &= "C99 decimal (16,2) Null,"
                strSQL &= "C100 nchar (1) Null,"
                strSQL &= "C102 nchar (1) Null,"
                strSQL &= "C103 nchar (1) Null,"
                strSQL &= "C104 nchar (1) Null,"
                strSQL &= "C105 nchar (1) Null,"
                strSQL &= "C110 nchar (1) Null,"
                strSQL &= "C111 nchar (1) Null,"
                strSQL &= "C112 nchar (1) Null,"
                strSQL &= "C114 nchar (1) Null,"
                strSQL &= "C115 nchar (1) Null,"
                strSQL &= "C117 nchar (1) Null,"
                strSQL &= "C118 nchar (1) Null,"
                strSQL &= "C119 nchar (1) Null,"
                strSQL &= "C120 nchar (1) Null,"
                strSQL &= "C121 nchar (1) Null,"
                strSQL &= "C122 nchar (1) Null,"
                strSQL &= "C123 nchar (1) Null,"
                strSQL &= "C124 nchar (1) Null,"
                strSQL &= "C125 nchar (1) Null,"
                strSQL &= "C126 nchar (1) Null,"
                strSQL &= "C127 nchar (1) Null,"
                strSQL &= "C128 nchar (1) Null,"
                strSQL &= "C129 nchar (1) Null,"
                strSQL &= "C130 nchar (1) Null,"
                strSQL &= "C131 nchar (1) Null,"
                strSQL &= "C132 nchar (1) Null,"
                strSQL &= "C133 nchar (1) Null,"
                strSQL &= "C134 nchar (1) Null,"
                strSQL &= "C135 nchar (1) Null,"
                strSQL &= "C136 nchar (1) Null,"
                strSQL &= "C137 nchar (1) Null,"
                strSQL &= "C139 nchar (1) Null,"
                strSQL &= "C140 nchar (1) Null,"
                strSQL &= "C141 nchar (1) Null,"
                strSQL &= "C142 nchar (1) Null,"
                ' A01 is the only key column. Because every copied row receives the same A01
                ' value, the copy below succeeds only when TBA001 holds at most one row.
                strSQL &= " PRIMARY KEY  (A01))"
                ' AppendLine ends the statement with a line break, and that break is what later
                ' separates this statement from the INSERT during the split.
                sb.AppendLine(strSQL)
                '進貨倉
                strSQL = " Insert into TBA001WH"
                ' This INSERT has no column list, so values are matched by position. The first
                ' select item fills A01, and the remaining items must follow the same order as the
                ' CREATE TABLE above. For example, C01 lands in the second column only because A01
                ' was declared first.
                strSQL &= String.Format(" select {0}, ", SqlInsert(PuWarehouse, False))
                strSQL &= " C01,C02,C03,C04,C05,C06,C07,"
                strSQL &= " C13,C14,"
                strSQL &= " C23,C25,C27,C28,"
                strSQL &= " C30,C31,C32,C33,C34,C35,C37,C38,C39,"
                strSQL &= " C40,C43,C44,C47,C48,"
                strSQL &= " C53,C54,C55,C58,C59,"
                strSQL &= " C67,C68,C69,"
                strSQL &= " C70,C71,C72,C73,C74,C75,C76,C77,C78,C79,"
                strSQL &= " C80,C81,C82,C83,C84,C85,C86,C87,C88,C89,"
                strSQL &= " C90,C91,C92,C93,C94,C95,C96,C97,C98,C99,"
                strSQL &= " C100,C102,C103,C104,C105,"
                strSQL &= " C110,C111,C112,C114,C115,C117,C118,C119,"
                strSQL &= " C120,C121,C122,C123,C124,C125,C126,C127,C128,C129,"
                strSQL &= " C130,C131,C132,C133,C134,C135,C136,C137,C139,"
                strSQL &= " C140,C141,C142"
                ' The SELECT has no WHERE clause, so every row of TBA001 is copied.
                strSQL &= " from TBA001"
                sb.AppendLine(strSQL)
            Case Else
                ' Same table as the MSSQL branch, but with char and varchar instead of nchar and
                ' nvarchar, and double instead of decimal(16,2).
                sb.Clear()
                strSQL = " Create Table TBA001WH"
                strSQL &= "(A01 char (5 ),"
                strSQL &= "C01 varchar (100) Null,"
                strSQL &= "C02 varchar (100) Null,"
                strSQL &= "C03 varchar (200) Null,"
                strSQL &= "C04 varchar (100) Null,"
                strSQL &= "C05 varchar (200) Null,"
                strSQL &= "C06 varchar (100) Null,"
                strSQL &= "C07 char (1) Null,"
                strSQL &= "C13 char (1) Null,"
                strSQL &= "C14 varchar (200) Null,"
                strSQL &= "C23 varchar (50) Null,"
                strSQL &= "C25 char (1) Null,"
                strSQL &= "C27 varchar (200) Null,"
                strSQL &= "C28 varchar (200) Null,"
                strSQL &= "C30 char (1) Null,"
                strSQL &= "C31 char (1) Null,"
                strSQL &= "C32 int Null,"
                strSQL &= "C33 int Null,"
                strSQL &= "C34 char (5) Null,"
                strSQL &= "C35 char (5) Null,"
                strSQL &= "C37 varchar (20) Null,"
                strSQL &= "C38 char (1) Null,"
                strSQL &= "C39 char (1) Null,"
                strSQL &= "C40 char (1) Null,"
                strSQL &= "C43 char (1) Null,"
                strSQL &= "C44 int Null,"
                strSQL &= "C47 char (1) Null,"
                strSQL &= "C48 char (1) Null,"
                strSQL &= "C53 char (1) Null,"
                strSQL &= "C54 char (1) Null,"
                strSQL &= "C55 char (1) Null,"
                strSQL &= "C58 char (1) Null,"
                strSQL &= "C59 char (1) Null,"
                strSQL &= "C67 varchar (10) Null,"
                strSQL &= "C68 varchar (10) Null,"
                strSQL &= "C69 varchar (10) Null,"
                strSQL &= "C70 varchar (100) Null,"
                strSQL &= "C71 varchar (100) Null,"
                strSQL &= "C72 varchar (100) Null,"
                strSQL &= "C73 varchar (100) Null,"
                strSQL &= "C74 varchar (100) Null,"
                strSQL &= "C75 varchar (100) Null,"
                strSQL &= "C76 varchar (255) Null,"
                strSQL &= "C77 varchar (255) Null,"
                strSQL &= "C78 varchar (255) Null,"
                strSQL &= "C79 varchar (255) Null,"
                strSQL &= "C80 varchar (255) Null,"
                strSQL &= "C81 varchar (255) Null,"
                strSQL &= "C82 varchar (255) Null,"
                strSQL &= "C83 varchar (255) Null,"
                strSQL &= "C84 varchar (255) Null,"
                strSQL &= "C85 varchar (255) Null,"
                strSQL &= "C86 varchar (255) Null,"
                strSQL &= "C87 varchar (255) Null,"
                strSQL &= "C88 varchar (255) Null,"
                strSQL &= "C89 varchar (255) Null,"
                ' These are the same ten numeric columns that the MSSQL branch declares as
                ' decimal(16,2).
                strSQL &= "C90 double Null,"
                strSQL &= "C91 double Null,"
                strSQL &= "C92 double Null,"
                strSQL &= "C93 double Null,"
                strSQL &= "C94 double Null,"
                strSQL &= "C95 double Null,"
                strSQL &= "C96 double Null,"
                strSQL &= "C97 double Null,"
                strSQL &= "C98 double Null,"
                strSQL &= "C99 double Null,"
                strSQL &= "C100 char (1) Null,"
                strSQL &= "C102 char (1) Null,"
                strSQL &= "C103 char (1) Null,"
                strSQL &= "C104 char (1) Null,"
                strSQL &= "C105 char (1) Null,"
                strSQL &= "C110 char (1) Null,"
                strSQL &= "C111 char (1) Null,"
                strSQL &= "C112 char (1) Null,"
                strSQL &= "C114 char (1) Null,"
                strSQL &= "C115 char (1) Null,"
                strSQL &= "C117 char (1) Null,"
                strSQL &= "C118 char (1) Null,"
                strSQL &= "C119 char (1) Null,"
                strSQL &= "C120 char (1) Null,"
                strSQL &= "C121 char (1) Null,"
                strSQL &= "C122 char (1) Null,"
                strSQL &= "C123 char (1) Null,"
                strSQL &= "C124 char (1) Null,"
                strSQL &= "C125 char (1) Null,"
                strSQL &= "C126 char (1) Null,"
                strSQL &= "C127 char (1) Null,"
                strSQL &= "C128 char (1) Null,"
                strSQL &= "C129 char (1) Null,"
                strSQL &= "C130 char (1) Null,"
                strSQL &= "C131 char (1) Null,"
                strSQL &= "C132 char (1) Null,"
                strSQL &= "C133 char (1) Null,"
                strSQL &= "C134 char (1) Null,"
                strSQL &= "C135 char (1) Null,"
                strSQL &= "C136 char (1) Null,"
                strSQL &= "C137 char (1) Null,"
                strSQL &= "C139 char (1) Null,"
                strSQL &= "C140 char (1) Null,"
                strSQL &= "C141 char (1) Null,"
                strSQL &= "C142 char (1) Null,"
                strSQL &= " PRIMARY KEY  (A01))"
                sb.AppendLine(strSQL)
                ' Unlike the MSSQL branch, this INSERT names its target columns explicitly, so the
                ' values are matched to the listed names rather than relying on table order. The
                ' list starts with A01 to line up with the SqlInsert value that is selected first.
                strSQL = " Insert into TBA001WH (A01,"
                strSQL &= " C01,C02,C03,C04,C05,C06,C07,"
                strSQL &= " C13,C14,"
                strSQL &= " C23,C25,C27,C28,"
                strSQL &= " C30,C31,C32,C33,C34,C35,C37,C38,C39,"
                strSQL &= " C40,C43,C44,C47,C48,"
                strSQL &= " C53,C54,C55,C58,C59,"
                strSQL &= " C67,C68,C69,"
                strSQL &= " C70,C71,C72,C73,C74,C75,C76,C77,C78,C79,"
                strSQL &= " C80,C81,C82,C83,C84,C85,C86,C87,C88,C89,"
                strSQL &= " C90,C91,C92,C93,C94,C95,C96,C97,C98,C99,"
                strSQL &= " C100,C102,C103,C104,C105,"
                strSQL &= " C110,C111,C112,C114,C115,C117,C118,C119,"
                strSQL &= " C120,C121,C122,C123,C124,C125,C126,C127,C128,C129,"
                strSQL &= " C130,C131,C132,C133,C134,C135,C136,C137,C139,"
                strSQL &= " C140,C141,C142"
                strSQL &= ")"
                ' As in the MSSQL branch, the first select item fills A01. The remaining items
                ' repeat the target list name for name, so the two lists must be kept identical
                ' whenever a column is added or removed.
                strSQL &= String.Format(" select {0}, ", SqlInsert(PuWarehouse, False))
                strSQL &= " C01,C02,C03,C04,C05,C06,C07,"
                strSQL &= " C13,C14,"
                strSQL &= " C23,C25,C27,C28,"
                strSQL &= " C30,C31,C32,C33,C34,C35,C37,C38,C39,"
                strSQL &= " C40,C43,C44,C47,C48,"
                strSQL &= " C53,C54,C55,C58,C59,"
                strSQL &= " C67,C68,C69,"
                strSQL &= " C70,C71,C72,C73,C74,C75,C76,C77,C78,C79,"
                strSQL &= " C80,C81,C82,C83,C84,C85,C86,C87,C88,C89,"
                strSQL &= " C90,C91,C92,C93,C94,C95,C96,C97,C98,C99,"
                strSQL &= " C100,C102,C103,C104,C105,"
                strSQL &= " C110,C111,C112,C114,C115,C117,C118,C119,"
                strSQL &= " C120,C121,C122,C123,C124,C125,C126,C127,C128,C129,"
                strSQL &= " C130,C131,C132,C133,C134,C135,C136,C137,C139,"
                strSQL &= " C140,C141,C142"
                strSQL &= " from TBA001"
                sb.AppendLine(strSQL)
        End Select
        Dim strbys() As String
        ' Splitting on carriage return alone turns the buffer into one piece per AppendLine call.
        ' With two statements, "A" CR LF "B" CR LF splits into "A", LF "B" and a final lone LF. So
        ' every piece after the first starts with a line feed, which the SQL treats as whitespace.
        strbys = sb.ToString.Split(Chr(13))
        ' The loop stops one short of the last element because that element is only the line feed
        ' left after the final statement's carriage return. In the example above, UBound is 2, so
        ' i runs over 0 and 1.
        For i As Integer = 0 To UBound(strbys) - 1
            DB.objCmd.CommandText = strbys(i)
            ' Each statement runs in order on the same command object. If one throws, the earlier
            ' ones stay applied, the rest are skipped, and the exception leaves the method before
            ' the schema number is written.
            DB.objCmd.ExecuteNonQuery()
        Next
        ' The buffer is cleared again so that the version update below runs as a command on its
        ' own.
        sb.Clear()
        ' Records bycNo as the current schema number. Single quotes are doubled so the value stays
        ' a valid SQL string literal. There is no WHERE clause, so C06 is overwritten on every row
        ' of TBA021.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' Keeps the in-memory schema number in step with the value just written to TBA021.
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds 31 columns, C700 to C730, to TBA001 and fills every existing row with starting values.
    ''' The columns are 16 one-character flags, 9 text fields and 6 numeric fields. It then stamps
    ''' bycNo exactly as Update10174 does.
    ''' </summary>
    Private Sub Update10175(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim strSQL As String
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' Each ALTER is a separate line, so each one runs as its own command. If a column
                ' already exists, its ALTER throws and the step stops there.
                sb.AppendLine("alter table TBA001 add C700 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C701 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C702 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C703 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C704 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C705 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C706 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C707 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C708 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C709 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C710 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C711 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C712 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C713 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C714 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C715 nchar(1) Null")
                sb.AppendLine("alter table TBA001 add C716 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C717 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C718 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C719 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C720 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C721 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C722 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C723 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001 add C724 nvarchar(255) Null")
                ' The six numeric columns use decimal(16,2) here and double in the other branch,
                ' the same pairing as in Update10174.
                sb.AppendLine("alter table TBA001 add C725 decimal(16,2) Null")
                sb.AppendLine("alter table TBA001 add C726 decimal(16,2) Null")
                sb.AppendLine("alter table TBA001 add C727 decimal(16,2) Null")
                sb.AppendLine("alter table TBA001 add C728 decimal(16,2) Null")
                sb.AppendLine("alter table TBA001 add C729 decimal(16,2) Null")
                sb.AppendLine("alter table TBA001 add C730 decimal(16,2) Null")
                ' The UPDATE statements come after all the ALTERs because the columns must exist
                ' before they can be assigned. This single-column UPDATE runs first, and the full
                ' UPDATE that follows sets C700 again along with all the others.
                sb.AppendLine(" Update TBA001 Set C700='B'")
                ' Gives existing rows non-null starting values: 'B' for every flag, an empty
                ' string for every text column and 0 for every numeric column. Without this, the
                ' new columns would stay NULL on rows that already exist.
                strSQL = " Update TBA001 Set"
                strSQL &= " C700='B',C701='B',C702='B',C703='B',C704='B',C705='B',"
                strSQL &= " C706='B',C707='B',C708='B',C709='B',C710='B',C711='B',"
                strSQL &= " C712='B',C713='B',C714='B',C715='B',"
                strSQL &= " C716='',C717='',C718='',C719='',C720='',C721='',"
                strSQL &= " C722='',C723='',C724='',"
                strSQL &= " C725=0,C726=0,C727=0,C728=0,C729=0,C730=0"
                sb.AppendLine(strSQL)
            Case Else
                sb.Clear()
                ' The same 31 columns as the MSSQL branch, using the char, varchar and double
                ' types.
                sb.AppendLine("alter table TBA001 add C700 char(1) Null")
                sb.AppendLine("alter table TBA001 add C701 char(1) Null")
                sb.AppendLine("alter table TBA001 add C702 char(1) Null")
                sb.AppendLine("alter table TBA001 add C703 char(1) Null")
                sb.AppendLine("alter table TBA001 add C704 char(1) Null")
                sb.AppendLine("alter table TBA001 add C705 char(1) Null")
                sb.AppendLine("alter table TBA001 add C706 char(1) Null")
                sb.AppendLine("alter table TBA001 add C707 char(1) Null")
                sb.AppendLine("alter table TBA001 add C708 char(1) Null")
                sb.AppendLine("alter table TBA001 add C709 char(1) Null")
                sb.AppendLine("alter table TBA001 add C710 char(1) Null")
                sb.AppendLine("alter table TBA001 add C711 char(1) Null")
                sb.AppendLine("alter table TBA001 add C712 char(1) Null")
                sb.AppendLine("alter table TBA001 add C713 char(1) Null")
                sb.AppendLine("alter table TBA001 add C714 char(1) Null")
                sb.AppendLine("alter table TBA001 add C715 char(1) Null")
                sb.AppendLine("alter table TBA001 add C716 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C717 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C718 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C719 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C720 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C721 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C722 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C723 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C724 varchar(255) Null")
                sb.AppendLine("alter table TBA001 add C725 double Null")
                sb.AppendLine("alter table TBA001 add C726 double Null")
                sb.AppendLine("alter table TBA001 add C727 double Null")
                sb.AppendLine("alter table TBA001 add C728 double Null")
                sb.AppendLine("alter table TBA001 add C729 double Null")
                sb.AppendLine("alter table TBA001 add C730 double Null")
                sb.AppendLine(" Update TBA001 Set C700='B'")
                strSQL = " Update TBA001 Set"
                strSQL &= " C700='B',C701='B',C702='B',C703='B',C704='B',C705='B',"
                strSQL &= " C706='B',C707='B',C708='B',C709='B',C710='B',C711='B',"
                strSQL &= " C712='B',C713='B',C714='B',C715='B',"
                strSQL &= " C716='',C717='',C718='',C719='',C720='',C721='',"
                strSQL &= " C722='',C723='',C724='',"
                strSQL &= " C725=0,C726=0,C727=0,C728=0,C729=0,C730=0"
                sb.AppendLine(strSQL)
        End Select
        ' The same split-and-execute pipeline as in Update10174. The trailing line-feed piece is
        ' skipped, and the statements run strictly in the order they were appended.
        Dim strbys() As String
        strbys = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(strbys) - 1
            DB.objCmd.CommandText = strbys(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' The schema number is written only after all the step's statements have succeeded.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds column C03 to T028 and blanks it on every row. It then drops T020 and recreates it with
    ''' 25 columns keyed on C01, and finally stamps bycNo.
    ''' </summary>
    Private Sub Update10176(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim strSQL As String
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' C03 is added as a nullable five-character column and then set to an empty string
                ' on all existing rows by the next statement.
                sb.AppendLine("alter table T028 add C03 nchar(5) Null")
                sb.AppendLine("Update T028 Set C03=''")
                ' Dropping T020 discards all of its rows, and the table is recreated empty. If
                ' T020 does not exist, the DROP throws, so the CREATE and the schema stamp never
                ' run.
                sb.AppendLine("Drop Table T020")
                ' C01 and C12 are the only columns declared without Null. C01 is also the primary
                ' key.
                strSQL = " Create Table T020"
                strSQL &= " (C01 int,"
                strSQL &= " C02 nvarchar (50) Null,"
                strSQL &= " C03 nvarchar (50) Null,"
                strSQL &= " C04 int Null,"
                strSQL &= " C05 int Null,"
                strSQL &= " C06 nchar (1) Null,"
                strSQL &= " C07 int Null,"
                ' C08 holds up to 1000 characters here. The other branch declares the same column
                ' as note.
                strSQL &= " C08 nvarchar (1000) Null,"
                strSQL &= " C09 nchar (1) Null,"
                strSQL &= " C10 nvarchar (50) Null,"
                strSQL &= " C11 nchar (12) Null,"
                strSQL &= " C12 int,"
                strSQL &= " C13 int Null,"
                strSQL &= " C14 nvarchar (255) Null,"
                strSQL &= " C15 nvarchar (255) Null,"
                strSQL &= " C16 nvarchar (255) Null,"
                strSQL &= " C17 nvarchar (255) Null,"
                strSQL &= " C18 nchar (1) Null,"
                strSQL &= " C19 nchar (1) Null,"
                strSQL &= " C20 nchar (1) Null,"
                strSQL &= " C21 nchar (1) Null,"
                strSQL &= " C22 int Null,"
                strSQL &= " C23 int Null,"
                strSQL &= " C24 int Null,"
                strSQL &= " C25 int Null,"
                strSQL &= " PRIMARY KEY  (C01))"
                sb.AppendLine(strSQL)
            Case Else
                sb.Clear()
                sb.AppendLine("alter table T028 add C03 char(5) Null")
                sb.AppendLine("Update T028 Set C03=''")
                sb.AppendLine("Drop Table T020")
                ' Same layout as the MSSQL branch, using char and varchar. C08 uses the note type
                ' instead of a sized text type.
                strSQL = " Create Table T020"
                strSQL &= " (C01 int,"
                strSQL &= " C02 varchar (50) Null,"
                strSQL &= " C03 varchar (50) Null,"
                strSQL &= " C04 int Null,"
                strSQL &= " C05 int Null,"
                strSQL &= " C06 char (1) Null,"
                strSQL &= " C07 int Null,"
                ' note is the long-text type of this engine, taking the place of nvarchar(1000) in
                ' the MSSQL branch.
                strSQL &= " C08 note Null,"
                strSQL &= " C09 char (1) Null,"
                strSQL &= " C10 varchar (50) Null,"
                strSQL &= " C11 char (12) Null,"
                strSQL &= " C12 int,"
                strSQL &= " C13 int Null,"
                strSQL &= " C14 varchar (255) Null,"
                strSQL &= " C15 varchar (255) Null,"
                strSQL &= " C16 varchar (255) Null,"
                strSQL &= " C17 varchar (255) Null,"
                strSQL &= " C18 char (1) Null,"
                strSQL &= " C19 char (1) Null,"
                strSQL &= " C20 char (1) Null,"
                strSQL &= " C21 char (1) Null,"
                strSQL &= " C22 int Null,"
                strSQL &= " C23 int Null,"
                strSQL &= " C24 int Null,"
                strSQL &= " C25 int Null,"
                strSQL &= " PRIMARY KEY  (C01))"
                sb.AppendLine(strSQL)
        End Select
        Dim strbys() As String
        strbys = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(strbys) - 1
            DB.objCmd.CommandText = strbys(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds six columns to TBA106 and 21 one-character columns, C143 to C163, to TBA001WH, and
    ''' fills them with starting values. It then stamps bycNo. It needs TBA001WH to exist already,
    ''' which is the case only after Update10174 has run.
    ''' </summary>
    Private Sub Update10177(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim strSQL As String
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' The new TBA106 columns are three flags, two text fields and one decimal(16,2)
                ' amount. The other branch types the amount as double.
                sb.AppendLine("alter table TBA106 add C07 nchar(1) Null")
                sb.AppendLine("alter table TBA106 add C08 nchar(1) Null")
                sb.AppendLine("alter table TBA106 add C09 nchar(1) Null")
                sb.AppendLine("alter table TBA106 add C10 nvarchar(255) Null")
                sb.AppendLine("alter table TBA106 add C11 nvarchar(255) Null")
                sb.AppendLine("alter table TBA106 add C12 decimal(16,2) Null")
                ' Starting values for the new TBA106 columns: 'N' for the flags, an empty string
                ' for the text fields and 0 for the amount. It runs after the ALTERs because the
                ' columns must exist before they can be assigned.
                sb.AppendLine("Update TBA106 Set C07='N',C08='N',C09='N',C10='',C11='',C12=0")
                ' These ALTERs target the table that Update10174 created and filled. If that step
                ' has not run, the first of them throws.
                sb.AppendLine("alter table TBA001WH add C143 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C144 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C145 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C146 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C147 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C148 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C149 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C150 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C151 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C152 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C153 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C154 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C155 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C156 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C157 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C158 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C159 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C160 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C161 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C162 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C163 nchar(1) Null")
                ' Every new TBA001WH flag is set to 'B' on all existing rows, matching the value
                ' Update10175 gives the new flag columns of TBA001.
                strSQL = "Update TBA001WH Set C143='B',C144='B',C145='B',C146='B',C147='B',"
                strSQL &= " C148='B',C149='B',C150='B',C151='B',C152='B',"
                strSQL &= " C153='B',C154='B',C155='B',C156='B',C157='B',"
                strSQL &= " C158='B',C159='B',C160='B',C161='B',C162='B',C163='B'"
                sb.AppendLine(strSQL)
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA106 add C07 char(1) Null")
                sb.AppendLine("alter table TBA106 add C08 char(1) Null")
                sb.AppendLine("alter table TBA106 add C09 char(1) Null")
                sb.AppendLine("alter table TBA106 add C10 varchar(255) Null")
                sb.AppendLine("alter table TBA106 add C11 varchar(255) Null")
                ' The amount column is double here, matching the numeric columns of the other
                ' steps on this engine.
                sb.AppendLine("alter table TBA106 add C12 double Null")
                sb.AppendLine("Update TBA106 Set C07='N',C08='N',C09='N',C10='',C11='',C12=0")
                sb.AppendLine("alter table TBA001WH add C143 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C144 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C145 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C146 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C147 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C148 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C149 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C150 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C151 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C152 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C153 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C154 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C155 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C156 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C157 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C158 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C159 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C160 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C161 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C162 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C163 char(1) Null")
                ' Same backfill as the MSSQL branch. All 21 flags are set to 'B' in a single
                ' UPDATE.
                strSQL = "Update TBA001WH Set C143='B',C144='B',C145='B',C146='B',C147='B',"
                strSQL &= " C148='B',C149='B',C150='B',C151='B',C152='B',"
                strSQL &= " C153='B',C154='B',C155='B',C156='B',C157='B',"
                strSQL &= " C158='B',C159='B',C160='B',C161='B',C162='B',C163='B'"
                sb.AppendLine(strSQL)
        End Select
        Dim strbys() As String
        ' The split and the loop bound work as in Update10174. The last piece holds only a line
        ' feed and is skipped.
        strbys = sb.ToString.Split(Chr(13))
        For i As Integer = 0 To UBound(strbys) - 1
            DB.objCmd.CommandText = strbys(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' Stamps bycNo on every row of TBA021, but only after all of the step's statements have
        ' run without error.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' Updates the in-memory schema number so it matches the stored one.
        PcnMinDBNo = bycNo
    End Sub
End Module
