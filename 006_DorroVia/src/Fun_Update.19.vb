' Holds the schema upgrade steps for a run of database versions, one private Sub per version. Each
' step puts a progress message on frmLogImage and picks its SQL by PubDBType. "MSSQL" gets
' nchar/nvarchar/decimal; any other value gets char/varchar/double and its own joined-UPDATE form.
' The statements are collected line by line in the shared builder sb, then split and run one by
' one through DB.objCmd. Only after the whole batch has run does the step write bycNo into
' TBA021.C06 and copy it to PcnMinDBNo, so the stored and in-memory versions advance together.
Imports EZTSlogic.ClassDB
Imports EZRpWork.tool
Imports System.Text
Imports Ionic.Zip
Imports System.Data.SqlClient

Partial Module fun_Update

#Region "10221版更新"
    ''' <summary>
    ''' Adds C06 and C07 to TBB107, creates TBB109 and the two-part-keyed TBB110, and raises
    ''' TBB009.c48 from 0 to 1; bycNo is the version written once all of that has run.
    ''' </summary>
    Private Sub Update10221(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' The label names the version being applied, so someone watching a long chain of steps can
        ' tell which one is running.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        ' Refresh repaints the form at once; the SQL below runs on the same thread, so without it
        ' the new text could stay unpainted until the step returns.
        frmLogImage.Refresh()
        '----------------------------------------------------------------------------------
        Dim sSQL As String
        ' Receives the batch cut at its line breaks: one element per statement, plus a trailing
        ' piece after the last break that holds no SQL.
        Dim ArySQL() As String
        '----------------------------------------------------------------------------------
        Select Case PubDBType
            ' Only the exact string "MSSQL" takes this branch; every other PubDBType value falls
            ' through to Case Else.
            Case "MSSQL"

                ' sb is shared by the module, so it is cleared first; leftover text from an
                ' earlier step would otherwise be run a second time here.
                sb.Clear()
                'TBB107
                sb.AppendLine("alter table TBB107 add C06 char(12) Null")
                sb.AppendLine("alter table TBB107 add C07 char(1) Null")
                ' Must come after both ALTERs, since the columns have to exist before they can be
                ' set.
                sb.AppendLine("Update TBB107 set C06='',C07='' ")
                '---------------------------------------------------------------------------
                'TBB109
                sSQL = "  Create Table TBB109" & _
                                 " (A01 nchar (12 )," & _
                                 " C01 nchar (10) Null," & _
                                 " C02 nchar (5) Null," & _
                                 " C03 nchar (5) Null," & _
                                 " C04 nchar (12) Null," & _
                                 " C05 nvarchar (255) Null," & _
                                 " C06 char (12) Null," & _
                                 " C07 char (1) Null," & _
                                 " PRIMARY KEY  (A01))"
                ' TBB109 is keyed on A01 alone; this branch uses Unicode nchar/nvarchar, while the
                ' other branch uses char/varchar of the same lengths.
                sb.AppendLine(sSQL)
                'TBB110
                sSQL = " Create Table TBB110" & _
                              " (A01 nchar (12 )," & _
                              " A02 int," & _
                              " C01 nchar (15) Null," & _
                              " C02 decimal (16,2) Null," & _
                              " C03 nchar (15) Null" & _
                              " PRIMARY KEY  (A01,A02))"
                ' TBB110's key is the pair (A01, A02), so several rows numbered by A02 can share
                ' one A01; C02 is decimal(16,2) here and double in the other branch.
                sb.AppendLine(sSQL)
                '-----------------------------------------
                'TBB009
                sSQL = " update tbb009 set c48=1 where c48=0"
                ' Only rows whose c48 is exactly 0 change; any other value, NULL included, fails
                ' the comparison and is left alone.
                sb.AppendLine(sSQL)
                '-----------------------------------------
            Case Else
                ' Same statements in the same order as the MSSQL branch, differing only in column
                ' types, so both kinds of database end with the same column names.
                sb.Clear()
                'TBB107
                sb.AppendLine("alter table TBB107 add C06 char(12) Null")
                sb.AppendLine("alter table TBB107 add C07 char(1) Null")
                sb.AppendLine("Update TBB107 set C06='',C07='' ")
                '---------------------------------------------------------------------------
                'TBB109 
                sSQL = "  Create Table TBB109" & _
                " (A01 char (12 )," & _
                " C01 char (10) Null," & _
                " C02 char (5) Null," & _
                " C03 char (5) Null," & _
                " C04 char (12) Null," & _
                " C05 varchar (255) Null," & _
                " C06 char (12) Null," & _
                " C07 char (1) Null," & _
                " PRIMARY KEY  (A01))"
                sb.AppendLine(sSQL)
                'TBB110 
                sSQL = " Create Table TBB110" & _
             " (A01 char (12 )," & _
             " A02 int," & _
             " C01 char (15) Null," & _
             " C02 double Null," & _
             " C03 char (15) Null," & _
             " PRIMARY KEY  (A01,A02))"
                ' C02 is double here rather than decimal(16,2), so amounts are stored as binary
                ' floating point instead of exact two-place decimals.
                sb.AppendLine(sSQL)
                '---------------------------------------------------------------------------------------------------------

                'TBB009

                sSQL = " update tbb009 set c48=1 where c48=0"
                sb.AppendLine(sSQL)
        End Select


        ' AppendLine ends every statement with a line break, so each statement must be a single
        ' line; a break inside one would cut it in two. The MSSQL branch appends six statements,
        ' giving seven pieces with UBound 6.
        ArySQL = sb.ToString.Split(vbCrLf)
        ' Stopping at UBound - 1 leaves out the trailing piece, which carries no SQL; with six
        ' statements i runs from 0 to 5.
        For i As Integer = 0 To UBound(ArySQL) - 1

            ' One command object is reused for every statement; only its text is swapped each time
            ' round.
            DB.objCmd.CommandText = ArySQL.GetValue(i)
            ' Statements run strictly in order; if one throws, the rest of the batch and the
            ' version stamp below are never reached, and this code does not undo the ones already
            ' run.
            DB.objCmd.ExecuteNonQuery()

        Next

        sb.Clear()
        ' The UPDATE has no WHERE clause, so every row of TBA021 gets bycNo in C06.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        ' Leaves sb empty for whatever uses the shared builder next.
        sb.Clear()
        ' Set only after the database write above returned, so the in-memory version never runs
        ' ahead of the stored one.
        PcnMinDBNo = bycNo
    End Sub
#End Region

#Region "10222版更新"
    ''' <summary>
    ''' Fills blank TBB009L.C68 values, first from the linked TBB009 row's C01 and then, for rows
    ''' still blank, from the row's own C01.
    ''' </summary>
    Private Sub Update10222(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        '----------------------------------------------------------------------------------
        Dim sSQL As String
        Dim ArySQL() As String
        '----------------------------------------------------------------------------------
        Select Case PubDBType
            Case "MSSQL"

                sb.Clear()
                ''---------------------------------------------------------------------------------------------------------
                'TBB009L 
                sSQL = " update a set a.C68 = b.C01 from TBB009L a,TBB009 b where a.A01 =b.C33 and rtrim(a.C68) = ''"
                sb.AppendLine(sSQL)
                ' Must run after the join update, because it fills only what the join left blank,
                ' such as a TBB009L row whose A01 matches no TBB009.C33. Run first, it would fill
                ' every blank and the join would change nothing.
                sSQL = " update TBB009L set C68 = C01 where rtrim(C68) = ''"
                sb.AppendLine(sSQL)

            Case Else
                sb.Clear()
                ' This engine names the joined tables before SET instead of using a FROM clause,
                ' and uses trim where MSSQL uses rtrim; the rows affected are the same.
                sSQL = " update TBB009L a,TBB009 b set a.C68 = b.C01 where a.A01 =b.C33 and trim(a.C68) = ''"
                sb.AppendLine(sSQL)
                sSQL = " update TBB009L set C68 = C01 where trim(C68) = ''"
                sb.AppendLine(sSQL)
        End Select


        ' Either branch appends two statements, giving three pieces, so i runs from 0 to 1.
        ArySQL = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArySQL) - 1

            DB.objCmd.CommandText = ArySQL.GetValue(i)
            DB.objCmd.ExecuteNonQuery()

        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region

#Region "10223版更新"
    ''' <summary>
    ''' Adds two text columns, C181 and C182, to TBA001WH and retypes TBB009L's existing C68 and C69
    ''' as varchar(10).
    ''' </summary>
    Private Sub Update10223(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        '----------------------------------------------------------------------------------
        Dim ArySQL() As String
        '----------------------------------------------------------------------------------
        Select Case PubDBType
            Case "MSSQL"

                sb.Clear()
                sb.AppendLine("alter table TBA001WH add C181 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C182 nvarchar(255) Null")
                ' Blanks the two new columns on existing rows; it has to come after the ALTERs
                ' that create them.
                sb.AppendLine("Update TBA001WH set C181='',C182=''")
                ' ALTER COLUMN changes an existing column's type, so current values longer than
                ' ten characters would not fit the new definition.
                sb.AppendLine("ALTER TABLE TBB009L ALTER COLUMN C68 varchar(10) Null")
                sb.AppendLine("ALTER TABLE TBB009L ALTER COLUMN C69 varchar(10) Null")
                '----------------------------------------------------------------------------
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA001WH add C181 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C182 varchar(255) Null")
                sb.AppendLine("Update TBA001WH set C181='',C182=''")
                ' The two retyping statements match the MSSQL branch word for word; the branches
                ' differ only in the types of the added columns.
                sb.AppendLine("ALTER TABLE TBB009L ALTER COLUMN C68 varchar(10) Null")
                sb.AppendLine("ALTER TABLE TBB009L ALTER COLUMN C69 varchar(10) Null")
        End Select


        ' Five statements give six pieces, so i runs from 0 to 4.
        ArySQL = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArySQL) - 1

            DB.objCmd.CommandText = ArySQL.GetValue(i)
            DB.objCmd.ExecuteNonQuery()

        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region

#Region "10224版更新"
    ''' <summary>
    ''' Adds 28 columns to TBA001WH: C183 to C195 as 255-character text and C196 to C210 as single
    ''' characters. All of them are then initialised by one UPDATE.
    ''' </summary>
    Private Sub Update10224(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        '----------------------------------------------------------------------------------
        Dim sSQL As String
        Dim ArySQL() As String
        '----------------------------------------------------------------------------------
        Select Case PubDBType
            Case "MSSQL"

                sb.Clear()
                ''--------------------------------------------------------------------------------------------------------
                sb.AppendLine("alter table TBA001WH add C183 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C184 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C185 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C186 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C187 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C188 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C189 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C190 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C191 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C192 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C193 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C194 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C195 nvarchar(255) Null")
                ' C196 through C210 are fifteen one-character columns.
                sb.AppendLine("alter table TBA001WH add C196 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C197 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C198 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C199 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C200 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C201 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C202 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C203 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C204 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C205 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C206 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C207 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C208 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C209 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C210 char(1) Null")

                ' A single statement sets all 28 new columns: the text ones to blanks and each
                ' one-character column to 'B'. The & _ continuations add no line break, so the
                ' split below keeps it whole.
                sSQL = "Update TBA001WH set C183='',C184='',C185='',C186='',C187='',C188='',C189='',C190=''," & _
                "C191='',C192='',C193='',C194='',C195='',C196='B',C197='B',C198='B'," & _
                "C199='B',C200='B',C201='B',C202='B',C203='B',C204='B',C205='B',C206='B'," & _
                "C207='B',C208='B',C209='B',C210='B'"
                ' Appended after all 28 ALTERs, because it names every column they create.
                sb.AppendLine(sSQL)

            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA001WH add C183 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C184 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C185 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C186 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C187 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C188 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C189 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C190 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C191 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C192 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C193 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C194 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C195 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C196 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C197 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C198 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C199 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C200 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C201 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C202 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C203 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C204 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C205 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C206 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C207 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C208 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C209 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C210 char(1) Null")
                ' Must remain the last line appended in this branch too, for the same reason:
                ' every column it sets is created by an ALTER above.
                sSQL = "Update TBA001WH set C183='',C184='',C185='',C186='',C187='',C188='',C189='',C190=''," & _
                "C191='',C192='',C193='',C194='',C195='',C196='B',C197='B',C198='B'," & _
                "C199='B',C200='B',C201='B',C202='B',C203='B',C204='B',C205='B',C206='B'," & _
                "C207='B',C208='B',C209='B',C210='B'"
                sb.AppendLine(sSQL)
        End Select


        ' 29 statements per branch give 30 pieces, so i runs from 0 to 28.
        ArySQL = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArySQL) - 1

            DB.objCmd.CommandText = ArySQL.GetValue(i)
            DB.objCmd.ExecuteNonQuery()

        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region

#Region "10225版更新"
    ''' <summary>
    ''' Adds ten 255-character text columns, C211 through C220, to TBA001WH and blanks them on
    ''' existing rows.
    ''' </summary>
    Private Sub Update10225(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        '----------------------------------------------------------------------------------
        Dim sSQL As String
        Dim ArySQL() As String
        '----------------------------------------------------------------------------------
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ''---------------------------------------------------------------------------------------------------------
                sb.AppendLine("alter table TBA001WH add C211 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C212 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C213 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C214 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C215 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C216 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C217 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C218 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C219 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C220 nvarchar(255) Null")

                ' Built with & _ so it stays one physical line and survives the line-based split
                ' as a single statement.
                sSQL = "Update TBA001WH set C211='',C212='',C213='',C214='',C215='',C216='',C217='',C218=''," & _
                "C219='',C220=''"
                sb.AppendLine(sSQL)
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA001WH add C211 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C212 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C213 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C214 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C215 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C216 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C217 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C218 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C219 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C220 varchar(255) Null")
                sSQL = "Update TBA001WH set C211='',C212='',C213='',C214='',C215='',C216='',C217='',C218=''," & _
                "C219='',C220=''"
                ' Placed after the ten ALTERs in this branch as well; run earlier, it would name
                ' columns that do not exist yet.
                sb.AppendLine(sSQL)
        End Select


        ' Eleven statements give twelve pieces, so i runs from 0 to 10.
        ArySQL = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArySQL) - 1

            DB.objCmd.CommandText = ArySQL.GetValue(i)
            DB.objCmd.ExecuteNonQuery()

        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region

#Region "10228版更新"
    ''' <summary>
    ''' Adds a char(12) C50 to TBB009T, TBB009, TBB009R and TBB009D, blanks it in each table, and
    ''' retypes TBB144.C01 to hold 100 characters.
    ''' </summary>
    Private Sub Update10228(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        '----------------------------------------------------------------------------------
        Dim ArySQL() As String
        '----------------------------------------------------------------------------------
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ''---------------------------------------------------------------------------------------------------------
                sb.AppendLine("alter table TBB009T add C50 char(12) Null")
                sb.AppendLine("alter table TBB009 add C50 char(12) Null")
                sb.AppendLine("alter table TBB009R add C50 char(12) Null")
                sb.AppendLine("alter table TBB009D add C50 char(12) Null")

                sb.AppendLine("Update TBB009T set C50=''")
                sb.AppendLine("Update TBB009  set C50=''")
                sb.AppendLine("Update TBB009R set C50=''")
                sb.AppendLine("Update TBB009D set C50=''")
                ' Unlike the ALTERs above, this changes an existing column instead of adding one;
                ' it comes last, so the C50 work is already done if it throws.
                sb.AppendLine("ALTER TABLE TBB144 ALTER COLUMN C01 nvarchar(100) Null")
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBB009T add C50 char(12) Null")
                sb.AppendLine("alter table TBB009 add C50 char(12) Null")
                sb.AppendLine("alter table TBB009R add C50 char(12) Null")
                sb.AppendLine("alter table TBB009D add C50 char(12) Null")

                sb.AppendLine("Update TBB009T set C50=''")
                sb.AppendLine("Update TBB009  set C50=''")
                sb.AppendLine("Update TBB009R set C50=''")
                sb.AppendLine("Update TBB009D set C50=''")
                ' The branches differ only here, varchar versus nvarchar; the four C50 columns are
                ' char(12) in both.
                sb.AppendLine("ALTER TABLE TBB144 ALTER COLUMN C01 varchar(100) Null")
        End Select


        ' Nine statements give ten pieces, so i runs from 0 to 8.
        ArySQL = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArySQL) - 1

            DB.objCmd.CommandText = ArySQL.GetValue(i)
            DB.objCmd.ExecuteNonQuery()

        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region

#Region "10229版更新"
    ''' <summary>
    ''' Adds three 255-character text columns, C20 to C22, and two one-character columns, C23 and
    ''' C24, to TBA006, then blanks all five.
    ''' </summary>
    Private Sub Update10229(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        '----------------------------------------------------------------------------------
        Dim ArySQL() As String
        '----------------------------------------------------------------------------------
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ''---------------------------------------------------------------------------------------------------------
                sb.AppendLine("alter table TBA006 add C20 nvarchar(255) Null")
                sb.AppendLine("alter table TBA006 add C21 nvarchar(255) Null")
                sb.AppendLine("alter table TBA006 add C22 nvarchar(255) Null")
                sb.AppendLine("alter table TBA006 add C23 char(1) Null")
                sb.AppendLine("alter table TBA006 add C24 char(1) Null")
                ' One UPDATE covers all five new columns; moved above any ALTER, it would name a
                ' column that does not exist yet.
                sb.AppendLine("Update TBA006 set C20='',C21='',C22='',C23='',C24=''")
                '----------------------------------------------------------------------------
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA006 add C20 varchar(255) Null")
                sb.AppendLine("alter table TBA006 add C21 varchar(255) Null")
                sb.AppendLine("alter table TBA006 add C22 varchar(255) Null")
                sb.AppendLine("alter table TBA006 add C23 char(1) Null")
                sb.AppendLine("alter table TBA006 add C24 char(1) Null")
                ' Identical to the MSSQL UPDATE; only the text columns' types differ between the
                ' branches.
                sb.AppendLine("Update TBA006 set C20='',C21='',C22='',C23='',C24=''")
        End Select


        ' Six statements give seven pieces, so i runs from 0 to 5.
        ArySQL = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArySQL) - 1

            DB.objCmd.CommandText = ArySQL.GetValue(i)
            DB.objCmd.ExecuteNonQuery()

        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region

#Region "10230版更新"
    ''' <summary>
    ''' Creates TBB011LGRF and TBB011GRF with identical layouts, each keyed on A01, A02, A03 and A04
    ''' together.
    ''' </summary>
    Private Sub Update10230(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        '----------------------------------------------------------------------------------
        Dim sSQL As String
        Dim ArySQL() As String
        '----------------------------------------------------------------------------------
        Select Case PubDBType
            Case "MSSQL"

                sb.Clear()
                'TBB011LGRF
                sSQL = "Create Table TBB011LGRF" & _
                         " (A01 char(12)," & _
                         " A02 char(5) ," & _
                         " A03 int," & _
                          " A04 int," & _
                         " C01 char(25) Null," & _
                         " C02 varchar(50) Null," & _
                         " PRIMARY KEY (A01,A02,A03,A04))"
                ' With a four-column key, a row is unique only by the full combination: two rows
                ' may share A01 and A02 as long as A03 or A04 differs.
                sb.AppendLine(sSQL)
                'TBB011GRF
                sSQL = "Create Table TBB011GRF" & _
                         " (A01 char(12)," & _
                         " A02 char(5) ," & _
                         " A03 int," & _
                          " A04 int," & _
                         " C01 char(25) Null," & _
                         " C02 varchar(50) Null," & _
                         " PRIMARY KEY (A01,A02,A03,A04))"
                ' Same definition under a second table name; the two CREATE statements run one
                ' after the other in the loop below.
                sb.AppendLine(sSQL)

            ' Both branches send the same DDL here, since these tables use only char, varchar and
            ' int.
            Case Else
                sb.Clear()
                'TBB011LGRF
                sSQL = "Create Table TBB011LGRF" & _
                            " (A01 char(12)," & _
                            " A02 char(5) ," & _
                            " A03 int," & _
                             " A04 int," & _
                            " C01 char(25) Null," & _
                            " C02 varchar(50) Null," & _
                            " PRIMARY KEY (A01,A02,A03,A04))"
                sb.AppendLine(sSQL)
                'TBB011GRF
                sSQL = "Create Table TBB011GRF" & _
                        " (A01 char(12)," & _
                        " A02 char(5) ," & _
                        " A03 int," & _
                         " A04 int," & _
                        " C01 char(25) Null," & _
                        " C02 varchar(50) Null," & _
                        " PRIMARY KEY (A01,A02,A03,A04))"
                sb.AppendLine(sSQL)
        End Select


        ' Two statements give three pieces, so i runs from 0 to 1. A CREATE TABLE for a name that
        ' already exists throws, which stops the step before its version stamp.
        ArySQL = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArySQL) - 1

            DB.objCmd.CommandText = ArySQL.GetValue(i)
            DB.objCmd.ExecuteNonQuery()

        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region

#Region "10231版更新"
    ''' <summary>
    ''' Creates TBC002, keyed on a 17-character A01, and sets TBB006.c14 to '00:00:00' wherever it
    ''' is blank.
    ''' </summary>
    Private Sub Update10231(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        '----------------------------------------------------------------------------------
        Dim sSQL As String
        Dim ArySQL() As String
        '----------------------------------------------------------------------------------
        Select Case PubDBType
            Case "MSSQL"

                sb.Clear()
                'TBC002
                sSQL = "Create Table TBC002" & _
                             " (A01 char(17)," & _
                             " C01 nchar(25) Null," & _
                             " C02 decimal(16,2) Null," & _
                             " C03 decimal(16,2) Null," & _
                             " C04 nvarchar(255) Null," & _
                             " C05 nvarchar(255) Null," & _
                             " C06 char(1) Null," & _
                              " C07 decimal(16,2) Null," & _
                             " PRIMARY KEY (A01))"
                ' TBC002's three amount columns, C02, C03 and C07, are decimal(16,2) on MSSQL and
                ' double in the other branch.
                sb.AppendLine(sSQL)
                'TBB006
                sSQL = " update TBB006 set c14='00:00:00' where rtrim(c14)=''"
                sb.AppendLine(sSQL)
            Case Else
                sb.Clear()
                'TBC002 
                sSQL = "Create Table TBC002" & _
                                " (A01 char(17)," & _
                                " C01 char(25) Null," & _
                                " C02 double Null," & _
                                " C03 double Null," & _
                                " C04 varchar(255) Null," & _
                                " C05 varchar(255) Null," & _
                                " C06 char(1) Null," & _
                                " C07 double Null," & _
                                " PRIMARY KEY (A01))"
                sb.AppendLine(sSQL)
                'TBB006
                sSQL = " update TBB006 set c14='00:00:00' where rtrim(c14)=''"
                ' This branch sends the same update text as MSSQL, rtrim included.
                sb.AppendLine(sSQL)
        End Select


        ' Two statements give three pieces, so i runs from 0 to 1.
        ArySQL = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArySQL) - 1

            DB.objCmd.CommandText = ArySQL.GetValue(i)
            DB.objCmd.ExecuteNonQuery()

        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region

#Region "10236版更新"
    ''' <summary>
    ''' Adds C72 to C77 to TBB009L (four text columns, one one-character column and one numeric
    ''' column) and gives existing rows blanks and a zero.
    ''' </summary>
    Private Sub Update10236(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        '----------------------------------------------------------------------------------
        Dim ArySQL() As String
        '----------------------------------------------------------------------------------
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                '---------------------------------------------------------------------------------------------------------
                sb.AppendLine("alter table TBB009L add C72 nvarchar(255) Null")
                sb.AppendLine("alter table TBB009L add C73 nvarchar(255) Null")
                sb.AppendLine("alter table TBB009L add C74 nvarchar(255) Null")
                sb.AppendLine("alter table TBB009L add C75 nvarchar(255) Null")
                sb.AppendLine("alter table TBB009L add C76 char(1) Null")
                ' C77 is numeric (decimal(16,2) here, double in the other branch), which is why
                ' the UPDATE below sets it to 0 and not to a blank string.
                sb.AppendLine("alter table TBB009L add C77 decimal(16,2) Null")

                ' Appended after all six ALTERs, since it sets every column they add.
                sb.AppendLine("Update TBB009L set C72='',C73='',C74='',C75='',C76='',C77=0")

            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBB009L add C72 varchar(255) Null")
                sb.AppendLine("alter table TBB009L add C73 varchar(255) Null")
                sb.AppendLine("alter table TBB009L add C74 varchar(255) Null")
                sb.AppendLine("alter table TBB009L add C75 varchar(255) Null")
                sb.AppendLine("alter table TBB009L add C76 char(1) Null")
                sb.AppendLine("alter table TBB009L add C77 double Null")

                sb.AppendLine("Update TBB009L set C72='',C73='',C74='',C75='',C76='',C77=0")

        End Select


        ' Seven statements give eight pieces, so i runs from 0 to 6.
        ArySQL = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArySQL) - 1

            DB.objCmd.CommandText = ArySQL.GetValue(i)
            DB.objCmd.ExecuteNonQuery()

        Next

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
#End Region

#Region "10237版更新"
    ''' <summary>
    ''' Adds to TBA151 a one-character C07, a numeric C08 and two 255-character text columns, C09
    ''' and C10, then fills existing rows with blanks and a zero.
    ''' </summary>
    Private Sub Update10237(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        '----------------------------------------------------------------------------------
        Dim ArySQL() As String
        '----------------------------------------------------------------------------------
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                '---------------------------------------------------------------------------------------------------------
                sb.AppendLine("alter table TBA151 add C07 char(1) Null")
                sb.AppendLine("alter table TBA151 add C08 decimal(16,2) Null")
                sb.AppendLine("alter table TBA151 add C09 nvarchar(255) Null")
                sb.AppendLine("alter table TBA151 add C10 nvarchar(255) Null")

                ' C08 gets 0 because it is numeric; C07, C09 and C10 get blank strings.
                sb.AppendLine("Update TBA151 set C07='',C08=0,C09='',C10=''")

            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA151 add C07 char(1) Null")
                ' C08 is double here where MSSQL uses decimal(16,2); the UPDATE below sets the
                ' same 0 under either type.
                sb.AppendLine("alter table TBA151 add C08 double Null")
                sb.AppendLine("alter table TBA151 add C09 varchar(255) Null")
                sb.AppendLine("alter table TBA151 add C10 varchar(255) Null")

                sb.AppendLine("Update TBA151 set C07='',C08=0,C09='',C10=''")

        End Select


        ' Five statements give six pieces, so i runs from 0 to 4.
        ArySQL = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(ArySQL) - 1

            DB.objCmd.CommandText = ArySQL.GetValue(i)
            DB.objCmd.ExecuteNonQuery()

        Next

        sb.Clear()
        ' As in every step, the version stamp is written only after all of this step's statements
        ' have run without throwing.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' Updating PcnMinDBNo last keeps it equal to the value just stored in TBA021.C06.
        PcnMinDBNo = bycNo
    End Sub
#End Region

End Module
