' Runs a series of numbered database upgrade steps, each a private Sub that takes the open DB
' wrapper and a version string bycNo. Every step shows a progress message on frmLogImage and
' branches on PubDBType to send dialect-specific SQL through DB.objCmd or, in some steps,
' AdoConn1. It then writes bycNo into TBA021.C06 and copies it to the shared PcnMinDBNo. Later
' steps depend on earlier ones: Update10649 alters TBA176, which Update10646 creates, and
' Update10650 sets TBA001M columns that Update10649 adds.
Imports System.Data.SqlClient
Imports EZTDLL.SysRun

Partial Module fun_Update2

    ''' <summary>
    ''' Widens or retypes TBB009R.C53 to a 30-character nullable string column, Unicode on MSSQL and
    ''' plain varchar otherwise, then records bycNo as the reached version.
    ''' </summary>
    Private Sub Update10640(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '-------------------------------------------------
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        ' Refresh repaints the form at once, so the progress text ("upgrading bycNo, please wait")
        ' appears before the statements below block the thread.
        frmLogImage.Refresh()
        Dim sbSQL As New System.Text.StringBuilder
        Dim pSQL As String = ""
        '-------------------------------------------------
        '0.必須有的
        sbSQL.Clear()
        ' Only the exact string "MSSQL" takes the first branch; any other value, including an
        ' empty one, falls into Case Else and gets the non-MSSQL column types.
        Select Case PubDBType
            Case Is = "MSSQL"
                pSQL = "ALTER TABLE TBB009R ALTER COLUMN C53 nvarchar(30) null"
                DB.objCmd.CommandText = pSQL
                DB.objCmd.ExecuteNonQuery()
                '-------------------------------------------------
            Case Else
                pSQL = "ALTER TABLE TBB009R ALTER COLUMN C53 varchar(30) Null"
                DB.objCmd.CommandText = pSQL
                DB.objCmd.ExecuteNonQuery()
                '-------------------------------------------------
        End Select
        sbSQL.Clear()
        ' There is no WHERE clause, so every TBA021 row gets C06 = bycNo. This stamp runs after
        ' the schema change, so if any earlier ExecuteNonQuery throws, the Sub exits and C06 keeps
        ' the previous version.
        sbSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sbSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        sbSQL.Clear()
        ' PcnMinDBNo is updated only when the stamp has succeeded, which keeps the in-memory
        ' version equal to what TBA021 records.
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Copies C833 into C864 on TBA001M, then changes TBB014.C33 to nullable char(23), and stamps
    ''' the version.
    ''' </summary>
    Private Sub Update10641(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sbSQL As New System.Text.StringBuilder
        Dim pSQL As String = ""
        '--------------------------------------------------
        sbSQL.Clear()
        Select Case PubDBType
            Case Is = "MSSQL"
                ' The update has no WHERE, so C864 is overwritten on every TBA001M row with that
                ' row's own C833 value.
                pSQL = "update TBA001M set C864=C833"
                DB.objCmd.CommandText = pSQL
                DB.objCmd.ExecuteNonQuery()
                '------------------------------------------
                pSQL = "ALTER TABLE TBB014 ALTER COLUMN C33 char(23) null"
                DB.objCmd.CommandText = pSQL
                DB.objCmd.ExecuteNonQuery()
                '------------------------------------------
            Case Else
                pSQL = "update TBA001M set C864=C833"
                DB.objCmd.CommandText = pSQL
                DB.objCmd.ExecuteNonQuery()
                '------------------------------------------
                pSQL = "ALTER TABLE TBB014 ALTER COLUMN C33 char(23) null"
                DB.objCmd.CommandText = pSQL
                DB.objCmd.ExecuteNonQuery()
                '------------------------------------------
        End Select
        '--------------------------------------------------
        sbSQL.Clear()
        sbSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sbSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        sbSQL.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Makes TBB173.C04 and TBB173.C21 nullable char(20) columns and stamps the version.
    ''' </summary>
    Private Sub Update10644(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '--------------------------------------------------
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sbSQL As New System.Text.StringBuilder
        Dim pSQL As String = ""
        '--------------------------------------------------
        sbSQL.Clear()
        Select Case PubDBType
            Case Is = "MSSQL"
                ' The two columns are altered in separate commands. If C04 succeeds and C21 fails,
                ' C04 stays changed while the version stamp below is skipped.
                pSQL = "ALTER TABLE TBB173 ALTER COLUMN C04 char(20) Null"
                DB.objCmd.CommandText = pSQL
                DB.objCmd.ExecuteNonQuery()
                pSQL = "ALTER TABLE TBB173 ALTER COLUMN C21 char(20) Null"
                DB.objCmd.CommandText = pSQL
                DB.objCmd.ExecuteNonQuery()
            Case Else
                pSQL = "ALTER TABLE TBB173 ALTER COLUMN C04 char(20) Null"
                DB.objCmd.CommandText = pSQL
                DB.objCmd.ExecuteNonQuery()
                pSQL = "ALTER TABLE TBB173 ALTER COLUMN C21 char(20) Null"
                DB.objCmd.CommandText = pSQL
                DB.objCmd.ExecuteNonQuery()
        End Select
        sbSQL.Clear()
        sbSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sbSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        sbSQL.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Sets C06 and C09 to 'Y' on the TBA003 rows picked out by A03 and C04, then stamps the
    ''' version.
    ''' </summary>
    Private Sub Update10645(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '--------------------------------------------------
        '1000：本经字号不可为空
        '--------------------------------------------------
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sbSQL As New System.Text.StringBuilder
        Dim pSQL As String = ""
        '--------------------------------------------------
        '1000：本经字号不可为空
        '-------------------------------------------------
        sbSQL.Clear()
        Select Case PubDBType
            Case Is = "MSSQL"
                ' The two branches send the same statement, so PubDBType does not change the
                ' result of this step. Rows whose C04 is not 'Y' are left as they are.
                pSQL = "update TBA003 set C06='Y',C09='Y' where A03='1000' and C04='Y'"
                DB.objCmd.CommandText = pSQL
                DB.objCmd.ExecuteNonQuery()
                '------------------------------------------
            Case Else
                pSQL = "update TBA003 set C06='Y',C09='Y' where A03='1000' and C04='Y'"
                DB.objCmd.CommandText = pSQL
                DB.objCmd.ExecuteNonQuery()
                '------------------------------------------
        End Select
        '--------------------------------------------------
        sbSQL.Clear()
        sbSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sbSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        sbSQL.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Creates table TBA176 with a composite primary key on (A01, A02) and six nullable data
    ''' columns, then stamps the version.
    ''' </summary>
    Private Sub Update10646(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '--------------------------------------------------
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sbSQL As New System.Text.StringBuilder
        Dim pSQL As String = ""
        '-------------------------------------------------
        sbSQL.Clear()
        Select Case PubDBType
            Case Is = "MSSQL"
                sbSQL.Clear()
                ' There is no existence check before CREATE TABLE. If TBA176 is already there, the
                ' database rejects the statement, the exception leaves this Sub, and C06 is not
                ' advanced.
                pSQL = " Create Table TBA176"
                pSQL &= " (A01 nchar(26),"
                pSQL &= " A02 int ,"
                pSQL &= " C01 nvarchar (50) Null,"
                pSQL &= " C02 decimal (10,4) Null,"
                pSQL &= " C03 char (1) Null,"
                pSQL &= " C04 varchar (30) Null,"
                pSQL &= " C05 varchar (30) Null,"
                pSQL &= " C06 int Null,"
                pSQL &= " PRIMARY KEY  (A01,A02))"
                DB.objCmd.CommandText = pSQL
                DB.objCmd.ExecuteNonQuery()
            Case Else
                sbSQL.Clear()
                pSQL = " Create Table TBA176"
                ' On non-MSSQL databases the key uses char(26) instead of nchar(26), C01 uses
                ' varchar, and C02 becomes double instead of decimal(10,4).
                pSQL &= " (A01 char(26),"
                pSQL &= " A02 int ,"
                pSQL &= " C01 varchar (50) Null,"
                pSQL &= " C02 double Null,"
                pSQL &= " C03 char (1) Null,"
                pSQL &= " C04 varchar (30) Null,"
                pSQL &= " C05 varchar (30) Null,"
                pSQL &= " C06 int Null,"
                pSQL &= " PRIMARY KEY  (A01,A02))"
                DB.objCmd.CommandText = pSQL
                DB.objCmd.ExecuteNonQuery()
        End Select
        sbSQL.Clear()
        sbSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sbSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        sbSQL.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Stamps TBA021.C15 when that column exists, then adds forty columns to TBA001M and four to
    ''' TBA176, fills them with defaults, and stamps the version.
    ''' </summary>
    Private Sub Update10649(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '--------------------------------------------------
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sbSQL As New System.Text.StringBuilder
        Dim pSQL() As String
        Dim pSQL1 As String = ""
        '-------------------------------------------------------------
        Dim DT As New DataTable
        Dim Emsg As String = ""
        pSQL1 = "select * from TBA021 "
        ' Reads all of TBA021 only to inspect its columns. When GetDataTable reports a message
        ' through Emsg, Err.Raise(1) with that description aborts the step before any change is
        ' made.
        DT = DB.GetDataTable(DB, pSQL1, Emsg)
        If Emsg.Trim <> "" Then
            Err.Description = Emsg
            Err.Raise(1)
        End If
        '----------------------
        If DT.Columns.IndexOf("C15") > 0 Then
            ' The value comes from getDayyyyyMMddHHmmssfff, passed through SqlInsert, and is
            ' written to every TBA021 row because there is no WHERE.
            pSQL1 = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff, False))
            DB.objCmd.CommandText = pSQL1
            DB.objCmd.ExecuteNonQuery()
        End If
        ' Clear drops the rows and Reset drops the schema, leaving DT empty once the column check
        ' is done.
        DT.Clear()
        DT.Reset()
        '-------------------------------------------------------------
        sbSQL.Clear()
        Select Case PubDBType
            Case Is = "MSSQL"
                ' C891 to C910 are numeric columns, decimal(16,4) on MSSQL and double otherwise.
                ' C911 to C930 are one-character columns on both dialects.
                sbSQL.AppendLine("ALTER TABLE TBA001M add C891 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C892 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C893 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C894 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C895 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C896 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C897 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C898 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C899 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C900 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C901 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C902 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C903 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C904 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C905 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C906 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C907 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C908 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C909 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C910 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C911 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C912 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C913 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C914 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C915 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C916 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C917 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C918 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C919 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C920 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C921 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C922 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C923 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C924 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C925 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C926 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C927 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C928 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C929 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C930 char (1) ")
                ' The new columns start as NULL on existing rows, so these updates give every row
                ' 0 for the numeric columns and 'B' for the flag columns. They must come after the
                ' ALTERs that add those columns.
                sbSQL.AppendLine("Update TBA001M set C891=0,C892=0,C893=0,C894=0,C895=0,C896=0,C897=0,C898=0,C899=0,C900=0")
                sbSQL.AppendLine("Update TBA001M set C901=0,C902=0,C903=0,C904=0,C905=0,C906=0,C907=0,C908=0,C909=0,C910=0")
                sbSQL.AppendLine("Update TBA001M set C911='B',C912='B',C913='B',C914='B',C915='B',C916='B',C917='B',C918='B',C919='B',C920='B'")
                sbSQL.AppendLine("Update TBA001M set C921='B',C922='B',C923='B',C924='B',C925='B',C926='B',C927='B',C928='B',C929='B',C930='B'")
                ' TBA176 must already exist from Update10646; its four new numeric columns are
                ' zeroed right after they are added.
                sbSQL.AppendLine("ALTER TABLE TBA176 add C07 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA176 add C08 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA176 add C09 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBA176 add C10 decimal (16,4) ")
                sbSQL.AppendLine("Update TBA176 set C07=0,C08=0,C09=0,C10=0")
            Case Else
                sbSQL.AppendLine("ALTER TABLE TBA001M add C891 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C892 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C893 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C894 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C895 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C896 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C897 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C898 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C899 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C900 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C901 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C902 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C903 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C904 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C905 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C906 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C907 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C908 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C909 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C910 double ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C911 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C912 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C913 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C914 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C915 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C916 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C917 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C918 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C919 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C920 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C921 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C922 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C923 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C924 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C925 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C926 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C927 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C928 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C929 char (1) ")
                sbSQL.AppendLine("ALTER TABLE TBA001M add C930 char (1) ")
                sbSQL.AppendLine("Update TBA001M set C891=0,C892=0,C893=0,C894=0,C895=0,C896=0,C897=0,C898=0,C899=0,C900=0")
                sbSQL.AppendLine("Update TBA001M set C901=0,C902=0,C903=0,C904=0,C905=0,C906=0,C907=0,C908=0,C909=0,C910=0")
                sbSQL.AppendLine("Update TBA001M set C911='B',C912='B',C913='B',C914='B',C915='B',C916='B',C917='B',C918='B',C919='B',C920='B'")
                sbSQL.AppendLine("Update TBA001M set C921='B',C922='B',C923='B',C924='B',C925='B',C926='B',C927='B',C928='B',C929='B',C930='B'")
                sbSQL.AppendLine("ALTER TABLE TBA176 add C07 double ")
                sbSQL.AppendLine("ALTER TABLE TBA176 add C08 double ")
                sbSQL.AppendLine("ALTER TABLE TBA176 add C09 double ")
                sbSQL.AppendLine("ALTER TABLE TBA176 add C10 double ")
                sbSQL.AppendLine("Update TBA176 set C07=0,C08=0,C09=0,C10=0")
        End Select
        '-------------
        pSQL = sbSQL.ToString.Split(ChrW(13))
        ' AppendLine ends each statement with CR LF, so splitting on CR leaves the LF at the start
        ' of the next piece and a lone LF as the last element. Here 49 statements give 50 pieces,
        ' UBound is 49, and the loop runs 0 to 48, which sends each statement once as its own
        ' command and skips the trailing remainder.
        For ix As Integer = 0 To UBound(pSQL) - 1
            DB.objCmd.CommandText = pSQL(ix)
            DB.objCmd.ExecuteNonQuery()
        Next
        sbSQL.Clear()
        ' The version stamp is sent only after all 49 statements have run without an exception.
        sbSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sbSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        '-------------
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Stamps TBA021.C15 when it exists, sets three of the flag columns added in Update10649 to
    ''' 'C', and stamps the version.
    ''' </summary>
    Private Sub Update10650(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '--------------------------------------------------
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sbSQL As New System.Text.StringBuilder
        Dim pSQL As String = ""
        '-------------------------------------------------------------
        Dim DT As New DataTable
        Dim Emsg As String = ""
        pSQL = "select * from TBA021 "
        DT = DB.GetDataTable(DB, pSQL, Emsg)
        If Emsg.Trim <> "" Then
            Err.Description = Emsg
            Err.Raise(1)
        End If
        '----------------------
        If DT.Columns.IndexOf("C15") > 0 Then
            pSQL = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff, False))
            DB.objCmd.CommandText = pSQL
            DB.objCmd.ExecuteNonQuery()
        End If
        DT.Clear()
        DT.Reset()
        '-------------------------------------------------------------
        sbSQL.Clear()
        Select Case PubDBType
            Case Is = "MSSQL"
                ' This overwrites the 'B' default from Update10649 on every TBA001M row, for C912,
                ' C914 and C915 only. The other flag columns keep their values.
                sbSQL.AppendLine("Update TBA001M set C912='C',C914='C',C915='C'")

                DB.objCmd.CommandText = sbSQL.ToString
                DB.objCmd.ExecuteNonQuery()
            Case Else
                sbSQL.AppendLine("Update TBA001M set C912='C',C914='C',C915='C'")

                DB.objCmd.CommandText = sbSQL.ToString
                DB.objCmd.ExecuteNonQuery()
        End Select
        '-------------
        sbSQL.Clear()
        sbSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sbSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds three numeric columns to both TBB100 and TBB100AP and zeroes them. It then picks a
    ''' TBA140 code, creates a default row when needed, assigns that code to TBA001M.C865, and
    ''' stamps the version.
    ''' </summary>
    Private Sub Update10651(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sbSQL As New System.Text.StringBuilder
        Dim pSQL() As String
        Dim pSQL1 As String = ""
        '-------------------------------------------------------------
        Dim DT As New DataTable
        Dim Emsg As String = ""
        pSQL1 = "select * from TBA021 "
        DT = DB.GetDataTable(DB, pSQL1, Emsg)
        If Emsg.Trim <> "" Then
            Err.Description = Emsg
            Err.Raise(1)
        End If
        '----------------------
        If DT.Columns.IndexOf("C15") > 0 Then
            pSQL1 = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff, False))
            DB.objCmd.CommandText = pSQL1
            DB.objCmd.ExecuteNonQuery()
        End If
        DT.Clear()
        DT.Reset()
        '-------------------------------------------------------------
        sbSQL.Clear()
        Select Case PubDBType
            Case Is = "MSSQL"
                'Add TBB100
                sbSQL.AppendLine("ALTER TABLE TBB100 add C13 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBB100 add C14 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBB100 add C15 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBB100AP add C13 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBB100AP add C14 decimal (16,4) ")
                sbSQL.AppendLine("ALTER TABLE TBB100AP add C15 decimal (16,4) ")
                ' These updates set existing rows to 0 instead of NULL. They must run after the
                ' six ALTERs, which the in-order loop below ensures.
                sbSQL.AppendLine("Update TBB100 Set C13=0,C14=0,C15=0 ")
                sbSQL.AppendLine("Update TBB100AP Set C13=0,C14=0,C15=0 ")
            Case Else
                '----------------------------------------------------------------------------------------
                sbSQL.AppendLine("ALTER TABLE TBB100 add C13 double ")
                sbSQL.AppendLine("ALTER TABLE TBB100 add C14 double ")
                sbSQL.AppendLine("ALTER TABLE TBB100 add C15 double ")
                sbSQL.AppendLine("ALTER TABLE TBB100AP add C13 double ")
                sbSQL.AppendLine("ALTER TABLE TBB100AP add C14 double ")
                sbSQL.AppendLine("ALTER TABLE TBB100AP add C15 double ")
                sbSQL.AppendLine("Update TBB100 Set C13=0,C14=0,C15=0 ")
                sbSQL.AppendLine("Update TBB100AP Set C13=0,C14=0,C15=0 ")
        End Select
        '-------------
        pSQL = sbSQL.ToString.Split(ChrW(13))
        ' Eight lines produce nine pieces after the split, so the loop runs 0 to 7 and executes
        ' all eight statements in order.
        For ix As Integer = 0 To UBound(pSQL) - 1
            DB.objCmd.CommandText = pSQL(ix)
            DB.objCmd.ExecuteNonQuery()
        Next
        '-------------------------------
        Dim ThrID As String = ""
        ' Looks for a TBA140 row whose C01 contains the text 手續 (handling fee), using a LIKE
        ' pattern with wildcards on both sides.
        pSQL1 = String.Format("Select A01 from TBA140 where C01 like {0}", SqlInsert("%手續%", False))
        ' This lookup goes through AdoConn1, not through the DB passed in. Appending "" and
        ' trimming turns an empty result into "", which selects the fallback below.
        ThrID = Trim(AdoConn1.GetDataNotTry(AdoConn1, pSQL1) & "")
        If ThrID = "" Then
            ' Fallback code used when no matching row was found. For example, an empty lookup
            ' gives ThrID = "6200".
            ThrID = "6200"
        End If
        '-------------------------
        pSQL1 = "Select A01 from TBA140 where A01='" & ThrID & "'"
        ' Checks through DB that the chosen code exists. A code found by the LIKE lookup exists
        ' already, so the insert only runs for the "6200" fallback when TBA140 has no row with
        ' that key.
        If Fun_GetData(DB, pSQL1, False) = "" Then
            ' The insert lists no column names, so it needs TBA140 to have exactly six columns in
            ' this order. It inserts code 6200 with the name 手續費 (handling fee).
            DB.objCmd.CommandText = " Insert into TBA140 values('6200','手續費','6','B','B','B')"
            DB.objCmd.ExecuteNonQuery()
        End If
        ' With no WHERE, every TBA001M row gets C865 set to the chosen code, for example "6200"
        ' after the fallback or the A01 of the matching row.
        pSQL1 = "update TBA001M set C865='" & ThrID & "'"
        DB.objCmd.CommandText = pSQL1
        DB.objCmd.ExecuteNonQuery()
        '-------------------------------
        sbSQL.Clear()
        sbSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sbSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Stamps TBA021.C15 when it exists, fills in an AES-encrypted copy of C02 in TBA002.C24 for
    ''' each row that has none yet, and stamps the version.
    ''' </summary>
    Private Sub Update10656(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        ' The encryptor uses the shared pustrAES_IV and pustrAES_Key for both encrypting and
        ' decrypting below, so the stored value can only be read back with that same pair.
        Dim csAES As New EZTdwAES.CsApp1
        Dim sbSQL As New System.Text.StringBuilder
        Dim pSQL As String = ""
        '-------------------------------------------------------------
        Dim pDT As New DataTable
        Dim Emsg As String = ""
        pSQL = "select * from TBA021 "
        pDT = DB.GetDataTable(DB, pSQL, Emsg)
        If Trim(Emsg) <> "" Then
            Err.Description = Emsg
            Err.Raise(1)
        End If
        '----------------------
        If pDT.Columns.IndexOf("C15") > 0 Then
            pSQL = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff, False))
            DB.objCmd.CommandText = pSQL
            DB.objCmd.ExecuteNonQuery()
        End If
        pDT.Clear()
        pDT.Reset()
        '-------------------------------------------------------------
        sbSQL.Clear()
        Select Case PubDBType
            Case Is = "MSSQL"
                ' TBA002 is read and updated through AdoConn1, while the version stamp at the end
                ' goes through DB.
                pSQL = " select A01,C02,C24 from TBA002"
                pDT = AdoConn1.GetDataTable(AdoConn1, pSQL, Emsg)
                If Trim(Emsg) <> "" Then
                    Err.Description = Emsg
                    Err.Raise(1)
                End If
                For i1 As Integer = 0 To pDT.Rows.Count - 1
                    ' Rows whose trimmed C24 is not empty are skipped. Running this step again
                    ' does not re-encrypt values that are already filled in.
                    If Trim(pDT.Rows(i1).Item("C24")) = "" Then
                        Dim iText As String = Trim(pDT.Rows(i1).Item("C02"))
                        Dim oText As String = ""
                        Dim iEncryt As String = ""
                        ' The plaintext is the trimmed C02, so leading and trailing spaces of the
                        ' stored value are not included in the encrypted copy.
                        iEncryt = csAES.getAES_Encrypt(iText, pustrAES_IV, pustrAES_Key)
                        ' The ciphertext is decrypted straight away. C24 is written only when
                        ' decryption succeeds and the result equals the input; otherwise the row
                        ' keeps an empty C24 and the loop goes on.
                        If csAES.getAES_Decrypt(iEncryt, oText, pustrAES_IV, pustrAES_Key, Emsg) Then
                            If oText = iText Then
                                pSQL = " update TBA002 set C24='" & iEncryt & "'"
                                ' The row is identified by its A01, passed through SqlInsert, so
                                ' each update touches only the row just checked.
                                pSQL &= String.Format(" where A01={0}", SqlInsert(pDT.Rows(i1).Item("A01"), False))
                                AdoConn1.objCmd.CommandText = pSQL
                                AdoConn1.objCmd.ExecuteNonQuery()
                            End If
                        End If
                    End If
                Next
            ' This branch repeats the MSSQL branch, so both database types get the same encryption
            ' pass.
            Case Else
                pSQL = " select A01,C02,C24 from TBA002 "
                pDT = AdoConn1.GetDataTable(AdoConn1, pSQL, Emsg)
                If Trim(Emsg) <> "" Then
                    Err.Description = Emsg
                    Err.Raise(1)
                End If
                For i1 As Integer = 0 To pDT.Rows.Count - 1
                    If Trim(pDT.Rows(i1).Item("C24")) = "" Then
                        Dim iText As String = Trim(pDT.Rows(i1).Item("C02"))
                        Dim oText As String = ""
                        Dim iEncryt As String = ""
                        iEncryt = csAES.getAES_Encrypt(iText, pustrAES_IV, pustrAES_Key)
                        If csAES.getAES_Decrypt(iEncryt, oText, pustrAES_IV, pustrAES_Key, Emsg) Then
                            If oText = iText Then
                                pSQL = " update TBA002 set C24='" & iEncryt & "'"
                                pSQL &= String.Format(" where A01={0}", SqlInsert(pDT.Rows(i1).Item("A01"), False))
                                AdoConn1.objCmd.CommandText = pSQL
                                AdoConn1.objCmd.ExecuteNonQuery()
                            End If
                        End If
                    End If
                Next
        End Select
        sbSQL.Clear()
        ' The stamp runs only after every row has been processed. An error raised while reading
        ' TBA002 leaves C06 at the previous version.
        sbSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sbSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        PcnMinDBNo = bycNo
    End Sub

End Module
