' Database upgrade steps, one Private Sub per step, each taking the open EZTSlogic.ClassDB and the
' step number bycNo to record. Every step runs the same sequence. It shows a progress message on
' frmLogImage, reads TBA021 and raises an error if that read reports one, and refreshes TBA021.C15
' when that column exists. It then runs its own schema or data statements, chosen by PubDBType
' ("MSSQL" versus every other value), and finally writes bycNo into TBA021.C06 and into the shared
' PcnMinDBNo. Because the C06 write comes last, a statement that throws leaves the recorded step
' number at its previous value.
Imports System.Data.SqlClient
Imports System.Text
Imports EzTooL.Fun_Days
Imports EzTooL.FunEnum
Imports System.Data.OleDb
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports System.Drawing.Bitmap
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.HSSF.Extractor
Imports NPOI.SS.Util


Partial Module fun_Update2
    ''' <summary>
    ''' Creates the new table TBB014T, keyed on A01, A02 and A03 together, with column types chosen
    ''' per database engine.
    ''' </summary>
    Private Sub Update10658(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' Refresh repaints the form at once, so the message with bycNo is visible while the
        ' statements below run synchronously inside this Sub.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sql2 As New StringBuilder
        Dim B As String = ""
        Dim gTb As New DataTable
        Dim ErrErr As String = ""
        B = "select * from TBA021 "
        ' GetDataTable reports failure through ErrErr rather than by throwing; a non-blank ErrErr
        ' becomes the error description before Err.Raise(1), so nothing below runs after a failed
        ' read.
        gTb = DB.GetDataTable(DB, B, ErrErr)
        If ErrErr.Trim <> "" Then
            Err.Description = ErrErr : Err.Raise(1)
        End If
        ' IndexOf gives -1 when TBA021 has no C15 column, so schemas without it skip the stamp;
        ' the value comes from getDayyyyyMMddHHmmssfff passed through SqlInsert, and the update
        ' has no WHERE clause, so every TBA021 row gets it.
        If gTb.Columns.IndexOf("C15") > 0 Then
            B = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff))
            DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
        End If
        ' gTb was only needed for the column check; Clear and Reset drop its rows and its column
        ' definitions.
        gTb.Clear() : gTb.Reset() : sql2.Clear()
        Select Case PubDBType
            Case "MSSQL"
                ' On SQL Server the key columns are nchar and the amounts decimal(16,4). The table
                ' is created without an existence check, so a database that already has TBB014T
                ' raises an error here and C06 is not advanced.
                B = " Create Table TBB014T"
                B += " (A01 nchar (12),"
                B += " A02 nchar (5),"
                B += " A03 int,"
                B += " C01 char (20) Null,"
                B += " C02 decimal (16,4) Null,"
                B += " C03 decimal (16,4) Null,"
                B += " C04 decimal (16,4) Null,"
                B += " C05 char (1) Null,"
                B += " C06 char (20) Null"
                B += " PRIMARY KEY  (A01,A02,A03))"
                DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
            Case Else
                ' Other engines get char keys and double amounts; the same three-column primary
                ' key applies, so each (A01, A02, A03) combination can appear only once.
                B = " Create Table TBB014T"
                B += " (A01 char (12),"
                B += " A02 char (5),"
                B += " A03 int,"
                B += " C01 char (20) Null,"
                B += " C02 double Null,"
                B += " C03 double Null,"
                B += " C04 double Null,"
                B += " C05 char (1) Null,"
                B += " C06 char (20) Null,"
                B += " PRIMARY KEY  (A01,A02,A03))"
                DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
        End Select
sUP0:
        sql2.Clear()
        ' Recording bycNo in C06 only after the table exists means a failed CREATE leaves the
        ' stored step number unchanged.
        sql2.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sql2.ToString : DB.objCmd.ExecuteNonQuery()
        ' PcnMinDBNo is set to the same value just written to C06, keeping the in-memory step
        ' number and the database in agreement.
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Widens tba011PrTy.C01 to 100 characters and allows nulls, as nvarchar on SQL Server and
    ''' varchar elsewhere.
    ''' </summary>
    Private Sub Update10659(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sql2 As New StringBuilder
        Dim sqls() As String
        Dim B As String = ""
        Dim gTb As New DataTable
        Dim ErrErr As String = ""
        B = "select * from TBA021 "
        gTb = DB.GetDataTable(DB, B, ErrErr)
        If ErrErr.Trim <> "" Then
            Err.Description = ErrErr : Err.Raise(1)
        End If
        If gTb.Columns.IndexOf("C15") > 0 Then
            B = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff))
            DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
        End If
        gTb.Clear() : gTb.Reset() : sql2.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sql2.AppendLine("ALTER TABLE tba011PrTy ALTER COLUMN C01 nvarchar(100) Null")
            Case Else
                sql2.AppendLine("ALTER TABLE tba011PrTy ALTER COLUMN C01 varchar(100) Null")
        End Select

        ' AppendLine ends every statement with a line break, so the split leaves one extra
        ' trailing piece after the last break, and the loop stops at UBound - 1 to skip it. Here
        ' one statement gives two pieces, and only index 0 runs.
        sqls = sql2.ToString.Split(ControlChars.CrLf)
        For j As Integer = 0 To UBound(sqls) - 1
            DB.objCmd.CommandText = sqls(j) : DB.objCmd.ExecuteNonQuery()
        Next
sUP0:
        sql2.Clear()
        sql2.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sql2.ToString : DB.objCmd.ExecuteNonQuery()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Makes sure TBA140 holds the row whose A01 is used below, points TBA001M columns C866, C867
    ''' and C868 at that A01, and widens TBB018.C18 to 23 characters.
    ''' </summary>
    Private Sub Update10660(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sql2 As New StringBuilder
        Dim B As String = ""
        Dim gTb As New DataTable
        Dim ErrErr As String = ""
        B = "select * from TBA021 "
        gTb = DB.GetDataTable(DB, B, ErrErr)
        If ErrErr.Trim <> "" Then
            Err.Description = ErrErr : Err.Raise(1)
        End If
        If gTb.Columns.IndexOf("C15") > 0 Then
            B = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff))
            DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
        End If
        gTb.Clear() : gTb.Reset() : sql2.Clear()
        Select Case PubDBType
            Case "MSSQL"
                Dim A01 As String = ""
                ' The lookup goes through AdoConn1 rather than DB; it takes the A01 of a TBA140
                ' row whose C01 matches the like pattern, and an empty result falls back to
                ' '7418'.
                B = String.Format("Select A01 from TBA140 where C01 like {0}", SqlInsert("%出庫營業%"))
                A01 = AdoConn1.GetDataNotTry(AdoConn1, B)
                If A01 = "" Then
                    A01 = "7418"
                End If
                B = "Select A01 from TBA140 where A01='" & A01 & "'"
                ' Example: if no C01 matches, A01 becomes '7418'; if that key is absent, the row
                ' is inserted, and the update below sets all three TBA001M columns to '7418'. If
                ' the lookup returns a key that already exists, no insert runs and that key is
                ' written instead.
                If Fun_GetData(DB, B) = "" Then
                    ' The insert gives six values by position without a column list, so it relies
                    ' on TBA140 having exactly six columns in this order.
                    DB.objCmd.CommandText = " Insert into TBA140 values('7418','產品出庫營業費用','7','B','B','B')" : DB.objCmd.ExecuteNonQuery()
                End If
                ' There is no WHERE clause, so every TBA001M row gets the same A01 in all three
                ' columns.
                B = "update TBA001M set C866='" & A01 & "',C867='" & A01 & "',C868='" & A01 & "'"
                DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
                B = "ALTER TABLE TBB018 ALTER COLUMN C18 char(23) Null"
                DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
            Case Else
                Dim A01 As String = ""
                ' This branch repeats the MSSQL statements exactly; only PubDBType decides which
                ' copy runs.
                B = String.Format("Select A01 from TBA140 where C01 like {0}", SqlInsert("%出庫營業%"))
                A01 = AdoConn1.GetDataNotTry(AdoConn1, B)
                If A01 = "" Then
                    A01 = "7418"
                End If
                B = "Select A01 from TBA140 where A01='" & A01 & "'"
                If Fun_GetData(DB, B) = "" Then
                    DB.objCmd.CommandText = " Insert into TBA140 values('7418','產品出庫營業費用','7','B','B','B')" : DB.objCmd.ExecuteNonQuery()
                End If
                B = "update TBA001M set C866='" & A01 & "',C867='" & A01 & "',C868='" & A01 & "'"
                DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
                B = "ALTER TABLE TBB018 ALTER COLUMN C18 char(23) Null"
                DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
        End Select
sUP0:
        sql2.Clear()
        sql2.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sql2.ToString : DB.objCmd.ExecuteNonQuery()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Changes TBB014 column C06 to char(5) and C07 to char(12), both allowing nulls; the two
    ''' engine branches issue identical ALTERs.
    ''' </summary>
    Private Sub Update10661(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sql2 As New StringBuilder
        Dim B As String = ""
        Dim gTb As New DataTable
        Dim ErrErr As String = ""
        B = "select * from TBA021 "
        gTb = DB.GetDataTable(DB, B, ErrErr)
        If ErrErr.Trim <> "" Then
            Err.Description = ErrErr : Err.Raise(1)
        End If
        If gTb.Columns.IndexOf("C15") > 0 Then
            B = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff))
            DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
        End If
        gTb.Clear() : gTb.Reset() : sql2.Clear()
        Select Case PubDBType
            Case "MSSQL"
                B = "ALTER TABLE TBB014 ALTER COLUMN C06 char(5) Null"
                ' Each ALTER is sent as its own command; if the first one throws, C07 is left
                ' untouched and the step number is not recorded.
                DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
                B = "ALTER TABLE TBB014 ALTER COLUMN C07 char(12) Null"
                DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
            Case Else
                B = "ALTER TABLE TBB014 ALTER COLUMN C06 char(5) Null"
                DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
                B = "ALTER TABLE TBB014 ALTER COLUMN C07 char(12) Null"
                DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
        End Select
sUP0:
        sql2.Clear()
        sql2.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sql2.ToString : DB.objCmd.ExecuteNonQuery()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Creates TBB177 with a three-column primary key, twenty numeric columns C05 through C24, and
    ''' text columns around them.
    ''' </summary>
    Private Sub Update10662(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sql2 As New StringBuilder
        Dim B As String = ""
        Dim gTb As New DataTable
        Dim ErrErr As String = ""
        B = "select * from TBA021 "
        gTb = DB.GetDataTable(DB, B, ErrErr)
        If ErrErr.Trim <> "" Then
            Err.Description = ErrErr : Err.Raise(1)
        End If
        If gTb.Columns.IndexOf("C15") > 0 Then
            B = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff))
            DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
        End If
        gTb.Clear() : gTb.Reset() : sql2.Clear()
        Select Case PubDBType
            Case "MSSQL"
                B = "  Create Table TBB177"
                B += " (A01 char (20 ),"
                B += " A02 char (20),"
                ' A03 is bigint on SQL Server but int in the other branch, where values above
                ' 2,147,483,647 cannot be stored.
                B += " A03 bigint,"
                B += " C01 nvarchar (50) Null,"
                B += " C02 nvarchar (50) Null,"
                B += " C03 char (10) Null,"
                B += " C04 char (10) Null,"
                ' decimal(16,4) keeps four decimal places and up to twelve digits before the
                ' point, for example 123456789012.3456.
                B += " C05 decimal (16,4) Null,"
                B += " C06 decimal (16,4) Null,"
                B += " C07 decimal (16,4) Null,"
                B += " C08 decimal (16,4) Null,"
                B += " C09 decimal (16,4) Null,"
                B += " C10 decimal (16,4) Null,"
                B += " C11 decimal (16,4) Null,"
                B += " C12 decimal (16,4) Null,"
                B += " C13 decimal (16,4) Null,"
                B += " C14 decimal (16,4) Null,"
                B += " C15 decimal (16,4) Null,"
                B += " C16 decimal (16,4) Null,"
                B += " C17 decimal (16,4) Null,"
                B += " C18 decimal (16,4) Null,"
                B += " C19 decimal (16,4) Null,"
                B += " C20 decimal (16,4) Null,"
                B += " C21 decimal (16,4) Null,"
                B += " C22 decimal (16,4) Null,"
                B += " C23 decimal (16,4) Null,"
                B += " C24 decimal (16,4) Null,"
                B += " C25 char (1) Null,"
                B += " C26 varchar (20) Null,"
                B += " C27 varchar (20) Null,"
                B += " C28 char (20) Null,"
                B += " C29 char (20) Null,"
                B += " PRIMARY KEY  (A01,A02,A03))"
                DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
            Case Else
                ' Non-MSSQL engines store the numeric columns as double and C01/C02 as non-Unicode
                ' varchar(50); CREATE TABLE again has no existence check.
                B = "  Create Table TBB177"
                B += " (A01 char (20),"
                B += " A02 char (20),"
                B += " A03 int,"
                B += " C01 varchar (50) Null,"
                B += " C02 varchar (50) Null,"
                B += " C03 char (10) Null,"
                B += " C04 char (10) Null,"
                B += " C05 double Null,"
                B += " C06 double Null,"
                B += " C07 double Null,"
                B += " C08 double Null,"
                B += " C09 double Null,"
                B += " C10 double Null,"
                B += " C11 double Null,"
                B += " C12 double Null,"
                B += " C13 double Null,"
                B += " C14 double Null,"
                B += " C15 double Null,"
                B += " C16 double Null,"
                B += " C17 double Null,"
                B += " C18 double Null,"
                B += " C19 double Null,"
                B += " C20 double Null,"
                B += " C21 double Null,"
                B += " C22 double Null,"
                B += " C23 double Null,"
                B += " C24 double Null,"
                B += " C25 char (1) Null,"
                B += " C26 varchar (20) Null,"
                B += " C27 varchar (20) Null,"
                B += " C28 char (20) Null,"
                B += " C29 char (20) Null,"
                B += " PRIMARY KEY  (A01,A02,A03))"
                DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
        End Select
sUP0:
        sql2.Clear()
        sql2.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sql2.ToString : DB.objCmd.ExecuteNonQuery()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Calls SubAddTBA003 with "1098" for every engine; both Case branches make the same call.
    ''' </summary>
    Private Sub Update10663(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sql2 As New StringBuilder
        Dim B As String = ""
        Dim gTb As New DataTable
        Dim ErrErr As String = ""
        B = "select * from TBA021 "
        gTb = DB.GetDataTable(DB, B, ErrErr)
        If ErrErr.Trim <> "" Then
            Err.Description = ErrErr : Err.Raise(1)
        End If
        If gTb.Columns.IndexOf("C15") > 0 Then
            B = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff))
            DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
        End If
        gTb.Clear() : gTb.Reset() : sql2.Clear()
        Select Case PubDBType
            Case "MSSQL"
                SubAddTBA003(DB, "1098")
            Case Else
                SubAddTBA003(DB, "1098")
        End Select
sUP0:
        sql2.Clear()
        sql2.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sql2.ToString : DB.objCmd.ExecuteNonQuery()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Adds columns C08 to C11 to TBB109 and fills them with empty strings on existing rows.
    ''' </summary>
    Private Sub Update10664(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sql2 As New StringBuilder
        Dim sqls() As String
        Dim B As String = ""
        Dim gTb As New DataTable
        Dim ErrErr As String = ""
        B = "select * from TBA021 "
        gTb = DB.GetDataTable(DB, B, ErrErr)
        If ErrErr.Trim <> "" Then
            Err.Description = ErrErr : Err.Raise(1)
        End If
        If gTb.Columns.IndexOf("C15") > 0 Then
            B = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff))
            DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
        End If
        gTb.Clear() : gTb.Reset() : sql2.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sql2.AppendLine("ALTER TABLE TBB109 add C08 varchar (20) ")
                sql2.AppendLine("ALTER TABLE TBB109 add C09 varchar (20) ")
                sql2.AppendLine("ALTER TABLE TBB109 add C10 char (19) ")
                sql2.AppendLine("ALTER TABLE TBB109 add C11 char (19) ")
                ' The update has to come after the four ALTERs; running each line as a separate
                ' command lets it refer to columns that the earlier commands just added.
                sql2.AppendLine("update TBB109 set C08='',C09='',C10='',C11=''")
            Case Else
                sql2.AppendLine("ALTER TABLE TBB109 add C08 varchar (20) ")
                sql2.AppendLine("ALTER TABLE TBB109 add C09 varchar (20) ")
                sql2.AppendLine("ALTER TABLE TBB109 add C10 char (19) ")
                sql2.AppendLine("ALTER TABLE TBB109 add C11 char (19) ")
                sql2.AppendLine("update TBB109 set C08='',C09='',C10='',C11=''")
        End Select

        ' Five statements plus the trailing piece give six entries, and indices 0 to 4 run in
        ' order.
        sqls = sql2.ToString.Split(ControlChars.CrLf)
        For j As Integer = 0 To UBound(sqls) - 1
            DB.objCmd.CommandText = sqls(j) : DB.objCmd.ExecuteNonQuery()
        Next
sUP0:
        sql2.Clear()
        sql2.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sql2.ToString : DB.objCmd.ExecuteNonQuery()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Replaces nulls with 0 in C26 to C29 of TBB011, TBB011L and TBB011R; rows that already hold a
    ''' value in a column keep it.
    ''' </summary>
    Private Sub Update10665(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sql2 As New StringBuilder
        Dim sqls() As String
        Dim B As String = ""
        Dim gTb As New DataTable
        Dim ErrErr As String = ""
        B = "select * from TBA021 "
        gTb = DB.GetDataTable(DB, B, ErrErr)
        If ErrErr.Trim <> "" Then
            Err.Description = ErrErr : Err.Raise(1)
        End If
        If gTb.Columns.IndexOf("C15") > 0 Then
            B = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff))
            DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
        End If
        gTb.Clear() : gTb.Reset() : sql2.Clear()
        Select Case PubDBType
            Case "MSSQL"
                ' Each column gets its own statement, so a row with a null in C26 but values in
                ' C27 to C29 only has C26 changed.
                sql2.AppendLine("update TBB011 set C26=0 where C26 is null")
                sql2.AppendLine("update TBB011 set C27=0 where C27 is null")
                sql2.AppendLine("update TBB011 set C28=0 where C28 is null")
                sql2.AppendLine("update TBB011 set C29=0 where C29 is null")

                sql2.AppendLine("update TBB011L set C26=0 where C26 is null")
                sql2.AppendLine("update TBB011L set C27=0 where C27 is null")
                sql2.AppendLine("update TBB011L set C28=0 where C28 is null")
                sql2.AppendLine("update TBB011L set C29=0 where C29 is null")

                sql2.AppendLine("update TBB011R set C26=0 where C26 is null")
                sql2.AppendLine("update TBB011R set C27=0 where C27 is null")
                sql2.AppendLine("update TBB011R set C28=0 where C28 is null")
                sql2.AppendLine("update TBB011R set C29=0 where C29 is null")
            Case Else
                sql2.AppendLine("update TBB011 set C26=0 where C26 is null")
                sql2.AppendLine("update TBB011 set C27=0 where C27 is null")
                sql2.AppendLine("update TBB011 set C28=0 where C28 is null")
                sql2.AppendLine("update TBB011 set C29=0 where C29 is null")

                sql2.AppendLine("update TBB011L set C26=0 where C26 is null")
                sql2.AppendLine("update TBB011L set C27=0 where C27 is null")
                sql2.AppendLine("update TBB011L set C28=0 where C28 is null")
                sql2.AppendLine("update TBB011L set C29=0 where C29 is null")

                sql2.AppendLine("update TBB011R set C26=0 where C26 is null")
                sql2.AppendLine("update TBB011R set C27=0 where C27 is null")
                sql2.AppendLine("update TBB011R set C28=0 where C28 is null")
                sql2.AppendLine("update TBB011R set C29=0 where C29 is null")
        End Select

        ' Twelve updates produce thirteen pieces after the split, and the loop runs indices 0 to
        ' 11. Statements run one at a time, so a throw stops the remaining ones and skips the C06
        ' write.
        sqls = sql2.ToString.Split(ControlChars.CrLf)
        For j As Integer = 0 To UBound(sqls) - 1
            DB.objCmd.CommandText = sqls(j) : DB.objCmd.ExecuteNonQuery()
        Next
sUP0:
        sql2.Clear()
        sql2.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sql2.ToString : DB.objCmd.ExecuteNonQuery()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Changes C04 to decimal(16,4) with nulls allowed in TBB166, TBB168, TBB170 and TBB172, on SQL
    ''' Server only.
    ''' </summary>
    Private Sub Update10666(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sql2 As New StringBuilder
        Dim sqls() As String
        Dim B As String = ""
        Dim gTb As New DataTable
        Dim ErrErr As String = ""
        B = "select * from TBA021 "
        gTb = DB.GetDataTable(DB, B, ErrErr)
        If ErrErr.Trim <> "" Then
            Err.Description = ErrErr : Err.Raise(1)
        End If
        If gTb.Columns.IndexOf("C15") > 0 Then
            B = String.Format("update TBA021 set C15={0}", SqlInsert(getDayyyyyMMddHHmmssfff))
            DB.objCmd.CommandText = B : DB.objCmd.ExecuteNonQuery()
        End If
        gTb.Clear() : gTb.Reset() : sql2.Clear()
        ' There is no Case Else, so for any other PubDBType no ALTER runs and sqls is never
        ' assigned, yet the step number below is still recorded.
        Select Case PubDBType
            Case "MSSQL"
                sql2.AppendLine("ALTER TABLE TBB166 ALTER COLUMN C04 decimal(16,4) Null")
                sql2.AppendLine("ALTER TABLE TBB168 ALTER COLUMN C04 decimal(16,4) Null")
                sql2.AppendLine("ALTER TABLE TBB170 ALTER COLUMN C04 decimal(16,4) Null")
                sql2.AppendLine("ALTER TABLE TBB172 ALTER COLUMN C04 decimal(16,4) Null")
                ' Four statements split into five pieces, and indices 0 to 3 run.
                sqls = sql2.ToString.Split(ControlChars.CrLf)
                For j As Integer = 0 To UBound(sqls) - 1
                    DB.objCmd.CommandText = sqls(j) : DB.objCmd.ExecuteNonQuery()
                Next
        End Select
sUP0:
        sql2.Clear()
        ' C06 is written here for every PubDBType, so non-MSSQL databases move past this step with
        ' their C04 column types unchanged.
        sql2.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sql2.ToString : DB.objCmd.ExecuteNonQuery()
        PcnMinDBNo = bycNo
    End Sub


End Module
