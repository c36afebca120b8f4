' Applies numbered database upgrade steps, one private method per step, each working through the
' command and adapter held by DB. Every step writes its number into the status label on
' frmLogImage, builds SQL text in the module-level StringBuilder sb, and picks a dialect by
' PubDBType. It then runs the statements, writes bycNo into C06 of every TBA021 row and copies it
' into PcnMinDBNo. The steps share sb: most append to it without clearing it first, so they rely
' on the step before having left it empty, which each step does by clearing it as its last action.
' Statements are usually run one at a time by splitting sb on carriage returns, so later
' statements run after earlier schema changes have completed.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Management
Imports System.Text
Imports System.IO.Compression
Imports System.Data

Partial Module fun_Update

    ''' <summary>
    ''' Reclassifies TBB012 rows from C10 'R' to 'U' when at least one matching TBB013 line has C02
    ''' text containing 銷售退回. Only the MSSQL and ACCESS values of PubDBType are handled; any other
    ''' value skips straight to the version stamp at the end.
    ''' </summary>
    Private Sub Update10199(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' Refresh forces an immediate repaint, so the step number is visible before the statements
        ' below run.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim strArray() As String
        Dim mySql As String

        Dim mydt As New DataTable
        Select Case PubDBType
            Case "MSSQL"
                ' Clearing here, which the schema steps do not do, guarantees the update batch
                ' starts empty even if sb held leftover text.
                sb.Clear()
                ' GROUP BY collapses the many TBB013 lines of one A01/A02 pair into one row, so
                ' each TBB012 row gets a single Update. LIKE with a trailing % matches C02 values
                ' that begin with the phrase.
                mySql = " Select a.A01,a.A02 from TBB013 a "
                mySql = mySql + " inner join TBB012 b on a.A01=b.A01 and a.A02=b.A02"
                mySql = mySql + " where b.C10='R' "
                mySql = mySql + " and a.C02 like '銷售退回%'"
                mySql = mySql + " Group by a.A01,a.A02"
                DB.objCmd.CommandText = mySql
                DB.objAdapt.SelectCommand = DB.objCmd
                ' The adapter uses DB.objCmd, the same command object that is later reassigned for
                ' the updates, so the fill has to finish before CommandText changes.
                DB.objAdapt.Fill(mydt)
                ' Builds one Update per pair, keyed on both A01 and A02, with the values passed
                ' through SqlInsert before being embedded. If no rows matched, sb stays empty.
                For I As Integer = 0 To mydt.Rows.Count - 1
                    mySql = "Update TBB012 Set "
                    mySql = mySql & String.Format(" C10={0}", SqlInsert("U", False))
                    mySql = mySql & String.Format(" where A01={0}", SqlInsert(mydt.Rows(I)("A01"), False))
                    mySql = mySql & String.Format(" and A02={0}", SqlInsert(mydt.Rows(I)("A02"), False))
                    sb.AppendLine(mySql)
                Next
                ' Reset removes the columns as well as the rows, so mydt is left as a blank table.
                mydt.Clear()
                mydt.Reset()

                ' SQL Server accepts the newline-separated updates as one batch, so they go in a
                ' single call. The guard skips the call when no pair matched, which would
                ' otherwise send an empty command.
                If sb.Length > 0 Then
                    DB.objCmd.CommandText = sb.ToString
                    DB.objCmd.ExecuteNonQuery()
                End If
            ' Access runs one statement per command, so the same updates are built here and then
            ' executed one by one.
            Case "ACCESS"
                sb.Clear()
                mySql = " Select a.A01,a.A02 from TBB013 a "
                mySql = mySql + " inner join TBB012 b on a.A01=b.A01 and a.A02=b.A02"
                mySql = mySql + " where b.C10='R' "
                ' InStr with compare mode 0 on lowercased text stands in for LIKE. It is true when
                ' the phrase occurs anywhere in C02, not only at the start as in the MSSQL branch.
                mySql = mySql + " and InStr(1,LCase(a.C02),LCase('銷售退回'),0) <>0 "
                mySql = mySql + " Group by a.A01,a.A02"
                DB.objCmd.CommandText = mySql
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(mydt)
                For I As Integer = 0 To mydt.Rows.Count - 1
                    mySql = "Update TBB012 Set "
                    mySql = mySql & String.Format(" C10={0}", SqlInsert("U", False))
                    mySql = mySql & String.Format(" where A01={0}", SqlInsert(mydt.Rows(I)("A01"), False))
                    mySql = mySql & String.Format(" and A02={0}", SqlInsert(mydt.Rows(I)("A02"), False))
                    sb.AppendLine(mySql)
                Next
                mydt.Clear()
                mydt.Reset()

                ' AppendLine ends each statement with CR LF, so splitting on CR leaves a final
                ' element holding only LF. For example, A CR LF B CR LF splits into A, LF B and
                ' LF. UBound is 2, so the loop runs for I = 0 and 1 and skips the stray LF, and
                ' the leading LF on B is only whitespace to the SQL parser. An empty sb splits
                ' into one empty element, UBound is 0, and the loop does not run.
                strArray = sb.ToString().Split(Chr(13))
                For I As Integer = 0 To UBound(strArray) - 1
                    DB.objCmd.CommandText = strArray(I)
                    DB.objCmd.ExecuteNonQuery()
                Next
        End Select

        ' The version stamp runs only after every statement above has completed. An exception from
        ' ExecuteNonQuery leaves C06 and PcnMinDBNo at the previous step. With no WHERE clause,
        ' every TBA021 row gets the number, and any quote in bycNo is doubled so the literal stays
        ' intact.
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' Keeps the in-memory record of the reached step in line with what was just written to
        ' TBA021.
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds C24 to TBB010L and C17 to TBB011L, then creates TBB011LGR keyed on A01, A02 and A03.
    ''' Unlike Update10199, this step appends without clearing sb first.
    ''' </summary>
    Private Sub Update10200(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim mySql As String
        Dim strArray() As String

        ' MSSQL gets Unicode nchar/nvarchar and decimal(16,2). Every other PubDBType value, ACCESS
        ' included, gets char/varchar and double for the same columns.
        Select Case PubDBType
            Case "MSSQL"
                ' Existing rows hold NULL in a newly added nullable column, so the Update that
                ' follows each ALTER sets them to an empty string.
                sb.AppendLine("alter table TBB010L add C24 nchar(12) Null")
                sb.AppendLine("Update TBB010L Set C24=''")
                sb.AppendLine("alter table TBB011L add C17 nchar(12) Null")
                sb.AppendLine("Update TBB011L Set C17=''")
                ' The composite primary key means each A01/A02 pair can hold many rows, told apart
                ' by the integer A03.
                mySql = " Create Table TBB011LGR"
                mySql = mySql & " (A01 nchar (12),"
                mySql = mySql & " A02 nchar (5),"
                mySql = mySql & " A03 int,"
                mySql = mySql & " C01 nchar (15) Null,"
                mySql = mySql & " C02 decimal (16,2) Null,"
                mySql = mySql & " C03 decimal (16,2) Null,"
                mySql = mySql & " C04 decimal (16,2) Null,"
                mySql = mySql & " C05 nchar (12) Null,"
                mySql = mySql & " C06 decimal (16,2) Null,"
                mySql = mySql & " C07 nchar (20) Null,"
                mySql = mySql & " C08 nchar (1) Null,"
                mySql = mySql & " C10 nchar (3) Null,"
                mySql = mySql & " C11 nvarchar (100) Null,"
                mySql = mySql & " C12 nvarchar (100) Null,"
                mySql = mySql & " C13 nvarchar (100) Null,"
                mySql = mySql & " C14 decimal (16,2) Null,"
                mySql = mySql & " C15 decimal (16,2) Null,"
                mySql = mySql & " C16 decimal (16,2) Null,"
                mySql = mySql & " C17 nchar (12) Null,"
                mySql = mySql & " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(mySql)
            Case Else
                sb.AppendLine("alter table TBB010L add C24 char(12) Null")
                sb.AppendLine("Update TBB010L Set C24=''")
                sb.AppendLine("alter table TBB011L add C17 char(12) Null")
                sb.AppendLine("Update TBB011L Set C17=''")
                mySql = " Create Table TBB011LGR"
                mySql = mySql & " (A01 char (12),"
                mySql = mySql & " A02 char (5),"
                mySql = mySql & " A03 int,"
                mySql = mySql & " C01 char (15) Null,"
                mySql = mySql & " C02 double Null,"
                mySql = mySql & " C03 double Null,"
                mySql = mySql & " C04 double Null,"
                mySql = mySql & " C05 char (12) Null,"
                mySql = mySql & " C06 double Null,"
                mySql = mySql & " C07 char (20) Null,"
                mySql = mySql & " C08 char (1) Null,"
                mySql = mySql & " C10 char (3) Null,"
                mySql = mySql & " C11 varchar (100) Null,"
                mySql = mySql & " C12 varchar (100) Null,"
                mySql = mySql & " C13 varchar (100) Null,"
                mySql = mySql & " C14 double Null,"
                mySql = mySql & " C15 double Null,"
                mySql = mySql & " C16 double Null,"
                mySql = mySql & " C17 char (12) Null,"
                mySql = mySql & " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(mySql)
        End Select

        ' Even on MSSQL the statements run one per call, so each Update executes after the ALTER
        ' that adds its column has finished. The split and the loop bound work as described in
        ' Update10199.
        strArray = sb.ToString().Split(Chr(13))
        For I As Integer = 0 To UBound(strArray) - 1
            DB.objCmd.CommandText = strArray(I)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        ' The stamp follows the same pattern as in every step: the doubled quotes, every TBA021
        ' row updated, and only after the schema changes succeed.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Makes the same changes as Update10200, applied to TBB010 and TBB011, and creates a new
    ''' TBB011GR with the same layout.
    ''' </summary>
    Private Sub Update10201(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim mySql As String
        Dim strArray() As String

        Select Case PubDBType
            Case "MSSQL"
                ' The ALTER and Update pairs must stay in this order: setting C24 before its
                ' column exists would fail and stop the loop.
                sb.AppendLine("alter table TBB010 add C24 nchar(12) Null")
                sb.AppendLine("Update TBB010 Set C24=''")
                sb.AppendLine("alter table TBB011 add C17 nchar(12) Null")
                sb.AppendLine("Update TBB011 Set C17=''")
                mySql = " Create Table TBB011GR"
                mySql = mySql & " (A01 nchar (12),"
                mySql = mySql & " A02 nchar (5),"
                mySql = mySql & " A03 int,"
                mySql = mySql & " C01 nchar (15) Null,"
                mySql = mySql & " C02 decimal (16,2) Null,"
                mySql = mySql & " C03 decimal (16,2) Null,"
                mySql = mySql & " C04 decimal (16,2) Null,"
                mySql = mySql & " C05 nchar (12) Null,"
                mySql = mySql & " C06 decimal (16,2) Null,"
                mySql = mySql & " C07 nchar (20) Null,"
                mySql = mySql & " C08 nchar (1) Null,"
                mySql = mySql & " C10 nchar (3) Null,"
                mySql = mySql & " C11 nvarchar (100) Null,"
                mySql = mySql & " C12 nvarchar (100) Null,"
                mySql = mySql & " C13 nvarchar (100) Null,"
                mySql = mySql & " C14 decimal (16,2) Null,"
                mySql = mySql & " C15 decimal (16,2) Null,"
                mySql = mySql & " C16 decimal (16,2) Null,"
                mySql = mySql & " C17 nchar (12) Null,"
                mySql = mySql & " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(mySql)
            Case Else
                sb.AppendLine("alter table TBB010 add C24 char(12) Null")
                sb.AppendLine("Update TBB010 Set C24=''")
                sb.AppendLine("alter table TBB011 add C17 char(12) Null")
                sb.AppendLine("Update TBB011 Set C17=''")
                mySql = " Create Table TBB011GR"
                mySql = mySql & " (A01 char (12),"
                mySql = mySql & " A02 char (5),"
                mySql = mySql & " A03 int,"
                mySql = mySql & " C01 char (15) Null,"
                mySql = mySql & " C02 double Null,"
                mySql = mySql & " C03 double Null,"
                mySql = mySql & " C04 double Null,"
                mySql = mySql & " C05 char (12) Null,"
                mySql = mySql & " C06 double Null,"
                mySql = mySql & " C07 char (20) Null,"
                mySql = mySql & " C08 char (1) Null,"
                mySql = mySql & " C10 char (3) Null,"
                mySql = mySql & " C11 varchar (100) Null,"
                mySql = mySql & " C12 varchar (100) Null,"
                mySql = mySql & " C13 varchar (100) Null,"
                mySql = mySql & " C14 double Null,"
                mySql = mySql & " C15 double Null,"
                mySql = mySql & " C16 double Null,"
                mySql = mySql & " C17 char (12) Null,"
                mySql = mySql & " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(mySql)
        End Select


        strArray = sb.ToString().Split(Chr(13))
        For I As Integer = 0 To UBound(strArray) - 1
            DB.objCmd.CommandText = strArray(I)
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
    ''' Follows the pattern of Update10200 for TBB010T and TBB011T, also adds C17 to TBB011R, then
    ''' creates TBB011RGR.
    ''' </summary>
    Private Sub Update10202(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim mySql As String
        Dim strArray() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("alter table TBB010T add C24 nchar(12) Null")
                sb.AppendLine("Update TBB010T Set C24=''")
                sb.AppendLine("alter table TBB011T add C17 nchar(12) Null")
                sb.AppendLine("Update TBB011T Set C17=''")
                ' TBB011R gets only C17 here. None of the statements in this step add C24 to a
                ' TBB010R table.
                sb.AppendLine("alter table TBB011R add C17 nchar(12) Null")
                sb.AppendLine("Update TBB011R Set C17=''")
                mySql = " Create Table TBB011RGR"
                mySql = mySql & " (A01 nchar (12),"
                mySql = mySql & " A02 nchar (5),"
                mySql = mySql & " A03 int,"
                mySql = mySql & " C01 nchar (15) Null,"
                mySql = mySql & " C02 decimal (16,2) Null,"
                mySql = mySql & " C03 decimal (16,2) Null,"
                mySql = mySql & " C04 decimal (16,2) Null,"
                mySql = mySql & " C05 nchar (12) Null,"
                mySql = mySql & " C06 decimal (16,2) Null,"
                mySql = mySql & " C07 nchar (20) Null,"
                mySql = mySql & " C08 nchar (1) Null,"
                mySql = mySql & " C10 nchar (3) Null,"
                mySql = mySql & " C11 nvarchar (100) Null,"
                mySql = mySql & " C12 nvarchar (100) Null,"
                mySql = mySql & " C13 nvarchar (100) Null,"
                mySql = mySql & " C14 decimal (16,2) Null,"
                mySql = mySql & " C15 decimal (16,2) Null,"
                mySql = mySql & " C16 decimal (16,2) Null,"
                mySql = mySql & " C17 nchar (12) Null,"
                mySql = mySql & " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(mySql)
            Case Else
                sb.AppendLine("alter table TBB010T add C24 char(12) Null")
                sb.AppendLine("Update TBB010T Set C24=''")
                sb.AppendLine("alter table TBB011T add C17 char(12) Null")
                sb.AppendLine("Update TBB011T Set C17=''")
                sb.AppendLine("alter table TBB011R add C17 char(12) Null")
                sb.AppendLine("Update TBB011R Set C17=''")
                mySql = " Create Table TBB011RGR"
                mySql = mySql & " (A01 char (12),"
                mySql = mySql & " A02 char (5),"
                mySql = mySql & " A03 int,"
                mySql = mySql & " C01 char (15) Null,"
                mySql = mySql & " C02 double Null,"
                mySql = mySql & " C03 double Null,"
                mySql = mySql & " C04 double Null,"
                mySql = mySql & " C05 char (12) Null,"
                mySql = mySql & " C06 double Null,"
                mySql = mySql & " C07 char (20) Null,"
                mySql = mySql & " C08 char (1) Null,"
                mySql = mySql & " C10 char (3) Null,"
                mySql = mySql & " C11 varchar (100) Null,"
                mySql = mySql & " C12 varchar (100) Null,"
                mySql = mySql & " C13 varchar (100) Null,"
                mySql = mySql & " C14 double Null,"
                mySql = mySql & " C15 double Null,"
                mySql = mySql & " C16 double Null,"
                mySql = mySql & " C17 char (12) Null,"
                mySql = mySql & " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(mySql)
        End Select

        strArray = sb.ToString().Split(Chr(13))
        For I As Integer = 0 To UBound(strArray) - 1
            DB.objCmd.CommandText = strArray(I)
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
    ''' Fills an empty string into C24 and C17 wherever they are still NULL, in the five tables
    ''' altered by Update10201 and Update10202. The is null filter leaves values that are already
    ''' set untouched. Both branches send identical text.
    ''' </summary>
    Private Sub Update10204(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim strArray() As String

        Select Case PubDBType
            Case "MSSQL"
                ' Running this twice is harmless, because a second pass finds no NULL rows left to
                ' change.
                sb.AppendLine("Update TBB010 Set C24='' where C24 is null")
                sb.AppendLine("Update TBB011 Set C17='' where C17 is null")
                sb.AppendLine("Update TBB010T Set C24='' where C24 is null")
                sb.AppendLine("Update TBB011T Set C17='' where C17 is null")
                sb.AppendLine("Update TBB011R Set C17='' where C17 is null")
            Case Else
                sb.AppendLine("Update TBB010 Set C24='' where C24 is null")
                sb.AppendLine("Update TBB011 Set C17='' where C17 is null")
                sb.AppendLine("Update TBB010T Set C24='' where C24 is null")
                sb.AppendLine("Update TBB011T Set C17='' where C17 is null")
                sb.AppendLine("Update TBB011R Set C17='' where C17 is null")
        End Select

        strArray = sb.ToString().Split(Chr(13))
        For I As Integer = 0 To UBound(strArray) - 1
            DB.objCmd.CommandText = strArray(I)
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
    ''' Repeats the Update10199 reclassification with the phrase 銷貨退回 in place of 銷售退回. Rows already
    ''' moved to 'U' no longer satisfy b.C10='R', so a pair matched by both phrases is updated only
    ''' once across the two steps.
    ''' </summary>
    Private Sub Update10206(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim strArray() As String
        Dim mySql As String

        Dim mydt As New DataTable
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                mySql = " Select a.A01,a.A02 from TBB013 a "
                mySql = mySql + " inner join TBB012 b on a.A01=b.A01 and a.A02=b.A02"
                mySql = mySql + " where b.C10='R' "
                ' Same prefix match as in Update10199; only the quoted phrase differs.
                mySql = mySql + " and a.C02 like '銷貨退回%'"
                mySql = mySql + " Group by a.A01,a.A02"
                DB.objCmd.CommandText = mySql
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(mydt)
                For I As Integer = 0 To mydt.Rows.Count - 1
                    mySql = "Update TBB012 Set "
                    mySql = mySql & String.Format(" C10={0}", SqlInsert("U", False))
                    mySql = mySql & String.Format(" where A01={0}", SqlInsert(mydt.Rows(I)("A01"), False))
                    mySql = mySql & String.Format(" and A02={0}", SqlInsert(mydt.Rows(I)("A02"), False))
                    sb.AppendLine(mySql)
                Next
                mydt.Clear()
                mydt.Reset()

                If sb.Length > 0 Then
                    DB.objCmd.CommandText = sb.ToString
                    DB.objCmd.ExecuteNonQuery()
                End If
            Case "ACCESS"
                sb.Clear()
                mySql = " Select a.A01,a.A02 from TBB013 a "
                mySql = mySql + " inner join TBB012 b on a.A01=b.A01 and a.A02=b.A02"
                mySql = mySql + " where b.C10='R' "
                ' Matches the phrase anywhere in C02, as in the Access branch of Update10199.
                mySql = mySql + " and InStr(1,LCase(a.C02),LCase('銷貨退回'),0) <>0 "
                mySql = mySql + " Group by a.A01,a.A02"
                DB.objCmd.CommandText = mySql
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(mydt)
                For I As Integer = 0 To mydt.Rows.Count - 1
                    mySql = "Update TBB012 Set "
                    mySql = mySql & String.Format(" C10={0}", SqlInsert("U", False))
                    mySql = mySql & String.Format(" where A01={0}", SqlInsert(mydt.Rows(I)("A01"), False))
                    mySql = mySql & String.Format(" and A02={0}", SqlInsert(mydt.Rows(I)("A02"), False))
                    sb.AppendLine(mySql)
                Next
                mydt.Clear()
                mydt.Reset()

                ' An empty sb yields no statements here, so no Update runs when nothing matched.
                strArray = sb.ToString().Split(Chr(13))
                For I As Integer = 0 To UBound(strArray) - 1
                    DB.objCmd.CommandText = strArray(I)
                    DB.objCmd.ExecuteNonQuery()
                Next
        End Select

        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Sets C21 to 'N' on every T020 row, with no filter. Both branches are identical, and the
    ''' split loop runs the single statement once.
    ''' </summary>
    Private Sub Update10207(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim strArray() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("Update T020 set C21='N'")
            Case Else
                sb.AppendLine("Update T020 set C21='N'")
        End Select

        strArray = sb.ToString().Split(Chr(13))
        For I As Integer = 0 To UBound(strArray) - 1
            DB.objCmd.CommandText = strArray(I)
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
    ''' Widens several text columns to 20 characters. TBB144, whose A01 is part of its primary key,
    ''' is rebuilt rather than altered. Its rows are copied into a table named by Ft_TableTemp, the
    ''' original is dropped and recreated with a 20-character A01, the rows are copied back, and the
    ''' copy is dropped.
    ''' </summary>
    Private Sub Update10208(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim mySql As String
        Dim strArray() As String

        Select Case PubDBType
            Case "MSSQL"
                ' Order matters: the copy must exist before the Drop. Because each statement runs
                ' on its own, a failure stops the loop at that statement, and if it stops after
                ' the Drop the rows remain in the temporary table.
                mySql = " select * into " & Ft_TableTemp("TBB144_10208") & " from TBB144 "
                sb.AppendLine(mySql)
                mySql = " Drop Table TBB144"
                sb.AppendLine(mySql)
                ' The recreated key is A01 plus A02. Rows copied back must still be unique on that
                ' pair, or the Insert fails.
                mySql = " Create Table TBB144"
                mySql = mySql & " (A01 nchar (20),"
                mySql = mySql & " A02 nchar (5),"
                mySql = mySql & " C01 nvarchar (16) Null,"
                mySql = mySql & " C02 decimal (16,2) Null,"
                mySql = mySql & " C03 nchar (1) Null,"
                mySql = mySql & " C04 nchar (1) Null,"
                mySql = mySql & " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(mySql)
                ' The column list is explicit, so only these six columns are carried back into the
                ' new TBB144.
                mySql = " Insert into TBB144(A01,A02,C01,C02,C03,C04) "
                mySql = mySql & " select A01,A02,C01,C02,C03,C04 from " & Ft_TableTemp("TBB144_10208")
                sb.AppendLine(mySql)
                ' The temporary name comes from the same Ft_TableTemp call with the same argument
                ' as the copy, so the Drop targets the table just created.
                mySql = " Drop Table " & Ft_TableTemp("TBB144_10208")
                sb.AppendLine(mySql)
                ' These columns take a plain ALTER COLUMN and keep their data, widening in place
                ' to 20 characters.
                sb.AppendLine("ALTER TABLE TBA037 ALTER COLUMN C01 nchar(20) Null")
                sb.AppendLine("ALTER TABLE TBB009 ALTER COLUMN C24 nchar(20) Null")
                sb.AppendLine("ALTER TABLE TBB009L ALTER COLUMN C24 nchar(20) Null")
                sb.AppendLine("ALTER TABLE TBB009T ALTER COLUMN C24 nchar(20) Null")
                sb.AppendLine("ALTER TABLE TBB009R ALTER COLUMN C24 nchar(20) Null")
                sb.AppendLine("ALTER TABLE TBB146 ALTER COLUMN C03 nchar(20) Null")
            ' The same rebuild for every other database type, using char/varchar/double and the
            ' same statement order.
            Case Else
                mySql = " select * into " & Ft_TableTemp("TBB144_10208") & " from TBB144 "
                sb.AppendLine(mySql)
                mySql = " Drop Table TBB144"
                sb.AppendLine(mySql)
                mySql = " Create Table TBB144"
                mySql = mySql & " (A01 char (20),"
                mySql = mySql & " A02 char (5),"
                mySql = mySql & " C01 varchar (16) Null,"
                mySql = mySql & " C02 double Null,"
                mySql = mySql & " C03 char (1) Null,"
                mySql = mySql & " C04 char (1) Null,"
                mySql = mySql & " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(mySql)
                mySql = " Insert into TBB144(A01,A02,C01,C02,C03,C04) "
                mySql = mySql & " select A01,A02,C01,C02,C03,C04 from " & Ft_TableTemp("TBB144_10208")
                sb.AppendLine(mySql)
                mySql = " Drop Table " & Ft_TableTemp("TBB144_10208")
                sb.AppendLine(mySql)
                sb.AppendLine("ALTER TABLE TBA037 ALTER COLUMN C01 char(20) Null")
                sb.AppendLine("ALTER TABLE TBB009 ALTER COLUMN C24 char(20) Null")
                sb.AppendLine("ALTER TABLE TBB009L ALTER COLUMN C24 char(20) Null")
                sb.AppendLine("ALTER TABLE TBB009T ALTER COLUMN C24 char(20) Null")
                sb.AppendLine("ALTER TABLE TBB009R ALTER COLUMN C24 char(20) Null")
                sb.AppendLine("ALTER TABLE TBB146 ALTER COLUMN C03 char(20) Null")
        End Select

        ' All the rebuild and ALTER statements run one per call, so each sees the result of the
        ' statement before it.
        strArray = sb.ToString().Split(Chr(13))
        For I As Integer = 0 To UBound(strArray) - 1
            DB.objCmd.CommandText = strArray(I)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        ' The step number is recorded only after TBB144 has been rebuilt and every column widened.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

End Module
