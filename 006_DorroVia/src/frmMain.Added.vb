Imports System.IO
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Free memory and free space on drive C, in MB. False when drive C can't be read, and the
    ''' Load then skips its space check.
    ''' </summary>
    Private Function ck_compu_userX(ByRef MY_MOMERY As String, ByRef MY_C As String) As Boolean
        Try
            MY_MOMERY = CStr(Math.Round(My.Computer.Info.AvailablePhysicalMemory / 1048576))
        Catch ex As Exception
            MY_MOMERY = ""
        End Try
        Try
            MY_C = CStr(Math.Round(New DriveInfo("C").AvailableFreeSpace / 1048576))
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Connects to the vendor's server and registers this machine there (prifun_Access主機註冊 gives
    ''' ckeyIDF, and ck_serverbool_first when it is new). A server that does not answer ends the
    ''' start with 【系統無法與EzTooL伺服器連線】. MuDBcon is the working database's connection
    ''' string for Open_Conn: the Access file, or "" to build the SQL Server one.
    ''' </summary>
    Private Sub ck_Server(ByRef ck_serverbool_first As Boolean, ByRef objCmsDB As ClassMSDB, ByRef MuDBcon As String, ByRef strLogon As String, ByRef strSQLU As String, ByRef ckeyIDF As String, ByRef ck_serverbool As Boolean, ByRef f1 As String)
        Dim msg As String = ""
        f1 = "106.1"
        ck_serverbool = OpenDB(objCmsDB, msg)
        If Not ck_serverbool Then
            Err.Description = fw("【系統無法與EzTooL伺服器連線】") & strNewLine2 & msg
            Err.Raise(1)
        End If
        f1 = "106.2"
        prifun_Access主機註冊(ck_serverbool_first, ckeyIDF, objCmsDB)
        MuDBcon = If(PubDBType = PubDBAccessName, AdoConn1_ConnStr, "")
    End Sub

    ''' <summary>
    ''' Pub_comppu_user: a company account is set and this computer is one of its valid registered
    ''' computers on the server.
    ''' </summary>
    Private Sub ck_compu_user(ByRef DB As ClassMSDB)
        Pub_comppu_user = False
        If PubMSCompUser.Trim = "" Then Exit Sub
        Pub_comppu_user = ServerCount(DB, "select count(*) from cardhome.dbo.EZ授權電腦 where 企業帳號=@p0 and 系統ID=@p1 and 有效='Y'", PubMSCompUser, PubMS_SysKEY) > 0
    End Sub

    ''' <summary>
    ''' The registration check: the server must hold this machine's row (CustomerChackListM, A04 =
    ''' ckeyIDF) and its term (C07), where set, must not have passed; a company account on SQL Server must also
    ''' count this computer among its valid ones. Otherwise the start ends.
    ''' </summary>
    Private Sub ck_reg(ByRef ck_serverbool_first As Boolean, ByRef strLogon As String, ByRef DB As ClassMSDB, ByRef objTemp2 As DataTable, ByRef ckeyIDF As String)
        Dim dt As New DataTable
        ServerFill(DB, "select C07 from CustomerChackListM where A04=@p0", dt, ckeyIDF)
        If dt.Rows.Count = 0 OrElse (PubDBType = PubDBMsSqlName AndAlso PubMSCompUser <> "" AndAlso Not Pub_comppu_user) Then
            Err.Description = fw("此電腦無註冊，系統將關閉。") : Err.Raise(1)
        End If
        Dim sTerm As String = (dt.Rows(0)("C07") & "").Trim
        If sTerm <> "" AndAlso sTerm < Cdays() Then
            Err.Description = fw("此電腦的註冊已於" & sTerm & "到期，系統將關閉。") : Err.Raise(1)
        End If
    End Sub

    ''' <summary>
    ''' True when this is not the machine's first start: it has its ID and the installer's
    ''' first.txt is gone (ck_system_data deletes it once the first start is through).
    ''' </summary>
    Private Function ck_first_times(ByVal byMyID As String) As Boolean
        Return (byMyID & "").Trim <> "" AndAlso Not My.Computer.FileSystem.FileExists(Apppath & "\first.txt")
    End Function

    ''' <summary>
    ''' True when the company account has no payment on the server yet (its first period is due).
    ''' </summary>
    Private Function ck_date_pay() As Boolean
        Dim DB As ClassMSDB = Nothing, msg As String = ""
        Try
            If PubMSCompUser.Trim = "" OrElse Not OpenDB(DB, msg) Then Return False
            Return ServerCount(DB, "select count(*) from cardhome.dbo.EZ匯款檔 where 申裝帳號=@p0", PubMSCompUser) = 0
        Catch ex As Exception
            Return False
        Finally
            If DB IsNot Nothing Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Reads the account's licence term into tbs. Once the term (授權期限) has passed, msgx tells
    ''' so and dbarrxx is set. False when the server holds no such account.
    ''' </summary>
    Private Function ck_money_pay(ByVal byUser As String, ByRef msgx As String, ByRef DB As ClassMSDB, ByRef tbs As DataTable, ByRef dbarrxx As Boolean) As Boolean
        msgx = "" : dbarrxx = False
        tbs.Clear()
        ServerFill(DB, "select 授權期限,費用 from cardhome.dbo.EZ申裝資料 where 申裝帳號=@p0", tbs, byUser)
        If tbs.Rows.Count = 0 Then Return False
        Dim sEnd As String = (tbs.Rows(0)("授權期限") & "").Trim
        If IsDate(sEnd) Then sEnd = FormatDay(CDate(sEnd), "yyyy/MM/dd")
        If sEnd < Cdays() Then
            dbarrxx = True
            msgx = fw("系統使用期限已於" & sEnd & "到期。")
        End If
        Return True
    End Function

    ''' <summary>
    ''' Zips the picture folder (Image under the program) into folder byPath.
    ''' </summary>
    Private Function PIC_BK(ByVal byPath As String, ByRef bk_file As String, ByRef bk_size As String, ByRef bk_time As String, ByRef msgx As String) As Boolean
        Try
            If Not Directory.Exists(byPath) Then Err.Raise(1, , fw("圖片備份路徑 " & byPath & " 不存在"))
            bk_file = Path.Combine(byPath, "Image" & Format(Now, "yyyyMMddHHmmss") & ".zip")
            Using zip As New Ionic.Zip.ZipFile()
                If Directory.Exists(Apppath & "\Image") Then zip.AddDirectory(Apppath & "\Image")
                zip.Save(bk_file)
            End Using
            bk_size = Format(New FileInfo(bk_file).Length / 1048576, "0.00") & "MB"
            bk_time = FormatDay(Now, "yyyy/MM/dd HH:mm:ss")
        Catch ex As Exception
            msgx = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Shows a message in the pop-up at the lower right; leShow keeps it up until it is closed
    ''' (a hint), otherwise it goes after a few seconds.
    ''' </summary>
    Public Sub show_leftmsg(ByVal leShow As Boolean, ByVal byMsg As String, ByVal byTitle As String)
        taskbarMsg1.KeepVisibleOnMouseOver = True
        taskbarMsg1.Show(fw(byTitle), byMsg, 500, If(leShow, 600000, 5000), 500)
    End Sub

    ''' <summary>
    ''' Brings the open database up to the program's version: runs the upgrade steps above
    ''' PcnMinDBNo (SubSqlMinUp).
    ''' </summary>
    Public Sub subMainDBUp(ByRef DB_SER As ClassMSDB)
        SubSqlMinUp(AdoConn1)
    End Sub

    ''' <summary>New SQL against the server takes its values as parameters @p0, @p1 ...</summary>
    Private Function ServerCount(ByRef DB As ClassMSDB, ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Dim dt As New DataTable
        ServerFill(DB, sql, dt, values)
        Return If(dt.Rows.Count = 0, 0, CInt(CDBL_X(dt.Rows(0)(0))))
    End Function

    Private Sub ServerFill(ByRef DB As ClassMSDB, ByVal sql As String, ByRef dt As DataTable, ByVal ParamArray values() As Object)
        Try
            DB.objCmd.CommandText = sql
            For i As Integer = 0 To values.Length - 1
                DB.objCmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(dt)
        Finally
            DB.objCmd.Parameters.Clear()
        End Try
    End Sub
End Class
