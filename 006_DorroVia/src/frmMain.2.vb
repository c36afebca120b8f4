' Holds the main form's shared state fields, its constructor and its close-time shutdown. The
' constructor builds and styles two taskbar popups after the designer controls exist. When the
' form closes, the handler runs the session cleanup. It closes the shared connections and, for an
' enterprise account on MSSQL, offers to sign this computer out by logging the event, archiving
' its registration row and deleting it. It then hides the tray icon, offers to leave test mode and
' finally hands control to END1.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Dim pri_timemyEditDataEND As DateTime = DateTime.Now.AddMinutes(1.0)
    Dim pri_BackupAccdbDate As DateTime = DateTime.Now
    ''' <summary>
    ''' The InvariantCulture argument keeps the slashes and colon literal, so the text is the same
    ''' on every locale, e.g. "2024/01/05 09:30" rather than using a local date separator.
    ''' </summary>
    Dim pri_strstart As String = DateTime.Now.ToString("yyyy/MM/dd HH:mm", Globalization.CultureInfo.InvariantCulture)
    Dim pri_strstart_invUp As String = ""
    Public pubdt_Main_prn貨運單 As New DataTable
    Public pub_Main_prn貨運單Type As String = ""
    Dim leMainDebug As Boolean = False
    Dim leEZTooLOption As Boolean = True

    Private WithEvents taskbarNotifier1 As TaskBarNotifier

    Dim IntTimer6 As Integer = 0
    Dim IntTimer6X As Integer = 0
    Public ckeyIDF As String = ""

    Dim pub_show As New DataTable

    Dim intMsgTimes As Integer = 0
    Dim intDownImageTimes As Integer = 0

    Public bolQMsg As Boolean = False
    Public strQMsg As String = ""

    Dim MsgBox1 As New frmMsgBox
    Private objfrmweb1 As New frmweb1
    Private ImageClose As Image = My.Resources.Msgclose
    Private ImageMsg As Image = My.Resources.Msg
    Private WithEvents taskbarMsg1 As TaskBarMsg

    Private WithEvents taskbarNotifier2 As TaskBarNotifier
    Private WithEvents taskbarMsg2 As TaskBarMsg
    Dim leShowMsg As Boolean = False
    Dim IntShowMsg As Integer = 0

    Dim bolPay As Boolean = False
    Dim IntPayMsg As Integer = 0

    Public databind As Integer = 0
    Public databind2 As Integer = 0

    Dim msglock As String = ""

    Dim x_1 As Boolean = False
    Dim msgx As String = ""

    Private Property ToEMailAddress As String

    Dim bk_file As String = ""
    Dim bk_size As String = ""
    Dim bk_time As String = ""
    Dim re_11 As String = ""
    Dim bk_flg As Boolean = False

    Dim strMsgXX As String = ""
    Public can_set As Boolean = True
    Dim next1 As Boolean = True
    Dim CusData_追蹤 As String = ""
    Dim CusData_儲值提醒 As String = ""
    Dim mail_now As String = ""
    Dim mail_now_err As String = ""
    Dim pin_help_str As String = ""
    Dim pay_help_str As String = ""

    Dim ERR1 As Integer = 0
    Dim ALL_PIN_OK As Integer = 0
    Dim ALL_PIN_MONEY1 As Integer = 0
    Dim ALL_PIN_MONEY2 As Integer = 0
    Dim ALL_PIN_MONEY3 As Integer = 0

    Dim pur_tb As New DataTable
    Dim reint As Integer = 0

    Dim int立即 As Integer = 0
    Dim int缺貨 As Integer = 0
    Dim dtRemind As New DataTable

    Public open_order As Boolean = False
    Dim my_le_ToolPos_Enebled As Boolean = True

    ''' <summary>
    ''' InitializeComponent must run first so the designer controls exist before the popups are
    ''' configured.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        taskbarNotifier1 = New TaskBarNotifier()
        ' Both popups receive the same images and the same (255,0,255) key color. Their close
        ' bitmap sits at the same point, (225,20).
        taskbarNotifier1.SetBackgroundBitmap(ImageMsg, Color.FromArgb(255, 0, 255))
        taskbarNotifier1.SetCloseBitmap(ImageClose, Color.FromArgb(255, 0, 255), New Point(225, 20))
        taskbarNotifier1.TitleRectangle = New Rectangle(40, 30, 100, 20)
        taskbarNotifier1.TextRectangle = New Rectangle(40, 55, 200, 120)

        taskbarMsg1 = New TaskBarMsg()
        taskbarMsg1.SetBackgroundBitmap(ImageMsg, Color.FromArgb(255, 0, 255))
        taskbarMsg1.SetCloseBitmap(ImageClose, Color.FromArgb(255, 0, 255), New Point(225, 20))
        ' This differs from taskbarNotifier1 only in the title rectangle, which starts at x=20
        ' instead of 40 and is 150 wide instead of 100. The text area is identical.
        taskbarMsg1.TitleRectangle = New Rectangle(20, 30, 150, 20)
        taskbarMsg1.TextRectangle = New Rectangle(40, 55, 200, 120)
    End Sub

    ''' <summary>
    ''' The order is Ckguest and the mode reset, then the connections close, then the optional
    ''' enterprise sign-out on its own connection, then the tray icon, the test-mode prompt and END1
    ''' last.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Ckguest(PuC139)
        MLogin.sub_mode_intb_MIN_W(TBmode_MIN)

        ' Each shared connection is closed only if it was created, so a session that never opened
        ' one does not fail here.
        If AdoConn1 Is Nothing = False Then
            AdoConn1.Close()
        End If
        If AdoConn1SER Is Nothing = False Then
            AdoConn1SER.Close()
        End If

        ' All three conditions are required: a non-blank company account, PuC767 equal to "A", and
        ' DB type "MSSQL". Otherwise the sign-out block is skipped entirely.
        If PubMSCompUser.Trim <> "" And PuC767 = "A" Then
            If PubDBType = "MSSQL" Then

                Dim StrMsgA As String = "一但登出必須重新登入，才能使用系統" & vbCrLf2 & "請問是否登出企業帳號?"
                ' Answering No leaves the registration untouched and continues the shutdown.
                If MsgBox_fw(StrMsgA, MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
                    Dim Msdb2 As ClassMSDB = Nothing

                    Try
                        Dim error_str As String = ""
                        ' A failed OpenDB sets a message and raises, which jumps to the outer
                        ' Catch. That Catch shows the sign-out failure, and Finally still closes
                        ' Msdb2 if it was assigned.
                        If OpenDB(Msdb2, error_str) = False Then
                            Err.Description = "您的電腦【無法上網】或" & vbCrLf & vbCrLf & "可能有【網路斷斷續續】的情況" & vbCrLf & vbCrLf & ",勿使用品質不佳的3G上網或無線網路。"
                            Err.Raise(1)
                        End If

                        Dim strSQL As String
                        strSQL = "Select count(*) as count1 from telbevia.dbo.EZ授權電腦 "
                        strSQL += " where 企業帳號 ='" & Replace(PubMSCompUser, "'", "''") & "' and 系統ID ='" & Replace(PubMS_SysKEY, "'", "''") & "'"

                        ' Appending "" turns a Nothing result into "" so the comparison never
                        ' fails on null. A count of 0 means this computer has no registration row,
                        ' so a web page is opened instead of running the deletes.
                        If Fun_GetData(Msdb2, strSQL, False) & "" = "0" Then
                            GetWeb(pubhttpMain & "EnterpriseZone.aspx?Zone=4&bid=" & PubMSCompUser & "&sys=" & PubMS_SysKEY, False)
                        Else
                            Try
                                ' Each of the three statements below has its own Try with an empty
                                ' Catch. If the log insert fails, the archive copy and the delete
                                ' still run.
                                strSQL = " insert into ralsalioTooL.dbo.TP103 (A01,A02,A03,C01,C02,C03,C04) values("
                                strSQL += String.Format("{0},", SqlInsert(PubMSCompUser, False))
                                strSQL += String.Format("{0},", SqlInsert(PubMS_SysKEY, False))
                                strSQL += String.Format("{0},", SqlInsert(getDayyyyyMMddHHmmssfff(), False))
                                strSQL += String.Format("{0},", SqlInsert(Pu_OutIP, False))
                                strSQL += String.Format("{0},", SqlInsert(My.Computer.Name, False))
                                strSQL += "getdate(),"
                                ' Strings.Left caps the note at 1000 characters. A shorter string
                                ' is kept whole.
                                strSQL += String.Format("{0})", SqlInsert(Strings.Left(PubDBType & " No:" & PcnMinNo & ":用桌機(登出).", 1000), False))
                                Msdb2.objCmd.CommandText = strSQL
                                Msdb2.objCmd.ExecuteNonQuery()
                            Catch ex As Exception
                            End Try

                            Try
                                ' The row is copied before it is deleted. The copy stores Pu_OutIP
                                ' in IP, getdate() in 登出日期 and the row's previous IP in 登入IP.
                                strSQL = "insert into telbevia.dbo.EZ授權電腦DEL(企業帳號,系統ID,電腦名稱,識別一,識別二,識別三,識別四,註冊日期,上次失效日期,有效,舊系統ID,最後下載日,開始下載日,IP,登出日期 ,登入IP ) "
                                strSQL += "                 (select 企業帳號,系統ID,電腦名稱,識別一,識別二,識別三,識別四,註冊日期,上次失效日期,有效,舊系統ID,最後下載日,開始下載日,'" & Replace(Pu_OutIP, "'", "''") & "',getdate(),IP from telbevia.dbo.EZ授權電腦 "
                                strSQL += " where 企業帳號 ='" & Replace(PubMSCompUser, "'", "''") & "' and 系統ID ='" & Replace(PubMS_SysKEY, "'", "''") & "')"
                                Msdb2.objCmd.CommandText = strSQL
                                Msdb2.objCmd.ExecuteNonQuery()
                            Catch ex As Exception
                            End Try

                            Try
                                ' This runs only after the copy attempt. If the copy failed
                                ' silently, the row is still deleted.
                                strSQL = "delete from telbevia.dbo.EZ授權電腦"
                                strSQL += " where 企業帳號='" & Replace(PubMSCompUser, "'", "''") & "' and 系統ID='" & Replace(PubMS_SysKEY, "'", "''") & "'"
                                Msdb2.objCmd.CommandText = strSQL
                                Msdb2.objCmd.ExecuteNonQuery()
                            Catch ex As Exception
                            End Try
                        End If

                    Catch ex As Exception
                        MsgBox_fw("登出企業帳號失敗!!", MsgBoxStyle.OkOnly, "")
                    Finally
                        If Msdb2 Is Nothing = False Then
                            Msdb2.Close()
                        End If
                    End Try
                End If

            End If
        End If

        ' The tray icon is hidden so it does not linger after the form has closed.
        NotifyIcon1.Visible = False

        ' Yes writes ini keys 18=0 and 21=1 and renames xhisys.dll to hisys.dll only if that file
        ' exists. The closing message with the restart button is shown whatever the answer.
        If Pub_TestMode Then
            Dim strMsg As String = ""
            strMsg = "目前為測試模式，" & strNewLine2 & "是否清空測試資料，切換為正式模式?"
            If MsgBox1.funMsgbox(strMsg, "YesNo", "", "", "", True, False) = True Then
                ini_write("18", "0")
                ini_write("21", "1")
                If My.Computer.FileSystem.FileExists(Apppath + "\xhisys.dll") Then
                    My.Computer.FileSystem.RenameFile(Apppath + "\xhisys.dll", "hisys.dll")
                End If
            End If
            strMsg = "請相信EzTooL，E化您的企業"
            MsgBox1.funMsgbox(strMsg, "OtherOK", "", "重新啟動", "", False, True)
        End If

        ' END1 is called last, after every prompt, with a False flag, an empty string and no form.
        Dim passdo As Boolean = False
        Dim passdt As String = ""
        Dim objfrmMainDB As Form = Nothing
        END1(passdo, passdt, objfrmMainDB)

    End Sub

End Class
