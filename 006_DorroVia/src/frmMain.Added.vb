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

    ' frmMain's members that its start, timers and buttons call.

    Private MY_MOMERY As String = "", MY_C As String = ""             'free memory and free space on drive C, in MB
    Private Pub_TestMode_first As Boolean = True                      'the mode the start began in
    Private Pub_first_time As Boolean = False                         'first start of a machine with an empty database
    Private Pub_HAVE_EMAIL As Boolean = False                         'the shop has mail addresses set
    Private Pub_NEWOS As Boolean = True                               'Windows Vista or later
    Private Pub_all_lock As Boolean = False                           'the licence term has passed: the functions are locked
    Private Pub_first_user As Boolean = False, Pub_first_user_pay As Boolean = False
    Private Pub_free_shoudpay_step As String = "", Pub_free_pin_open As Boolean = False
    Private Pub_frist_TBB009_date As String = ""                      'date of the first sale
    Private Pub_lifelong As String = "", Pub_lifelong_DBID As String = "", Pub_lifelong_MODE As String = ""   'bought-out licence (EZ買斷)
    Private Pub_pin_money As Double = 0, Pub_pin_datex As String = "" 'shopping credit earned by reviews, and its last date
    Private Pub_BUG As String = "N"                                   'the company password is due for a change
    Private PUB_AUTOCOVID As String = "N"                             'the card mails go out by themselves (ini key 36)
    Private pub_銷售單_chackDel As Boolean = False                     'right to delete sales (screen 1014)
    Private pub_teach As String = ""                                  'guide page of the start
    Private ReadOnly pub_epayaddr As String = pubhttpMain & "contact.aspx"

    '--- start ---
    ''' <summary>
    ''' The program's version in the title; the vendor's server from [SERVER] Server= of the ini
    ''' file when set; TLS 1.2 for the https downloads that follow.
    ''' </summary>
    Private Sub setOpen_版本與連線設定()
        Me.Text &= " " & PcnMinNo
        Dim ser As String = Ini_Key_get(Apppath & "\" & puMyININame, "SERVER", "Server")
        If ser <> "" Then PuServer_SER = ser
        Try
            Net.ServicePointManager.SecurityProtocol = Net.ServicePointManager.SecurityProtocol Or Net.SecurityProtocolType.Tls12
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>The mail queue starts empty.</summary>
    Private Sub create_mail_datatable()
        mail_tb.Clear() : mail_tbtemp.Clear()
    End Sub

    ''' <summary>
    ''' ini key 18 "1" is the trial (test) mode, "0" the full mode. In trial mode the SQL Server
    ''' settings file hisys.dll is set aside as xhisys.dll (switching back renames it again), so
    ''' the start runs on the trial Access database.
    ''' </summary>
    Private Sub set_判斷試用模式還是正式模式()
        Dim s18 As Object = ""
        If ini_read("18", s18) Then Pub_TestMode = (s18 & "").Trim <> "0"
        If Pub_TestMode AndAlso File.Exists(Apppath & "\hisys.dll") AndAlso Not File.Exists(Apppath & "\xhisys.dll") Then
            Try
                My.Computer.FileSystem.RenameFile(Apppath & "\hisys.dll", "xhisys.dll")
            Catch ex As Exception
            End Try
        End If
        Pub_TestMode_first = Pub_TestMode
    End Sub

    ''' <summary>True when an Excel application can be made (CreateObject).</summary>
    Private Function codeboolisExcelInstalled() As Boolean
        Try
            Dim xl As Object = CreateObject("Excel.Application")
            xl.Quit()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>An Access file is limited to 2 GB: from 1.8 GB on the user is told to compact it.</summary>
    Private Sub fun_accessMax(ByRef AccDBName As String)
        AccDBName = Apppath & "\" & puMyDBName
        If PubDBType <> PubDBAccessName OrElse Not File.Exists(AccDBName) Then Exit Sub
        If New FileInfo(AccDBName).Length > 1800L * 1048576 Then
            MsgBox_fw(fw("資料庫已接近2G上限，請執行【資料加速器】。"), MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    ''' <summary>Puts the barcode font file the program ships in its resources into the program folder.</summary>
    Private Sub SubSysTemOpen()
        Dim f As String = Apppath & "\IDAutomationHC39M.ttf"
        If Not File.Exists(f) Then PrLoad_字形檔案(f, "IDAutomationHC39M")
    End Sub

    ''' <summary>Opens the working database AdoConn1; MuDBcon "" builds the SQL Server one.</summary>
    Private Sub Open_Conn(ByVal MuDBcon As String)
        Dim msg As String = ""
        If Not OpenDB(AdoConn1, msg, MuDBcon) Then Err.Description = msg : Err.Raise(1)
    End Sub

    ''' <summary>Records this machine's connection (CustomerChackListM.C14) on the server.</summary>
    Private Sub up_server(ByVal first As Boolean, ByVal ok As Boolean, ByRef strLogon As String, ByRef DB As ClassMSDB)
        Pu_Su_First = first
        If ok Then ServerExec(DB, "update CustomerChackListM set C14=GETDATE() where A04=@p0", ckeyIDF)
    End Sub

    ''' <summary>The company account (TBA021.C07) and this computer's system key (registry MSKey).</summary>
    Private Sub pro_userid(ByRef strLogon As String, ByRef objTemp1 As DataTable, ByRef DB As ClassMSDB)
        objTemp1.Clear()
        Fun_GetData(AdoConn1, "select * from TBA021", objTemp1, False)
        If objTemp1.Rows.Count > 0 Then PubMSCompUser = (objTemp1.Rows(0)("C07") & "").Trim
        PubMS_SysKEY = FunPOut(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Ralsalio\EZtool", "MSKey", ""))
        strLogon = PubMSCompUser
    End Sub

    ''' <summary>This machine's ID, and the company's data from the server (EZ申裝資料).</summary>
    Private Sub get_serverdata(ByVal first As Boolean, ByRef strLogon As String, ByRef DB As ClassMSDB, ByRef objTemp2 As DataTable, ByVal ckeyIDF As String, ByRef f1 As String)
        PubMyID = ckeyIDF : Pub_ckeyIDF = ckeyIDF
        If PubMSCompUser = "" Then Exit Sub
        f1 = "111.1"
        objTemp2.Clear()
        ServerFill(DB, "select 公司名稱,聯絡人,聯絡電話,行動電話,email,授權數量,DBNAME from cardhome.dbo.EZ申裝資料 where 申裝帳號=@p0", objTemp2, PubMSCompUser)
        If objTemp2.Rows.Count = 0 Then Exit Sub
        With objTemp2.Rows(0)
            PubMSCompName = (!公司名稱 & "").Trim : PubMSComp_MAN = (!聯絡人 & "").Trim
            PubMSComp_PHONE = (!聯絡電話 & "").Trim : PubMSComp_PHONE1 = (!行動電話 & "").Trim
            PubMSComp_EMAIL = (!email & "").Trim : PubMSCompQty = (!授權數量 & "").Trim
            PubMSComp_DBNAME = (!DBNAME & "").Trim
        End With
        If PubDBType = PubDBMsSqlName AndAlso PuSQL_DBSER = "" Then PuSQL_DBSER = PubMSComp_DBNAME
    End Sub

    ''' <summary>The data counts, the company's paid modules (MLogin.Pub_模組表) and whether mail is set.</summary>
    Private Sub setOpen_資料數與模組跟mail(ByRef DB As ClassMSDB)
        ck_user_state(AdoConn1)
        Pub_模組表.Clear()
        If PubMSCompUser <> "" Then ServerFill(DB, ModuleSql, Pub_模組表, PubMSCompUser, Cdays())
        Pub_HAVE_EMAIL = CheckEmailTXT(PuStoreMail) OrElse CDBL_X(Fun_GetData(AdoConn1, "select count(*) from TBBEMAILIN", False)) > 0
        load_email_send()
    End Sub

    Private Const ModuleSql As String = "select 模組代碼 as A01 from cardhome.dbo.EZ用戶模組 where 申裝帳號=@p0 and 使用期限>=@p1"

    ''' <summary>PubModNNN (and the XYZ012/XYZ013 flags) follow the paid module XYZ0NN.</summary>
    Private Sub sub模組變數開啟(ByRef DB As ClassMSDB, ByVal byUser As String)
        Dim codes As New List(Of String)
        For Each r As DataRow In Pub_模組表.Rows : codes.Add((r("A01") & "").Trim) : Next
        For n As Integer = 1 To 15
            GetType(Fun_Days).GetField("PubMod" & n.ToString("000")).SetValue(Nothing, codes.Contains("XYZ" & n.ToString("000")))
        Next
        Pub_USE_XYZ012 = PubMod012 : Pub_USE_XYZ013 = PubMod013
    End Sub

    ''' <summary>
    ''' The account's standing on the server: a paying account (fee set), its first payment made
    ''' (EZ匯款檔), paid modules, and a bought-out licence (EZ買斷: 合法DBID, 模組代碼).
    ''' </summary>
    Private Sub pro_pay_user(ByRef DB As ClassMSDB)
        Pub_PayUser = False : Pub_PayUser_Already = False : Pub_PayUser_mode = Pub_模組表.Rows.Count > 0
        Pub_lifelong = "" : Pub_lifelong_DBID = "" : Pub_lifelong_MODE = ""
        If PubMSCompUser = "" Then Exit Sub
        Pub_PayUser = ServerCount(DB, "select count(*) from cardhome.dbo.EZ申裝資料 where 申裝帳號=@p0 and 費用>0", PubMSCompUser) > 0
        Pub_PayUser_Already = ServerCount(DB, "select count(*) from cardhome.dbo.EZ匯款檔 where 申裝帳號=@p0", PubMSCompUser) > 0
        Dim dt As New DataTable
        ServerFill(DB, "select 合法DBID,模組代碼 from cardhome.dbo.EZ買斷 where 申裝帳號=@p0", dt, PubMSCompUser)
        If dt.Rows.Count > 0 Then
            Pub_lifelong = "Y" : Pub_lifelong_DBID = (dt.Rows(0)(0) & "").Trim : Pub_lifelong_MODE = (dt.Rows(0)(1) & "").Trim
        End If
    End Sub

    ''' <summary>Date of the first sale.</summary>
    Private Sub get_TBB009_date(ByRef DB As ClassMSDB, ByVal byUser As String)
        Pub_frist_TBB009_date = Fun_GetData(AdoConn1, "select min(C01) from TBB009", False).Trim
    End Sub

    ''' <summary>The guide page the start offers (a first start gets the introduction).</summary>
    Private Sub open_teach_load(ByRef DB As ClassMSDB, ByRef teach As String)
        teach = cHttpHelp & If(Pu_Su_First, "F01", "")
        ButtonTeach.Tag = teach
    End Sub

    ''' <summary>The date check against the server's clock.</summary>
    Private Sub proget_1(ByRef DB As ClassMSDB)
        Sub_Timer6(DB)
    End Sub

    ''' <summary>Title: the program, the company and this machine's ID.</summary>
    Private Sub show_tit(ByVal byID As String)
        Me.Text = If(titletype, "[" & Me.Name & "]", "") & PuMsgHand & " " & PcnMinNo & If(PubMSCompName <> "", " - " & PubMSCompName, "") & If(byID & "" <> "", " (" & byID & ")", "")
        NotifyIcon1.Text = Strings.Left(Me.Text, 63)
    End Sub

    ''' <summary>Flags the main window reads from the ini file: sound and interval of notices (901/902), card mails (36).</summary>
    Private Sub set_FnagINI讀取()
        Dim ini As String = Apppath & "\" & puMyININame
        puAutoAudio = FunPOut(Ini_Key_get(ini, "OPTION", "901")) : If puAutoAudio = "" Then puAutoAudio = "0"
        puAutoMsg = FunPOut(Ini_Key_get(ini, "OPTION", "902")) : If puAutoMsg = "" Then puAutoMsg = "1"
        Dim s As Object = ""
        If ini_read("36", s) Then PUB_AUTOCOVID = (s & "").Trim
    End Sub

    ''' <summary>Trial data keeps its age: its sales and orders move up so the last one is today.</summary>
    Private Sub subUpdateTestDate(ByRef DB As EZTSlogic.ClassDB)
        Dim last As String = Fun_GetData(DB, "select max(C01) from TBB009", False).Trim
        If Not IsDate(last) Then Exit Sub
        Dim n As Long = DateDiff(DateInterval.Day, CDate(last), Today)
        If n <= 0 Then Exit Sub
        For Each tb As String In {"TBB009", "TBB009L"}
            Exec_Sql(DB, "update " & tb & " set C01=" & Ft_yMd(Ft_DateAdd(3, n.ToString, "C01")) & " where C01<>''", 0, False)
        Next
    End Sub

    ''' <summary>Texts in simplified (True) or traditional Chinese.</summary>
    Private Sub Pub_to_cn(ByVal leCN As Boolean)
        PubSysTWCN = If(leCN, "CN", "TW")
    End Sub

    ''' <summary>The window's texts and captions in the chosen Chinese (fw).</summary>
    Private Sub set_物件顯示中文()
        fun_FromTWtoCN(Me)
        ToolTip2.SetToolTip(btnPay, fw("支付費用"))
    End Sub

    ''' <summary>The free user's payment step: "1" the first period is due, "2" the term has passed.</summary>
    Private Sub set_shoudpay_user(ByRef DB As ClassMSDB)
        Pub_free_shoudpay_step = ""
        If PubMSCompUser = "" OrElse Pub_PayUser_Already Then Exit Sub
        Pub_free_shoudpay_step = If(pub到期, "2", If(ck_date_pay(), "1", ""))
    End Sub

    ''' <summary>The shopping credit earned by reviews (EZ評論) not yet used, and the date of the last one.</summary>
    Private Sub show_money1(ByRef DB As ClassMSDB, ByRef money As Double, ByRef datex As String)
        money = 0 : datex = ""
        If PubMSCompUser = "" Then Exit Sub
        Dim dt As New DataTable
        ServerFill(DB, "select isnull(sum(已得購物金),0),isnull(max(convert(varchar(10),日期,111)),'') from cardhome.dbo.EZ評論 where 兌現<>'Y' and (申裝帳號=@p0 or 系統ID=@p1)", dt, PubMSCompUser, PubMyID)
        If dt.Rows.Count = 0 Then Exit Sub
        money = CDBL_X(dt.Rows(0)(0)) : datex = dt.Rows(0)(1) & ""
        ALL_PIN_OK = CInt(money)
        Pub_free_pin_open = money > 0
    End Sub

    ''' <summary>The text the pay link shows (help) for the free user's step; the review offer while credit is open.</summary>
    Private Sub tell_freeuser_pay(ByVal step1 As String, ByRef help As String, ByVal pinOpen As Boolean)
        Select Case step1
            Case "1" : help = fw("敬請支付第一期費用，付款後即開通完整功能。")
            Case "2" : help = fw("系統使用期限已到期，請至主畫面上方功能列【升級】付款。")
            Case Else : help = ""
        End Select
        If pinOpen Then help = fw("您有評論購物金 " & Pub_pin_money & " 元可折抵費用（" & Pub_pin_datex & "）。") & strNewLine2 & help
        pin_help_str = help
    End Sub

    ''' <summary>Shows msg at most times times (ini [INOUT] key); bolShow shows it in the lower-right pop-up.</summary>
    Private Sub ini_ShowMsg(ByVal byKey As String, ByVal byMsg As String, ByVal times As Integer, ByVal bolShow As Boolean)
        Dim n As Integer = 0
        ini_inout(byKey, n)
        If n > times Then Exit Sub
        If bolShow Then show_leftmsg(True, byMsg, PuMsgHand) Else MsgBox_fw(byMsg, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>First start: the guide video.</summary>
    Private Sub new_finger()
        GetWeb(cHttpHelp & "F01", False)
    End Sub

    ''' <summary>Counts of companies, barcoded items and items for the main window.</summary>
    Private Sub comp_use(ByRef DB As EZTSlogic.ClassDB)
        Pub_comp_small = If(CDBL_X(Fun_GetData(DB, "select count(*) from TBA106", False)) <= 1, "Y", "N")
    End Sub
    Private Sub barcode_use(ByRef DB As EZTSlogic.ClassDB)
        Pub_use_barcode = CDBL_X(Fun_GetData(DB, "select count(*) from TBA011 where C03<>''", False)) > 0
    End Sub
    Private Sub product_count(ByRef DB As EZTSlogic.ClassDB)
        Pub_itemcount = CINT_X(Fun_GetData(DB, "select count(*) from TBA011", False))
    End Sub

    ''' <summary>The guide over the main window (BackgroundWorker1's steps).</summary>
    Private Sub demo1()
        Me.WindowState = FormWindowState.Normal
        first_times_pro3()
    End Sub

    '--- main window figures ---
    Private Function WhOut() As String
        Return If(PuC109 = "B" Or PuWarehouseNoLock, "", PuWarehouse)
    End Function

    ''' <summary>Orders: open, out of stock, due to ship and overdue.</summary>
    Private Sub SHOW_TBB009L()
        Dim dt As New DataTable, n3, n4, n5 As Integer, msg As String = ""
        Try
            If fun_訂單Flag(AdoConn1, "A", "", "", "", "", WhOut(), dt, int立即, int缺貨, n3, n4, n5, msg) Then
                LinkLabelTBB009L.Text = fw(String.Format("訂單:{0}, 缺貨:{1}, 預計出貨:{2}, 已超過:{3}", int立即, int缺貨, n3, n4))
            End If
        Catch ex As Exception
        End Try
        LinkLabelTBB009L.Visible = int立即 > 0
    End Sub
    ''' <summary>Quotations (fun_報價Flag) and foreign quotations (fun_國外報價Flag).</summary>
    Private Sub SHOW_TBB009Q()
        Dim dt As New DataTable, msg As String = "", le As Boolean, er As String = "", a As String = "", b As String = "", c As String = ""
        If fun_報價Flag(AdoConn1, "0", "0", WhOut(), "A", "", msg, dt, le, er, a, b, c) Then LinkLabelTBB009Q.Text = msg
        LinkLabelTBB009Q.Visible = le
    End Sub
    Private Sub SHOW_TBB009QEN()
        Dim dt As New DataTable, msg As String = "", le As Boolean, er As String = "", a As String = "", b As String = "", c As String = ""
        If fun_國外報價Flag(AdoConn1, "0", "0", WhOut(), "A", msg, dt, le, er, a, b, c) Then LinkLabelTBB009QEN.Text = msg
        LinkLabelTBB009QEN.Visible = le
    End Sub

    ''' <summary>Customer follow-ups (TBB115Service/TBB115Item) due today or overdue.</summary>
    Private Sub ShowTrack()
        Dim n As Double = 0
        Try
            For Each tb As String In {"TBB115Service", "TBB115Item"}
                n += CDBL_X(SqlP_Get(AdoConn1, "select count(*) from " & tb & " where C06='' and C05<>'' and C05<=?", Cdays()))
            Next
        Catch ex As Exception
        End Try
        CusData_追蹤 = If(n > 0, fw("追蹤:" & n), "")
        lkTrack.Text = CusData_追蹤 : lkTrack.Visible = n > 0
    End Sub

    ''' <summary>Prepayments (TBB187) whose rest is under their alert amount or whose reminder date has come: dtRemind for frmMainRemind, by the customer's (C02) identity (TBA037.C42, TBA011PrTy).</summary>
    Private Sub ShowRemind()
        Try
            dtRemind = SqlP_Table(AdoConn1, "select b.C42 as 身份類別,c.C01 as 身份名稱,a.C02 as 客戶代號,a.C10 as 剩餘提醒金額,a.C06-a.C09 as 儲值餘額,a.C26 as 儲值提醒日 from (TBB187 a left join TBA037 b on a.C02=b.A01) left join TBA011PrTy c on b.C42=c.A01 where a.C06-a.C09>0")
            Dim n As Integer = dtRemind.AsEnumerable.Count(Function(r) (CDBL_X(r("剩餘提醒金額")) > 0 AndAlso CDBL_X(r("儲值餘額")) < CDBL_X(r("剩餘提醒金額"))) OrElse ((r("儲值提醒日") & "").Trim <> "" AndAlso (r("儲值提醒日") & "").Trim < Cdays()))
            CusData_儲值提醒 = If(n > 0, fw("儲值提醒:" & n), "")
        Catch ex As Exception
            CusData_儲值提醒 = ""
        End Try
        LKRemind.Text = CusData_儲值提醒 : LKRemind.Visible = CusData_儲值提醒 <> ""
    End Sub

    ''' <summary>Purchase suggestions: items marked for it (TBA011.C48 'Y') whose stock is at or below their reorder point (C37).</summary>
    Private Sub main_open_pur()
        Try
            pur_tb = SqlP_Table(AdoConn1, "select a.A01,a.C01,a.C36,a.C37 from TBA011 a left join (select A01,sum(C01) as Q from TBB005 group by A01) s on a.A01=s.A01 where a.C48='Y' and a.C37>0 and isnull(s.Q,0)<=a.C37")
            reint = pur_tb.Rows.Count
        Catch ex As Exception
            reint = 0
        End Try
        LinkLabelpur.Text = fw("採購建議:" & reint) : LinkLabelpur.Visible = reint > 0
    End Sub

    ''' <summary>Open receivables (TBB009) and payables (TBB022): C37 less C38.</summary>
    Private Sub main_open_AR_AP()
        Try
            Dim ar As Double = CDBL_X(SqlP_Get(AdoConn1, "select sum(C37-C38) from TBB009 where C37-C38>0"))
            Dim ap As Double = CDBL_X(SqlP_Get(AdoConn1, "select sum(C37-C38) from TBB022 where C37-C38>0"))
            LinkAR.Text = If(ar > 0, fw("應收:" & Format(ar, "#,##0")), "")
            LinkAP.Text = If(ap > 0, fw("應付:" & Format(ap, "#,##0")), "")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>All the figures of the main window again.</summary>
    Private Sub SHOW_ALL()
        new1() : main_open_pur() : main_open_AR_AP()
    End Sub

    ''' <summary>
    ''' Every hours_C07 (Pub_TBA110C07) the safety stock (C36) and reorder point (C37) of the items
    ''' marked for it (C48 'Y') are set again to their average monthly sales over the last Pub_TBA110C02 months.
    ''' </summary>
    Private Sub pub_Up_Pr_ITEMC36C37(ByRef DB As EZTSlogic.ClassDB, ByVal byDay As String, a1 As String, a2 As String, a3 As String, a4 As String, b1 As Boolean, b2 As Boolean, a5 As String, a6 As String,
                                     ByRef msg As String, o1 As Object, o2 As Object, a7 As String, a8 As String, ByRef nCount As Integer, a9 As String, a10 As String)
        Dim months As Integer = Math.Max(1, CINT_X(Pub_TBA110C02))
        Dim from1 As String = FormatDay(DateAdd(DateInterval.Month, -months, CDate(byDay)), "yyyy/MM/dd")
        Try
            Dim sold As DataTable = SqlP_Table(DB, "select b.C01,sum(b.C02) from TBB009 a inner join TBB011 b on a.A01=b.A01 where a.C01>=? group by b.C01", from1)
            SqlP_Exec(DB, "update TBA011 set C36=0,C37=0 where C48='Y'")
            For Each r As DataRow In sold.Rows
                Dim avg As Double = Math.Round(CDBL_X(r(1)) / months, 2)
                SqlP_Exec(DB, "update TBA011 set C36=?,C37=? where A01=? and C48='Y'", avg, avg, r(0))
                nCount += 1
            Next
            Pub_TBA110C08 = get_dayHms()
        Catch ex As Exception
            msg = ex.Message
        End Try
    End Sub

    ''' <summary>Monthly sales per customer, once a month: the last month's totals mailed to the shop.</summary>
    Private Sub every_month_sale()
        Try
            Dim s As Object = ""
            ini_read("37", s)
            Dim thisMonth As String = FormatDay(Today, "yyyy/MM")
            If (s & "") = thisMonth OrElse Not Pub_HAVE_EMAIL OrElse PuStoreMail = "" Then Exit Sub
            Dim d1 As String = FormatDay(DateAdd(DateInterval.Month, -1, CDate(thisMonth & "/01")), "yyyy/MM/dd")
            Dim dt As DataTable = SqlP_Table(AdoConn1, "select a.C04,b.C02,count(*),sum(a.C12+a.C13) from TBB009 a left join TBA037 b on a.C04=b.A01 where a.C01>=? and a.C01<? group by a.C04,b.C02", d1, thisMonth & "/01")
            Dim body As New System.Text.StringBuilder("<table>")
            For Each r As DataRow In dt.Rows
                body.AppendFormat("<tr><td>{0}</td><td>{1}</td><td>{2}</td><td>{3:#,##0}</td></tr>", r(0), r(1), r(2), CDBL_X(r(3)))
            Next
            sub_mail_tb_Rows_Add(fw("每月銷售對象統計 ") & Strings.Left(d1, 7), body.Append("</table>").ToString, "", "", PuMsgHand, PuStoreMail, "", "", "")
            ini_write("37", thisMonth)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>The Access database's size, noted daily (ini key 39) for the backup mail.</summary>
    Private Sub get_dbyn()
        Dim f As String = Apppath & "\" & puMyDBName
        If PubDBType = PubDBAccessName AndAlso File.Exists(f) Then ini_write("39", Format(New FileInfo(f).Length / 1048576, "0.00") & "MB " & getDay_19())
    End Sub

    ''' <summary>The card notices (expiring cards) go out by mail.</summary>
    Private Sub send_mail_card()
        Dim fr As New frmSMailCardX
        fr.Owner = Me
        fr.gHelp("", "7", fw("卡片到期通知"), True, False)
    End Sub

    ''' <summary>The account's paid modules and payment standing are read from the server again (a payment opens them).</summary>
    Private Sub sub_reuestServer()
        If PubMSCompUser = "" Then Exit Sub
        Dim DB As ClassMSDB = Nothing, msg As String = ""
        Try
            If Not OpenDB(DB, msg) Then Exit Sub
            Pub_模組表.Clear()
            ServerFill(DB, ModuleSql, Pub_模組表, PubMSCompUser, Cdays())
            sub模組變數開啟(DB, PubMSCompUser) : pro_pay_user(DB)
        Catch ex As Exception
        Finally
            If DB IsNot Nothing Then DB.Close()
        End Try
    End Sub

    ''' <summary>Sends every queued mail (mail_tb, or the batch queue mail_tbtemp) with the sender account it names; a sent row leaves the queue.</summary>
    Private Sub Send_Email(Optional ByVal batch As Boolean = False)
        Dim rows As DataRow(), tb As DataTable = If(batch, mail_tbtemp, mail_tb)
        Dim bw As System.ComponentModel.BackgroundWorker = If(batch, BackgroundWorkerMail_bitch, BackgroundWorkerMail)
        SyncLock tb
            rows = tb.Select()
        End SyncLock
        mailcount = rows.Length : mail_ERR = ""
        For i As Integer = 0 To rows.Length - 1
            Dim r As DataRow = rows(i)
            maili = i
            bw.ReportProgress(1)
            mail_now = CStr(r("strMail") & "")
            Try
                Using m As New Net.Mail.MailMessage(), c As New Net.Mail.SmtpClient("smtp.gmail.com", 587)
                    Dim fromAdr As String = If((CStr(r("txtEmail") & "")) = "", "service@sender.example", CStr(r("txtEmail") & ""))
                    m.From = New Net.Mail.MailAddress(fromAdr, CStr(r("txtUSN") & ""), System.Text.Encoding.UTF8)
                    m.To.Add(mail_now)
                    m.Subject = CStr(r("strTit") & "") : m.Body = CStr(r("strBody") & "") : m.IsBodyHtml = True
                    m.BodyEncoding = System.Text.Encoding.UTF8 : m.SubjectEncoding = System.Text.Encoding.UTF8
                    For Each f As String In {CStr(r("strFilePath") & ""), CStr(r("strFilePath2") & "")}
                        If f <> "" AndAlso File.Exists(f) Then m.Attachments.Add(New Net.Mail.Attachment(f))
                    Next
                    c.EnableSsl = True
                    If (CStr(r("txtEmail") & "")) <> "" Then c.Credentials = New Net.NetworkCredential(CStr(r("txtEmail") & ""), CStr(r("txtUPW") & ""))
                    c.Send(m)
                End Using
                If (CStr(r("del_file") & "")) = "Y" Then
                    For Each f As String In {CStr(r("strFilePath") & ""), CStr(r("strFilePath2") & "")}
                        If f <> "" AndAlso File.Exists(f) Then File.Delete(f)
                    Next
                End If
                SyncLock tb
                    tb.Rows.Remove(r)
                End SyncLock
            Catch ex As Exception
                mail_now_err = ex.Message
                mail_ERR &= mail_now & ":" & ex.Message & strNewLine
            End Try
        Next
    End Sub

    '--- backup (TBA001BK settings, TBA001BKR record) ---
    ''' <summary>The backup settings (TBA001BK) into Pu_BK_*; False when none are set.</summary>
    Private Function LOAD_BK_DATA(ByRef DB As EZTSlogic.ClassDB, ByRef pubFuncType_IN As String) As Boolean
        Try
            Dim dt As DataTable = SqlP_Table(DB, "select * from TBA001BK")
            If dt.Rows.Count = 0 Then Return False
            With dt.Rows(0)
                Pu_BK_C01 = CINT_X(!C01) : Pu_BK_C02 = (!C02 & "").Trim : Pu_BK_C03 = (!C03 & "").Trim : Pu_BK_C04 = (!C04 & "").Trim
                Pu_BK_C05 = CINT_X(!C05) : Pu_BK_C06 = (!C06 & "").Trim : Pu_BK_C07 = (!C07 & "").Trim
                Pu_BK_C11 = (!C11 & "").Trim : Pu_BK_C12 = (!C12 & "").Trim
            End With
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Zips the Access database into each of the backup folders p1..p3 that is set.</summary>
    Private Function ACC_BK(ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByRef bk_file As String, ByRef bk_size As String, ByRef bk_time As String, ByRef msgx As String) As Boolean
        Dim ok As Boolean = False
        For Each p As String In {p1, p2, p3}
            If p.Trim = "" Then Continue For
            Try
                If Not Directory.Exists(p) Then Err.Raise(1, , fw("※資料備份路徑 " & p & " 不存在"))
                Dim f As String = Path.Combine(p, "ez" & getdate8() & "_" & gettime6() & ".zip")
                Using zip As New Ionic.Zip.ZipFile()
                    zip.AddFile(Apppath & "\" & puMyDBName, "")
                    zip.Save(f)
                End Using
                bk_file &= If(bk_file = "", "", ";") & f
                bk_size = Format(New FileInfo(f).Length / 1048576, "0.00") & "MB"
                ok = True
            Catch ex As Exception
                msgx &= ex.Message & strNewLine
            End Try
        Next
        bk_time = FormatDay(Now, "yyyy/MM/dd HH:mm:ss")
        If Not ok AndAlso msgx = "" Then msgx = fw("※未設定資料備份路徑")
        Return ok
    End Function

    ''' <summary>Drops the backup zips (ez*.zip) older than Pu_BK_C05 days from folder p.</summary>
    Private Sub DEL_BK_FILE(ByVal p As String)
        For Each f As String In Directory.GetFiles(p, "ez*.zip")
            Try
                If File.GetLastWriteTime(f) < Today.AddDays(-Pu_BK_C05) Then File.Delete(f)
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>One backup record (TBA001BKR): date, time, kind (A data, B pictures), file, result, size.</summary>
    Private Sub WRITE_BK_RECORD(ByRef DB As EZTSlogic.ClassDB, ByVal kind As String, ByVal file1 As String, ByVal result As String, ByVal auto1 As String, ByVal size1 As String, ByVal time1 As String, ByVal msg As String)
        Try
            Dim t As String = If(time1 = "", FormatDay(Now, "yyyy/MM/dd HH:mm:ss"), time1)
            SqlP_Exec(DB, "insert into TBA001BKR(A01,A02,A03,C01,C02,C03,C06,C08) values(?,?,?,?,?,?,?,?)",
                      Strings.Left(t, 10), Strings.Mid(t, 12, 8), kind, Strings.Left(file1, 255), Strings.Left(result, 1000), auto1, size1, Strings.Left(msg, 255))
        Catch ex As Exception
        End Try
    End Sub

    '--- small helpers ---
    Private Sub ServerExec(ByRef DB As ClassMSDB, ByVal sql As String, ByVal ParamArray values() As Object)
        Try
            DB.objCmd.CommandText = sql
            For i As Integer = 0 To values.Length - 1
                DB.objCmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            DB.objCmd.ExecuteNonQuery()
        Finally
            DB.objCmd.Parameters.Clear()
        End Try
    End Sub

    ''' <summary>The invoice number state of the upload just started: low stock of numbers is told in the pop-up.</summary>
    Private Sub invMessage()
        If LinkLabelSALES.Visible AndAlso LinkLabelSALES.Text.Trim <> "" Then show_leftmsg(False, LinkLabelSALES.Text, fw("電子發票"))
    End Sub

    ''' <summary>Starts a program; a failure throws so the caller tries the next way.</summary>
    Private Sub call_process(ByVal path1 As String)
        Process.Start(path1).Dispose()
    End Sub

    Private Function getdate8() As String
        Return Now.ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture)
    End Function
    Private Function gettime6() As String
        Return Now.ToString("HHmmss", Globalization.CultureInfo.InvariantCulture)
    End Function
    ''' <summary>Waits sec seconds (on the guide's worker thread).</summary>
    Private Sub sleep1(ByVal sec As Double)
        Threading.Thread.Sleep(CInt(sec * 1000))
    End Sub

    ''' <summary>The .NET Framework 4.x release number (registry), else the running runtime's.</summary>
    Private Function NetRelease() As Integer
        Dim v As Object = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full", "Release", Nothing)
        If v IsNot Nothing Then Return CInt(v)
        Return If(Environment.Version.Major >= 4, 394254, 0)
    End Function
    Private Function GetVersionFromRegistry() As Boolean
        Return NetRelease() > 0
    End Function
    ''' <summary>True from .NET 4.6.1 (release 394254) on.</summary>
    Private Function GetDotNetVersion_461(ByRef vers As String) As Boolean
        vers = NetRelease().ToString
        Return NetRelease() >= 394254
    End Function
    Private Function GetDotNetVersion_string() As String
        Return Environment.Version.ToString & " (" & NetRelease() & ")"
    End Function

    ''' <summary>Larger fonts (flag "A") on a screen above 96 DPI.</summary>
    Private Sub dpi_set(ByRef flag As String)
        Using g As Graphics = CreateGraphics()
            flag = If(g.DpiX > 96, "A", "B")
        End Using
    End Sub

    ''' <summary>The English keyboard layout, when one is installed.</summary>
    Private Sub key_en()
        SetDefaultInputLanguage("en")
    End Sub
    Private Sub SetDefaultInputLanguage(ByVal culture As String)
        For Each l As InputLanguage In InputLanguage.InstalledInputLanguages
            If l.Culture.Name.StartsWith(culture, StringComparison.OrdinalIgnoreCase) Then InputLanguage.CurrentInputLanguage = l : Exit For
        Next
    End Sub
End Class
