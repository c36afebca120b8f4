Imports System.IO
Imports System.Text
Partial Module Fun_Days
    Private ReadOnly IC As IFormatProvider = Global.System.Globalization.CultureInfo.InvariantCulture
    ''' <summary>
    ''' Numeric mode gives the number as text, or 0 when the value is not numeric. Text mode trims the
    ''' value, turns each ' into a space and wraps it in quotes, so "a'b " becomes "'a b'".
    ''' </summary>
    Public Function SqlInsert(ByVal cRValue As Object, Optional ByVal BooIsnumeric As Boolean = False) As String
        Dim s As String = Trim(cRValue & "")
        If BooIsnumeric Then Return If(IsNumeric(s), CDbl(s).ToString, "0")
        Return "'" & Trim(Replace(s, "'", " ")) & "'"
    End Function

    ''' <summary>Like SqlInsert, but text keeps its quotes doubled instead of turned into spaces.</summary>
    Public Function SqlInserts(ByVal cRValue As Object, Optional ByVal BooIsnumeric As Boolean = False) As String
        If BooIsnumeric Then Return SqlInsert(cRValue, True)
        Return "'" & Replace(Trim(cRValue & ""), "'", "''") & "'"
    End Function

    ' Object, so that the callers' DateAdd(DateInterval.X, n, Cdays()) binds late to the date it holds.
    Public Function Cdays() As Object
        Return Now.ToString("yyyy/MM/dd", IC)
    End Function
    Public Function Ctime() As String
        Return Now.ToString("HH:mm:ss", IC)
    End Function
    ''' <summary>A stamp for keys and file names: yyyyMMddHHmmssfff, then the serial i (as AddZero 4) joined by sep.</summary>
    Public Function ctime4(Optional ByVal i As Integer = 0, Optional ByVal sep As String = "") As String
        Dim s As String = getDayyyyyMMddHHmmssfff()
        Return If(i = 0, s, s & sep & AddZero(i.ToString, 4))
    End Function
    Public Function ctime5() As String
        Return getDay_19()
    End Function
    Public Function ctime7f() As String
        Return Now.ToString("yyyy/MM/dd HH:mm:ss.fffffff", IC)
    End Function
    Public Function getDayyyyyMMddHHmmssfff() As String
        Return Now.ToString("yyyyMMddHHmmssfff", IC)
    End Function
    Public Function getDay_19() As String
        Return getDay_yyyy_MM_dd_HH_mm_ss()
    End Function
    Public Function getDay_yyyy_MM_dd() As String
        Return Now.ToString("yyyy-MM-dd", IC)
    End Function
    Public Function getDayDateAdd_yyyy_MM_dd(ByVal days As Integer) As String
        Return Now.AddDays(days).ToString("yyyy-MM-dd", IC)
    End Function
    Public Function getDay_yyyy_MM_dd_HH_mm_ss() As String
        Return Now.ToString("yyyy/MM/dd HH:mm:ss", IC)
    End Function

    ''' <summary>
    ''' First column of the first row, or "" for no row or NULL. A third String argument takes the
    ''' error text; the Boolean says whether an error is shown. DB is the program's database or a
    ''' server one (ClassMSDB).
    ''' </summary>
    Public Function Fun_GetData(ByRef DB As Object, ByVal rStr As Object, Optional ByRef errOrShow As Object = True, Optional ByVal bolShow As Boolean = True) As String
        Try
            DB.objCmd.CommandText = rStr.ToString
            Return DB.objCmd.ExecuteScalar() & ""
        Catch ex As Exception
            If TypeOf errOrShow Is String Then errOrShow = ex.Message Else bolShow = bolShow And CBool(errOrShow)
            If bolShow Then MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return ""
        End Try
    End Function

    ''' <summary>The table form: dt receives the rows; True when the select ran, False when it failed.</summary>
    Public Function Fun_GetData(ByVal DB As Object, ByVal rStr As Object, ByVal dt As DataTable, Optional ByVal bolShow As Boolean = True) As Boolean
        Try
            DB.objCmd.CommandText = rStr.ToString
            DB.objAdapt.SelectCommand = DB.objCmd : DB.objAdapt.Fill(dt)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Runs a statement; rCount gets the rows touched. False with rErr on failure.</summary>
    Public Function Exec_Sql(ByRef DB As EZTSlogic.ClassDB, ByVal rSql As Object, Optional ByRef rCount As Object = 0, Optional ByVal bolShow As Boolean = True, Optional ByRef rErr As String = "") As Boolean
        Try
            DB.objCmd.CommandText = rSql.ToString
            rCount = DB.objCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            rErr = ex.Message
            If bolShow Then MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs the whole text as one command on either database and lets an error reach the caller's
    ''' Try. A table given receives the rows the command returns; a label shows the running state.
    ''' </summary>
    Public Sub Exec_SqlMSAC(ByRef DB As EZTSlogic.ClassDB, ByVal rSql As Object, Optional ByVal bolShow As Boolean = False, Optional ByRef rTable As DataTable = Nothing, Optional ByRef rLabel As Label = Nothing)
        If rLabel IsNot Nothing Then rLabel.Text = fw("處理中...") : rLabel.Refresh()
        Try
            DB.objCmd.CommandText = rSql.ToString
            If rTable Is Nothing Then
                DB.objCmd.ExecuteNonQuery()
            Else
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(rTable)
            End If
        Catch ex As Exception
            If bolShow Then MsgBox(ex.Message, MsgBoxStyle.Critical)
            Throw
        Finally
            If rLabel IsNot Nothing Then rLabel.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Reads (bolWrite False) or writes a key of the program's ini file. A read that finds nothing
    ''' leaves rValue alone and returns False.
    ''' </summary>
    Public Function ini_rw(ByVal cSection As String, ByVal cKey As String, ByRef rValue As Object, Optional ByVal bolWrite As Boolean = False, Optional ByVal bolMain As Boolean = True) As Boolean
        Dim cFile As String = Path.Combine(Apppath, puMyININame)
        If bolWrite Then Return Ini_Key_Put(cFile, cSection, cKey, rValue & "")
        Dim s As String = Ini_Key_get(cFile, cSection, cKey)
        If s = "" Then Return False
        rValue = s
        Return True
    End Function

    ''' <summary>
    ''' One line that gives table tb the key pk: the rows are moved to tb_PK, tb is made again from
    ''' the column list defs with the key and the columns cols are copied back. Nothing runs when tb
    ''' already has a key.
    ''' </summary>
    Public Function Fun_SQL_add_col_primarykey(ByVal tb As String, ByVal defs As String, ByVal pk As String, ByVal cols As String) As String
        Return String.Format("if not exists(select * from sys.key_constraints where type='PK' and parent_object_id=object_id('{0}')) begin " &
            "if object_id('{0}_PK') is not null drop table [{0}_PK]; exec sp_rename '{0}','{0}_PK'; " &
            "create table [{0}]({1} constraint [PK_{0}] primary key({2})); " &
            "insert into [{0}]({3}) select {3} from [{0}_PK]; drop table [{0}_PK] end", tb, defs, pk, cols)
    End Function

    '報價單預設幾日後到期 (ini fang/TBB009Q_day, fang/TBB009QN_day for the foreign quotation)
    Public Pub_TBB009Q_day As String = ""
    Public Pub_TBB009QN_day As String = ""

    ' Members of Fun_Days that its mail pieces use.
    ''' <summary>The accounts automatic mail goes out through: address A01, ID C01, password C02, order C03.</summary>
    Public TBmail As DataTable = MailTable("A01", "C01", "C02", "C03")
    ''' <summary>Mails waiting to be sent, one row each (mail_tbtemp for a batch); the columns sub_AddMail fills.</summary>
    Public mail_tb As DataTable = MailTable("strTit", "strBody", "txtEmail", "txtUPW", "txtUSN", "strMail", "strFilePath", "strFilePath2", "del_file")
    Public mail_tbtemp As DataTable = mail_tb.Clone()
    Private Function MailTable(ByVal ParamArray cols() As String) As DataTable
        MailTable = New DataTable
        For Each c As String In cols
            MailTable.Columns.Add(c, If(c = "del_file", GetType(Boolean), GetType(String)))
        Next
    End Function
    ''' <summary>The text between the first sStart and the sEnd after it ("" when either is missing).</summary>
    Public Function funGetMidStr(ByVal Body As String, ByVal sStart As String, ByVal sEnd As String) As String
        Dim i As Integer = Body.IndexOf(sStart, StringComparison.Ordinal)
        If i < 0 Then Return ""
        i += sStart.Length
        Dim j As Integer = Body.IndexOf(sEnd, i, StringComparison.Ordinal)
        Return If(j < 0, "", Body.Substring(i, j - i).Trim)
    End Function
    ''' <summary>Adds to dt (first column) every text that stands between sStart and sEnd in Body.</summary>
    Public Sub funGetMidStr_PIC(ByVal Body As String, ByVal sStart As String, ByVal sEnd As String, ByRef dt As DataTable)
        Dim i As Integer = 0
        Do
            i = Body.IndexOf(sStart, i, StringComparison.Ordinal)
            If i < 0 Then Exit Do
            i += sStart.Length
            Dim j As Integer = Body.IndexOf(sEnd, i, StringComparison.Ordinal)
            If j < 0 Then Exit Do
            dt.Rows.Add(Body.Substring(i, j - i).Trim)
            i = j + sEnd.Length
        Loop
    End Sub

    ' Flags of the POS screens that frmMain clears before it opens one.
    ''' <summary>The POS screen's pickers are set up on first use; frmMain clears these so a new POS screen sets them up again.</summary>
    Public POS_P_OPEN As Boolean = False, POS_P_OPEN_GP As Boolean = False, POS_S_OPEN As Boolean = False, POS_PU_OPEN As Boolean = False
End Module
