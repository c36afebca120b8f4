' Starts the main form: the Load handler shows a splash window with a progress bar, works out
' whether data lives in a local Access file or on SQL Server, and backs up the local file. It then
' checks the machine, server link, licence and user, loads system data and settings, and starts
' the timers. The string f1 holds the number of the last step reached, so a failure message shows
' where startup stopped; any error raised in the sequence ends the program. Set_判定資料庫版本,
' bk_accessdb and sub_DPI are helpers called along that path.
#Region "Imports 連結 "
Imports System.Threading
Imports EZInvoice
Imports EINV.EINV
Imports System.Data.OleDb
Imports System.Math
Imports System.Windows.Forms, System.Management
Imports System.Drawing.Printing
Imports MySharpZip
Imports System.Web
Imports NPOI.HPSF, NPOI.HSSF
Imports NPOI.HSSF.UserModel, NPOI.HSSF.Util
Imports NPOI.SS.UserModel, NPOI.SS.Util
Imports NPOI.POIFS.FileSystem
Imports Aspose.Pdf
Imports PrintTools
#End Region


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "開機啟動"
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim AccDBName As String = "" : Dim strLogon As String = ""
        Dim objTemp1 As New DataTable, objTemp2 As New DataTable
        Dim objCmsDB As ClassMSDB = Nothing, MuDBcon As String = ""
        Dim cTemp As String = "" : Dim ck_serverbool_first As Boolean = False, ck_serverbool As Boolean = False : Dim CkUseA1 As DataTable
        Dim strSQLU As String = ""
        Dim cketDB As String = ""
        ' f1 starts at "100" and is moved forward as each stage begins; the Catch at the end
        ' appends it to the error message.
        LinkAP.Text = "" : LinkAR.Text = "" : Dim f1 As String = "100"
        ToolStripMOMO.Visible = False : ButTest1.Visible = False : ButTest2.Visible = False
        ButTest3.Visible = False : ButTest5.Visible = False : leMainDebug = False
        Me.Icon = MBastIn.AppFromIcon()
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text    '如果要偵測那個表單是那個，用這一句
        My.Forms.frmLogImage.Show() : My.Forms.frmLogImage.ProgressBar1.Visible = True
        My.Forms.frmLogImage.ProgressBar1.Value = 0 : Application.DoEvents()
        ' The worker is started only when idle, because RunWorkerAsync throws if the
        ' BackgroundWorker is already busy.
        If BackgroundWorker_cn.IsBusy = False Then
            BackgroundWorker_cn.RunWorkerAsync()
        End If
        setOpen_版本與連線設定()
        ' The first four characters of Cdays() are read as the year; a value under 1800 is treated
        ' as a non-Western calendar setting, and the program is ended with instructions to switch
        ' it.
        If Convert.ToInt32(Cdays().Substring(0, 4)) < 1800 Then
            MsgBox_fw(fw("電腦日期設定錯誤，請檢查您作業系統的日期是否異常，或是未將它設成【西元yyyy/MM/dd】。") & strNewLine & strNewLine & fw("請至控制台將【日期和時間】【變更日期和時間】【變更行事曆設定】【月曆類型】設定成【西元】。"), MsgBoxStyle.OkOnly, "")
            END1(False, "", Nothing)
        End If
        create_mail_datatable() : set_everyone(Apppath) : set_判斷試用模式還是正式模式()
        file_download_fileName() : Application.DoEvents() : first_download() : Application.DoEvents()
        ' When hisys.dll is present next to the program, test mode is turned off for both flags.
        If My.Computer.FileSystem.FileExists(Apppath & "\hisys.dll") Then : Pub_TestMode = False : Pub_TestMode_first = False : End If
        If codeboolisExcelInstalled() = False Then
            MsgBox_fw(fw("EzTooL偵測到您的電腦未安裝 Microsoft Office Excel。") & strNewLine2 & _
                fw("可能會導至系統異常。") & strNewLine2 & _
                fw("在執行EzTooL前，請先安裝「Microsoft Office Excel 2003 以上版本」。") & strNewLine2 & _
                fw("請勿安裝隨機試用版或簡易版。"), MsgBoxStyle.OkOnly, "")
        End If
        fun_Delxls() : fun_accessMax(AccDBName) : Application.DoEvents()
        ' Every Err.Raise inside this Try jumps to the Catch below, which reports the step in f1
        ' and ends the program.
        Try
            f1 = "101"
            If PubDBType = "ACCESS" Then
                ' The disk-space check applies only to Access: when MY_C is under 200 (the message
                ' speaks of megabytes), startup stops with that message.
                If ck_compu_userX(MY_MOMERY, MY_C) Then   '檢查磁碟空間
                    If CDBL_X(MY_C) < 200 Then
                        Err.Description = fw("錯誤!!您的 磁碟機 C  可用空間小於200M，無法執行本系統，") & strNewLine2 & fw("請清除 磁碟機C 不必要的檔案後再執行本系統。 ")
                        Err.Raise(1)
                    End If
                End If
            End If
            f1 = "102" : Set_判定資料庫版本(cTemp) : ShowProgress(10) : Application.DoEvents()
            leMsgLoad = True : f1 = "103" : SubSysTemOpen() : ToolStripLabel1.Text = DateTime.Now.ToString("MM/dd", System.Globalization.CultureInfo.InvariantCulture) & strNewLine & Format(TimeOfDay, "HH:mm")
            f1 = "104" : sub_DPI() : ShowProgress(10) : Application.DoEvents() : f1 = "105"
            bk_accessdb(PuMyDBBackUp, PuMyDBBackUpZip) : ShowProgress(10) : Application.DoEvents() : f1 = "106"
            ck_Server(ck_serverbool_first, objCmsDB, MuDBcon, strLogon, strSQLU, ckeyIDF, ck_serverbool, f1) : f1 = "107"
            ck_compu_user(objCmsDB) : ShowProgress(10) : Application.DoEvents() : f1 = "108"
            ' This inner Try covers connection, user, server data and licence work; its Catch
            ' re-raises, so the outer Catch handles the report.
            up_server(ck_serverbool_first, ck_serverbool, strLogon, objCmsDB) : Try : f1 = "109" : Open_Conn(MuDBcon)
                ShowProgress(10) : Application.DoEvents() : f1 = "110" : pro_userid(strLogon, objTemp1, objCmsDB)
                ShowProgress(10) : Application.DoEvents() : f1 = "111" : get_serverdata(ck_serverbool_first, strLogon, objCmsDB, objTemp2, ckeyIDF, f1)
                ShowProgress(10) : Application.DoEvents() : f1 = "112"
                SubLoadSysData(AdoConn1, objCmsDB, ckeyIDF) : ShowProgress(10) : Application.DoEvents()

                Select Case PubDBType
                    Case "ACCESS" : ToolStripUp.Visible = True
                    Case "MSSQL" : ToolStripUp.Visible = False
                End Select

                f1 = "113" : setOpen_資料數與模組跟mail(objCmsDB) : f1 = "114"
                sub模組變數開啟(objCmsDB, PubMSCompUser) : f1 = "115" : pro_pay_user(objCmsDB) : f1 = "116"
                get_TBB009_date(objCmsDB, PubMSCompUser) : f1 = "117" : open_teach_load(objCmsDB, pub_teach) : f1 = "118"
                proget_1(objCmsDB) : f1 = "119" : show_vis() : f1 = "120"
                pri_open登入畫面(True)
                ShowProgress(5) : Application.DoEvents() : f1 = "121" : ck_reg(ck_serverbool_first, strLogon, objCmsDB, objTemp2, ckeyIDF)
                ' The .NET version string is written to the licence row matched by company account
                ' and system ID; single quotes in both keys are doubled so they stay inside the
                ' SQL literals.
                f1 = "122" : strLogon = String.Format("Update cardhome.dbo.EZ授權電腦 set NetViso={0}",
                                                      SqlInsert(GetDotNetVersion_string(), False))
                strLogon &= " where 企業帳號='" & Replace(PubMSCompUser, "'", "''") & "' and 系統ID='" & Replace(PubMS_SysKEY, "'", "''") & "'"
                objCmsDB.objCmd.CommandText = strLogon : objCmsDB.objCmd.ExecuteNonQuery()
                Try
                    ' Any error from this permission call is ignored and startup goes on.
                    Call EZ_POWER("1014", True, True, pub_銷售單_chackDel, True, Nothing, Nothing, Nothing, Nothing, True)
                Catch ex As Exception

                End Try
                ' The ini value is a number of minutes for the automatic card export; "15" gives a
                ' deadline of now plus 15 minutes, while values below 10 leave the deadline unset.
                cketDB = "" : ini_rw(pub_刷卡轉出定義, pub_刷卡轉出_時間, cketDB, False, True)
                If CDBL_X(cketDB) >= 10 Then : pub_AutoCardExcelEND = DateTime.Now.AddMinutes(CINT_X(cketDB)) : End If
                ShowProgress(5) : Application.DoEvents()
                SetFontSize(Me)
                Application.DoEvents()
                f1 = "123"
                show_tit(ckeyIDF)
                f1 = "124"

                tescho(AA01, False, AA03, False, "")
                f1 = "125"
                set_FnagINI讀取()
                Pub_access_havedata = access_havedata()
                f1 = "126"
                ' The first-run flag is set only when ck_first_times reports a first start, and
                ' then it is true only if the Access database has no data.
                If ck_first_times(PubMyID) Then
                    If Pub_access_havedata = True Then
                        Pub_first_time = False
                    Else
                        Pub_first_time = True
                    End If
                End If
                f1 = "127" : CkUseA1 = New DataTable()
                CK_DateOver(msglock, objCmsDB, CkUseA1)
                f1 = "128"
                ' The licence check runs only with a company account: FunLegal returning True
                ' stops startup with reason PuC63, and PuC49 = "B" only warns that the system will
                ' close at PuC64.
                If PubMSCompUser <> "" Then
                    If FunLegal(objCmsDB) Then
                        Err.Description = "系統無法使用。" & strNewLine & "原因：" & PuC63 : Err.Raise(1)
                    ElseIf PuC49 = "B" Then
                        MsgBox_fw("敬告!!系統即將在" & PuC64 & "關閉，您將無法繼續使用本系統。" & strNewLine & "原因：" & PuC63, MsgBoxStyle.OkOnly, "")
                    End If
                End If
                f1 = "129"
                ' For Access, test mode refreshes the trial date, while non-test mode with an
                ' empty local database calls Pub_to_cn(False).
                If PubDBType = "ACCESS" Then
                    If Pub_TestMode Then subUpdateTestDate(AdoConn1)
                    If Pub_TestMode = False And Pub_access_havedata = False Then
                        Pub_to_cn(False)
                    End If
                End If
                Timer1.Enabled = True : Timer1.Start()
                ' Timer7 is started only for SQL Server; the other timers run for both database
                ' types.
                If PubDBType = "MSSQL" Then
                    Timer7.Enabled = True : Timer7.Start()
                End If
                TimerRunSendMail.Enabled = True : ShowProgress(5) : f1 = "130"
            Catch ex As Exception
                Err.Description = Err.Description : Err.Raise(1)
            End Try
            PuC41 = "Y" : f1 = "132" : CHVIS_畫面處理() : f1 = "133" : ms_ttf(Me, "微軟正黑體") : f1 = "134" : pub_ConvStr()
            TimerALL.Enabled = True : f1 = "135" : set_物件顯示中文()
            ' times1 is how many PuC32-minute intervals fit into a day: PuC32 "30" gives Fix(1440
            ' / 30) = 48 and min1 = 30.
            f1 = "136" : times1 = Fix(1440 / CDbl(PuC32)) : min1 = Convert.ToInt32(PuC32) : f1 = "137" : fun_FromTWtoCN(Me)
            If PuUC06 <> "Y" Then btnPay.Visible = False
            f1 = "138" : set_shoudpay_user(objCmsDB) : show_money1(objCmsDB, Pub_pin_money, Pub_pin_datex)

        Catch ex As Exception
            Dim tMsg2 As String = ""
            ' A message containing "EZ2" gets an extra note that the user was judged inactive for
            ' over a month.
            If InStr_fw(Err.Description, "EZ2") <> 0 Then tMsg2 = strNewLine & strNewLine & "【由於您超過一個月沒操作軟體，判斷為無效用戶，需重新申裝】"

            ' A server-unreachable error opens frmMsgShow with the system ID so the user can quote
            ' it; any other error shows a message box with the step in f1 and the last four
            ' characters of the stack trace in its title.
            If InStr_fw(Err.Description, "【系統無法與EzTooL伺服器連線】") <> 0 Then
                Dim fr As New frmMsgShow
                fr.Owner = Me : fr.TxtA01.Text = get_sysid() : fr.LabelErrmsg.Text = Err.Description
                fr.ShowDialog()
            Else
                MsgBox_fw(ErrStr(ex, Err, True) & tMsg2 & vbCrLf & f1, MsgBoxStyle.OkOnly, "【EzTooL】-訊息" & Strings.Right(ex.StackTrace.ToString(), 4))
            End If
            NotifyIcon1.Visible = False
            END1(False, "", Nothing)
        Finally
            ' The server helper is closed and the temporary tables and splash window are released
            ' whether or not loading succeeded.
            If objCmsDB IsNot Nothing Then objCmsDB.Close()
            objTemp1.Dispose() : objTemp2.Dispose() : My.Forms.frmLogImage.Close()
            ' Test mode together with a company account means the data is not a trial database:
            ' ini keys 18 and 21 are set for normal mode and the program ends so it can be
            ' restarted.
            If Pub_TestMode = True Then
                If PubMSCompUser <> "" Then
                    Dim Ini18 As String = ""
                    ini_write("18", "0") : ini_write("21", "1")
                    Ini18 = "試用版資料並非試用版資料庫，即將切換回正式模式。"
                    MsgBox1.funMsgbox(Ini18, "OtherOK", "", "重新啟動", "", False, True)
                    END1(False, "", Nothing)
                End If
            End If
            ' POS starts automatically through Timer_auto_POS only when its button is visible and
            ' enabled and PuC145 is "A".
            If ToolPos.Visible And ToolPos.Enabled And PuC145 = "A" Then
                AA03.Text = "啟動POS中請稍後......" : AA03.Visible = True : Application.DoEvents() : my_le_ToolPos_Enebled = ToolPos.Enabled
                Timer_auto_POS.Start()
            End If
            Timer5.Enabled = True : Timer5.Start()
            If PuC764 = "A" Then : panOut.Visible = True : panOut.Focus() : TxtBackDay.Focus() : End If
            ' When the company database name is "EZ" or empty, an existing hisys.dll is deleted
            ' and the user is asked to restart.
            If PubMSComp_DBNAME = "EZ" Or PubMSComp_DBNAME = "" Then
                If My.Computer.FileSystem.FileExists(Apppath & "\hisys.dll") Then
                    My.Computer.FileSystem.DeleteFile(Apppath & "\hisys.dll") : MsgBox_fw("您的註冊資料非企業版，目前已把您的企業版移除，請重新啟動系統。", MsgBoxStyle.OkOnly, "")
                End If
            End If
        End Try
        ' Text boxes get half-width IME except TxtBackDay, which has IME disabled, and US English
        ' becomes the default input language.
        ImeSet(Me, "TextBox", ImeMode.OnHalf, "TxtBackDay", ImeMode.Disable) : key_en()
        SetDefaultInputLanguage("en-US")
    End Sub
#End Region

#Region "視窗大小更改"
    Private Sub frmMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
    End Sub
#End Region

#Region "判定是access還是sqlserver"
    ''' <summary>
    ''' Reads ini option 100 from the code file first; a non-empty value selects SQL Server and is
    ''' used as the server name as is. Otherwise option 500 of the second file is decoded by
    ''' FunPOut, where "M" means SQL Server and anything else Access, and option 600, also decoded,
    ''' gives the server name. Any exception ends the program.
    ''' </summary>
    Private Sub Set_判定資料庫版本(ByRef cTemp As String)
        Try
            cTemp = Ini_Key_get(Apppath & "\" & puMyINTName_MSSQL_Code, "OPTION", "100")
            If cTemp.Trim <> "" Then
                PubCodeFlag = True : PubDBType = "MSSQL" : PuSQL_DBSER = cTemp.Trim
            Else
                cTemp = Ini_Key_get(Apppath & "\" & puMyINTName_MSSQL, "OPTION", "500")
                If cTemp.Trim <> "" Then : cTemp = FunPOut(cTemp)
                End If
                Select Case cTemp
                    Case "M"
                        PubDBType = "MSSQL"
                    Case Else
                        ' More than one process with this program's name means another copy is
                        ' running; the single-copy rule is enforced only for Access.
                        PubDBType = "ACCESS" : If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
                            NotifyIcon1.Visible = False
                            MessageBox.Show(" 程式已經啟動!!" & vbCrLf2 & "PS." & vbCrLf2 & "1.可尋找是否縮小在工作列右下角" & vbCrLf2 & "2.被防毒軟體阻擋，試著先關閉防毒軟體再執行一次。") : END1(False, "", Nothing)
                        End If
                End Select
                cTemp = Ini_Key_get(Apppath & "\" & puMyINTName_MSSQL, "OPTION", "600")
                If cTemp.Trim <> "" Then : PuSQL_DBSER = FunPOut(cTemp) : End If
            End If
        Catch ex As Exception
            MsgBox_fw("資料異常，請洽EZ，系統即將關閉。", MsgBoxStyle.OkOnly, "")
            END1(False, "", Nothing)
        End Try
    End Sub
#End Region

#Region "備份access"
    ''' <summary>
    ''' Copies the Access database file under the startup folder to each non-empty target name,
    ''' overwriting it. Each copy has its own Try, so one failing copy does not skip the other, and
    ''' failures stay silent. Nothing happens for SQL Server.
    ''' </summary>
    Private Sub bk_accessdb(Optional ByVal cFileName1 As String = "", Optional ByVal cFileName2 As String = "") '備份資料庫
        Select Case PubDBType
            Case "ACCESS"
                Try
                    Dim cDBname As String = Application.StartupPath & "\" & puMyDBName
                    Dim cDBnewname As String
                    Try
                        If (cFileName1.Trim <> "") Then
                            cDBnewname = Application.StartupPath & "\" & cFileName1
                            My.Computer.FileSystem.CopyFile(cDBname, cDBnewname, True)
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        If (cFileName2.Trim <> "") Then
                            cDBnewname = Application.StartupPath & "\" & cFileName2
                            My.Computer.FileSystem.CopyFile(cDBname, cDBnewname, True)
                        End If
                    Catch ex As Exception
                    End Try

                Catch ex As Exception
                End Try
        End Select
    End Sub
#End Region

#Region "取得電腦dpi值"
    ''' <summary>
    ''' Pudpi is set to 96 both in the Try and in the Catch, so its value does not depend on the
    ''' screen.
    ''' </summary>
    Private Sub sub_DPI()
        Try
            Pudpi = 96
        Catch ex As Exception
            Pudpi = 96
        End Try
    End Sub
#End Region
End Class
