' Runs the main form's startup checks and its file downloads, and drives the status label for
' background mail sending. ck_user checks the OS, the network, the barcode setup, the installed
' runtime and the working folders, then fetches card images. ck_open_pro chooses between tutorial
' and guide prompts using ini key "21", which ToolTest_Click sets back to "1" before it restarts.
' ck_msg sets the payment and test-mode links and reports database state. file_download_fileName
' compares local file sizes against sizes stored on the server and downloads only the files whose
' sizes differ.
Imports System.Threading
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Security.AccessControl
Imports System.Drawing.Printing
Imports DorroVia.EZTAESDLL
Imports DorroVia.EZTDLL
Imports DorroVia.SLogic
Imports MsgBox
Imports DorroVia.BASE

Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Net.Mail
Imports System.Web.Mail
Imports System.Drawing.Imaging
Imports DorroVia.EInvoice
Imports System.Exception
Imports Ionic.Zip
Imports DorroVia.EZTDLL.Fun_App10

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '用來呼叫視窗的變數宣告

    Private Sub ck_user()
        ' The major OS version is the text before the first dot, e.g. "6.1.7601" gives 6, which is
        ' above 5 and sets Pub_NEWOS True, while "5.1.2600" gives 5 and sets it False.
        If CDBL_X(My.Computer.Info.OSVersion.Split("."c)(0)) > 5 Then
            Pub_NEWOS = True
        Else
            Pub_NEWOS = False
        End If
        main_ck_net()
        ' Only PuC111 values "E" and "F" need the PDF reader check, and the install dialog appears
        ' only when fun_chack_adbobe returns False.
        Select Case Fun_Days.PuC111
            Case "E", "F"
                If fun_chack_adbobe() = False Then
                    Dim ss As New frmPDFIntall
                    ss.ShowDialog()
                End If
        End Select
        main_ck_barcode()
        comp_use(AdoConn1)
        barcode_use(AdoConn1)
        product_count(AdoConn1)
        main_accessbk()

        ' The two runtime prompts exclude each other: when the version text starts with
        ' "6.1.7600", frmNetIntallWin7Sp1 is shown and GetDotNetVersion_461 is not called at all.
        If Microsoft.VisualBasic.Left(My.Computer.Info.OSVersion, 8) = "6.1.7600" Then
            Dim ss As New frmNetIntallWin7Sp1
            ss.ShowDialog()
            ss.Close()
        Else
            Dim vers As String = ""
            If GetDotNetVersion_461(vers) = False Then
                Dim ss As New frmNetIntall_461Up
                ss.ShowDialog()
                ss.Close()
            End If
        End If

        ' Any exception from creating the folders or from card_download ends this block without a
        ' message, so startup goes on.
        Try
            '-- create temp dir --
            If Not My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\Temp") Then
                My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\Temp")
            End If
            If Not My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\Temp\img") Then
                My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\Temp\img")
            End If
            If Not My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\Temp\log") Then
                My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\Temp\log")
            End If

            If Pub_HAVE_EMAIL = True Then
                card_download()
            End If
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Decides which first-run help to show: test mode simulates a tutorial button click, a first
    ''' run starts the guide video, and a normal run may offer the guide prompts.
    ''' </summary>
    Private Sub ck_open_pro()
        Dim if_show_ReTeach As Integer = 0
        ini_inout("10", if_show_ReTeach)
        If Pub_TestMode = True Then
            If ButtonTeach.Visible = True Then
                ButtonTeach_Click(ButtonTeach, EventArgs.Empty)
            End If
        ElseIf Pub_first_time = True Then
            If ButtonTeach.Visible = True Then
                new_finger() '使用指南視頻
            End If

        Else
            '正常開啟主程式時
            Dim if_show_newvideo As Integer = 0
            ' Ini key "21" equal to 1 means the guide prompt is pending, and writing "2" at once
            ' makes it show only once until ToolTest_Click writes "1" again.
            ini_read("21", if_show_newvideo)
            If if_show_newvideo = 1 Then
                ini_write("21", "2")
                If btnData.Visible = True Then
                    Dim issI As String = "請問是否重新引導您設定 DorroVia" & strNewLine2 & "(右上角影片圖示可呼叫本視窗)"
                    ' A True answer starts the re-guide flow; otherwise the welcome screen refresh
                    ' runs only when ini_wellcome returns True.
                    If MsgBox1.funMsgbox(issI, "Other", "", "重新引導", "套用測試模式設定", True, False) = True Then
                        first_times_pro2()
                    Else
                        If ini_wellcome() = True Then
                            CHVIS_畫面處理()
                            show_vis()
                        End If
                    End If
                    issI = "不用耗費時間上課、閱讀上百頁操作手冊" & strNewLine2 & strNewLine & "即可上線"
                    ' The setup wizard opens modeless with this form as its owner, so the wizard
                    ' closes together with the main form.
                    If MsgBox1.funMsgbox(issI, "OtherOK", "", "設定精靈", "", False, True) = True Then
                        Dim ss As New frmAutoSetting
                        ss.Owner = Me '--加入到owner裡頭才會關閉時一起關閉	--
                        ss.show_msg1 = True
                        ss.Show()
                    End If
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Shows startup notices about payment state, an empty Access database and version mismatch,
    ''' then sets the visibility and text of the payment and test-mode links.
    ''' </summary>
    Private Sub ck_msg()

        '剩天數顏色顯示
        main_ck_money()
        If Pub_lifelong = "Y" And Pub_lifelong_DBID <> "" And PuC718 <> "" Then
            If Pub_lifelong_DBID <> PuC718 Then
            End If
        End If

        '未設定為N時，顯示付費日期
        '是正式用戶時，但還沒登入資料庫時顯示  
        If Pub_PayUser = True And Pub_PayUser_Already = False And Pub_TestMode = False And Pub_comppu_user = False Then
            ini_ShowMsg("700", Pub_Ver & "試用用戶您好，您可點擊主畫面右方【卡片圖示】，支付第一次費用", 4, True)
        End If

        If PubDBType = "MSSQL" Then
            Dim LOAD_GET_MS_WEB1 As Boolean = False
            LookFlash(LOAD_GET_MS_WEB1)
        End If

        If PubDBType = "ACCESS" Then
            ' An empty Access database gets a restore prompt for paid users, an information-only
            ' notice when PubMSCompUser is set, and no notice for anyone else; a database that has
            ' data goes to ck_system_data instead.
            If Pub_access_havedata = False Then
                If Pub_PayUser_Already = True And (Pub_PayUser = True Or Pub_PayUser_mode = True) Then
                    MsgBox_fw("※注意" & strNewLine2 & "目前系統內的資料庫為全新、空的資料庫。" & strNewLine2 & _
                              "請至【主畫面】【管理】【還原資料】將您之前備份的資料還原。" & strNewLine2 & _
                              "或將原安裝目錄內的 hieasy.mdf 這個檔案覆蓋到本安裝目錄。", MsgBoxStyle.OkOnly, "")
                    If MsgBox_fw("請問現在要啟動資料還原嗎?", MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
                        Dim ss As New frmAccReductionData
                        ss.Owner = Me '--加入到owner裡頭才會關閉時一起關閉	--
                        ss.ShowDialog()
                    End If
                ElseIf PubMSCompUser <> "" Then
                    '試用用戶
                    MsgBox_fw("※注意" & strNewLine2 & "目前系統內的資料庫為全新、空的資料庫。" & strNewLine2 & _
                              "如您是舊用戶請將您的備份資料還原。" & strNewLine2 & _
                              "或將原安裝目錄內的 hieasy.mdf 這個檔案覆蓋到本安裝目錄。" & strNewLine2 & _
                              "有關資料備份還原請參考請參考官網【快速上手】【資料備份、異常問題】【試用版資料備份】。", MsgBoxStyle.OkOnly, "")
                End If
            Else
                ck_system_data()
            End If
        End If

        main_open_pur()
        main_open_AR_AP()

        ' The mismatch test compares the strings, but the direction is chosen on CDBL_X values:
        ' program 120 against database 118 gives the database-upgrade message. If the strings
        ' differ but convert to equal numbers, the Else branch's program-upgrade text is used.
        If PcnMinDBNo <> PcnMinNo Then
            Dim Dbver As String = ""
            If CDBL_X(PcnMinNo) > CDBL_X(PcnMinDBNo) Then
                Dbver = "資料庫版本無法升級至 " & PcnMinNo & strNewLine2 & _
                                "可能您的資料庫有部份已損壞，請使用【諮詢】【異常、回報】"

            Else
                Dbver = "程式版本無法升級至 " & PcnMinDBNo & strNewLine2 & _
                                "可能您的電腦防毒軟體異常，可先關閉防毒軟體再啟動EzTooL，或使用【諮詢】【異常、回報】"

            End If
            MsgBox_fw("程式版本:" & PcnMinNo & strNewLine2 & "資料庫版本:" & PcnMinDBNo & strNewLine2 & Dbver, MsgBoxStyle.OkOnly, "")
        End If

        tell_freeuser_pay(Pub_free_shoudpay_step, pay_help_str, Pub_free_pin_open)

        ' With Pub_free_pin_open the link always shows the activity text; otherwise it is visible
        ' only for steps "1" and "2" and uses the membership text.
        If Pub_free_pin_open Then
            LinkLabel_PAY.Visible = True
            LinkLabel_PAY.Text = fw("參與活動，成為正式會員")
        Else
            Select Case Pub_free_shoudpay_step
                Case "1"
                    LinkLabel_PAY.Visible = True
                Case "2"
                    LinkLabel_PAY.Visible = True
                Case Else
                    LinkLabel_PAY.Visible = False
            End Select
            LinkLabel_PAY.Text = fw("成為正式會員，享有完整功能服務")
        End If

        If Pub_TestMode Then
            LinkLabelTEST.Visible = True
        Else
            LinkLabelTEST.Visible = False
        End If
        LinkLabelTEST.Refresh()

        ' This runs last, so on MSSQL it overrides every visibility choice made above and the
        ' payment link stays hidden.
        If PubDBType = "MSSQL" Then '--ms2014以上才能使用，故不看付費--
            If LinkLabel_PAY.Visible Then
                LinkLabel_PAY.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switching to formal mode resets ini key "18" to 0, sets key "21" to 1 so ck_open_pro shows
    ''' the guide prompt after the restart, then restores hisys.dll and exits through END1.
    ''' </summary>
    Private Sub ToolTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTest.Click
        Dim issI As String = ""
        issI = "是否切換為正式模式?"
        If MsgBox1.funMsgbox(issI, "YesNo", "", "", "", True, False) = True Then
            ini_write("18", "0")
            ini_write("21", "1")

            ' The rename runs only when xhisys.dll exists, so repeating the switch does not fail
            ' on a missing file.
            If My.Computer.FileSystem.FileExists(Apppath & "\xhisys.dll") Then
                My.Computer.FileSystem.RenameFile(Apppath & "\xhisys.dll", "hisys.dll")
            End If
            issI = "請相信EzTooL，E化您的企業"
            MsgBox1.funMsgbox(issI, "OtherOK", "", "重新啟動", "", False, True)
            END1(False, "", Nothing)
        End If
    End Sub

    Private Sub btnKEY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GetWeb(pubhttpMain & "EZfaq.aspx?VID=E", False)
    End Sub

    ''' <summary>
    ''' When PubMSCompUser is set, its value is added as the busid query parameter, so the page
    ''' opens for that company account.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim tStr As String = ""
        If PubMSCompUser <> "" Then
            tStr = "?busid=" & PubMSCompUser
        End If
        GetWeb(" https://www.vendor.example/CloudAppindex.aspx" & tStr, False)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' The timer is only switched on here; Timermsg_Tick disables it on its first tick, so each
        ' click gives exactly one tick.
        Timermsg.Enabled = True
    End Sub

    Private Sub Timermsg_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timermsg.Tick
        Timermsg.Enabled = False
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        MsgBox_fw("若您非微型企業而使用試用版，" & strNewLine2 & _
                  "且尚未購買任何功能模組，" & strNewLine2 & _
                  "則可能會出現此訊息，建議您升級成付費用戶，" & strNewLine2 & _
                  "保障您的使用權益，並得到更多完善的功能。" & strNewLine2 & _
                  "點擊【升級】即可馬上升級成付費版。", MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>
    ''' Downloads a fixed list of 17 support files into Apppath, one call per file, each with the
    ''' target path Apppath plus the file name and an empty folder argument.
    ''' </summary>
    Private Sub first_download()

        Dim STRzipHC As String = ""
        Dim zipfilename1 As String = ""
        Dim zipfilename2 As String = ""
        Dim zipfilename3 As String = ""
        Dim zipfilename4 As String = ""
        Dim zipfilename5 As String = ""
        Dim zipfilename6 As String = ""
        Dim zipfilename7 As String = ""
        Dim zipfilename8 As String = ""
        Dim zipfilename9 As String = ""
        Dim zipfilename10 As String = ""
        Dim zipfilename11 As String = ""
        Dim zipfilename10v As String = ""
        Dim zipfilename11v As String = ""
        Dim zipfilename11V1 As String = ""
        Dim zipfilename12 As String = ""
        Dim zipfilename10V2 As String = ""
        Dim zipfilename10V3 As String = ""

        ' STRzipHC is passed to barcodeInstall_MS first and then to every zip_download_file call
        ' below, so that call has to stay first.
        barcodeInstall_MS(STRzipHC) '建立權限

        zipfilename1 = "Microsoft.mshtml.dll"
        zipfilename2 = "emaildb"
        zipfilename3 = "cmd.exe"
        zipfilename4 = "Ionic.Zip.dll"
        zipfilename5 = "ElraLio.exe"
        zipfilename6 = "BarcodeLib.dll"
        zipfilename7 = "HairEzMail.exe"
        zipfilename8 = "GardeBex.exe"
        zipfilename9 = "DorroViaCuUp.exe"
        zipfilename10 = "EZGetImage.exe"
        zipfilename11 = "DorroViaOption.exe"
        zipfilename10v = "ZU14.OpenSource.Controls.dll"
        zipfilename11v = "ICSharpCode.SharpZipLib.dll"
        zipfilename11V1 = "MySharpZip.dll"
        zipfilename12 = "CHIMES.WAV"
        zipfilename10V2 = "Microsoft.VisualBasic.PowerPacks.Vs.dll"
        zipfilename10V3 = "NPOI.dll"

        Dim zipInfo1 As String = Apppath & "\Microsoft.mshtml.dll"
        Dim zipInfo2 As String = Apppath & "\emaildb"
        Dim zipInfo3 As String = Apppath & "\cmd.exe"
        Dim zipInfo4 As String = Apppath & "\Ionic.Zip.dll"
        Dim zipInfo5 As String = Apppath & "\ElraLio.exe"
        Dim zipInfo6 As String = Apppath & "\BarcodeLib.dll"
        Dim zipInfo7 As String = Apppath & "\HairEzMail.exe"
        Dim zipInfo8 As String = Apppath & "\GardeBex.exe"
        Dim zipInfo9 As String = Apppath & "\DorroViaCuUp.exe"
        Dim zipInfo10 As String = Apppath & "\EZGetImage.exe"
        Dim zipInfo11 As String = Apppath & "\DorroViaOption.exe"
        Dim zipInfo10v As String = Apppath & "\ZU14.OpenSource.Controls.dll"
        Dim zipInfo11v As String = Apppath & "\ICSharpCode.SharpZipLib.dll"
        Dim zipInfo11V1 As String = Apppath & "\MySharpZip.dll"
        Dim zipInfo12 As String = Apppath & "\CHIMES.WAV"
        Dim zipInfo10v2 As String = Apppath & "\Microsoft.VisualBasic.PowerPacks.Vs.dll"
        Dim zipInfo10v3 As String = Apppath & "\NPOI.dll"

        zip_download_file(Apppath, zipfilename1, "下載中... ", STRzipHC, False, zipInfo1, "")
        zip_download_file(Apppath, zipfilename2, "下載中... ", STRzipHC, False, zipInfo2, "")
        zip_download_file(Apppath, zipfilename3, "下載中... ", STRzipHC, False, zipInfo3, "")
        zip_download_file(Apppath, zipfilename4, "下載中... ", STRzipHC, False, zipInfo4, "")
        zip_download_file(Apppath, zipfilename5, "下載中... ", STRzipHC, False, zipInfo5, "")
        zip_download_file(Apppath, zipfilename6, "下載中... ", STRzipHC, False, zipInfo6, "")
        zip_download_file(Apppath, zipfilename7, "下載中... ", STRzipHC, False, zipInfo7, "")
        zip_download_file(Apppath, zipfilename8, "下載中... ", STRzipHC, False, zipInfo8, "")
        zip_download_file(Apppath, zipfilename9, "下載中... ", STRzipHC, False, zipInfo9, "")
        zip_download_file(Apppath, zipfilename10, "下載中... ", STRzipHC, False, zipInfo10, "")
        zip_download_file(Apppath, zipfilename11, "下載中... ", STRzipHC, False, zipInfo11, "")
        zip_download_file(Apppath, zipfilename10v, "下載中... ", STRzipHC, False, zipInfo10v, "")
        zip_download_file(Apppath, zipfilename11v, "下載中... ", STRzipHC, False, zipInfo11v, "")
        zip_download_file(Apppath, zipfilename11V1, "下載中... ", STRzipHC, False, zipInfo11V1, "")
        zip_download_file(Apppath, zipfilename12, "下載中... ", STRzipHC, False, zipInfo12, "")
        zip_download_file(Apppath, zipfilename10V2, "下載中... ", STRzipHC, False, zipInfo10v2, "")
        zip_download_file(Apppath, zipfilename10V3, "下載中... ", STRzipHC, False, zipInfo10v3, "")
    End Sub

    ''' <summary>
    ''' Syncs program files with the server in three phases: a few core files, then the dll list in
    ''' a first pass, then the same list again in a second pass. A file is downloaded when it is
    ''' missing or when its length differs from the DATALENGTH of the stored C01 blob.
    ''' </summary>
    Private Sub file_download_fileName() '以資料查詢檢核更新檔案CRC值
        Dim conn As ClassMSDB = Nothing
        Dim STRzipHC As String = ""
        Dim zipfilename11V0 As String = ""
        Try
            Dim LinkSel As String = ""
            ' When OpenDB fails, Err.Raise jumps to the outer Catch, so every phase is skipped and
            ' Finally still closes conn.
            If OpenDB(conn, LinkSel) = False Then
                Err.Description = "您的電腦【無法上網】或" & vbCrLf & vbCrLf & "可能有【網路斷斷續續】的情況" & vbCrLf & vbCrLf & ",勿使用品質不佳的3G上網或無線網路。"
                Err.Raise(1)
            End If

            Dim issS As String
            Dim zipFi As FileInfo
            Dim downloadI1 As String
            Dim downloadI2 As String
            Dim zipInfo11 As String
            '2016/11/29 實際上更新所需1分17秒，較舊版(一個檔案一個檔案查詢速度上差40行右) -1分多，有差些
            Dim IsTemDB1 As New DataTable '資料庫內已建立好的CRC值，直接修正
            Try
                issS = " select A01,DATALENGTH(C01) as size "
                issS += " from CHAIR.dbo.HAIRUpdateDB"
                ' Paid users also get TV.exe in this core set, which otherwise holds three files.
                If Pub_PayUser_Already Then
                    issS += " where A01 in('MySharpZip.dll','ICSharpCode.SharpZipLib.dll','ElraLio.exe','TV.exe')"
                Else
                    issS += " where A01 in('MySharpZip.dll','ICSharpCode.SharpZipLib.dll','ElraLio.exe')"
                End If
                conn.objCmd.CommandText = issS
                conn.objAdapt.SelectCommand = conn.objCmd
                conn.objAdapt.Fill(IsTemDB1)

                For iI2 As Integer = 0 To IsTemDB1.Rows.Count - 1
                    downloadI1 = Trim("" & IsTemDB1.Rows(iI2)("A01") & "")
                    zipfilename11V0 = ""
                    downloadI2 = ""
                    zipInfo11 = ""
                    zipfilename11V0 = downloadI1
                    ' For .exe names the extension is stripped and passed as downloadI2, e.g.
                    ' "ElraLio.exe" (11 chars) gives Left(…, 7) = "ElraLio"; for other names
                    ' downloadI2 stays "".
                    If Microsoft.VisualBasic.Strings.Right(downloadI1.Trim, 3).ToLower = "exe" Then
                        downloadI2 = Microsoft.VisualBasic.Strings.Left(downloadI1.Trim, downloadI1.Trim.Length - 4)
                    End If

                    zipInfo11 = Application.StartupPath & "\" & zipfilename11V0
                    If My.Computer.FileSystem.FileExists(zipInfo11) Then
                        '存在時檢查檔案大小是否跟找到的大小一樣，不一樣才下載
                        zipFi = My.Computer.FileSystem.GetFileInfo(zipInfo11)
                        Dim file_length As Integer = CInt(zipFi.Length)
                        ' The read-only flag is cleared before the size check so that an overwrite
                        ' by file_download is not blocked.
                        zipFi.IsReadOnly = False
                        If file_length <> DEC_X("" & IsTemDB1.Rows(iI2)("size") & "") Then
                            '檔案瀏覽器按下取消不提示的問題，除非故意手動中斷才停止動作，否則重新下載 2018/03/09
                            If Fun_App10.file_download(Apppath, downloadI1, "下載中... ", STRzipHC, False, zipInfo11, "", zipInfo11, downloadI2, False, DEC_X("" & IsTemDB1.Rows(iI2)("size") & "")) = True Then '不在迴圈內顯示，否則次數覆蓋訊息一閃就過  

                            End If
                        End If
                    Else
                        Fun_App10.file_download(Apppath, downloadI1, "下載中... ", STRzipHC, False, zipInfo11, "", zipInfo11, downloadI2, False, DEC_X("" & IsTemDB1.Rows(iI2)("size") & ""))
                    End If
                Next
                IsTemDB1.Clear()
            Catch ex As Exception

            End Try

            '開始下載 - dll
            Dim IsTemDB2 As New DataTable
            issS = "  select a.A02,a.A03,a.C01,DATALENGTH(b.C01) as size from "
            issS += " CHAIR.dbo.DataBaseUpHA a inner join CHAIR.dbo.HAIRUpdateDB b on a.A02 = b.A01"
            ' Only rows with C08 of 1 or 2 and an empty C04 are fetched; the inner join keeps only
            ' names that have a blob in HAIRUpdateDB to measure.
            issS += " where a.C08 in(1,2) and a.C04=''" '寫入不鎖定，僅讀檔案，有的會呼叫差雲端，故不鎖定
            ' In debug builds the listed dlls are left out of the query, so the local copies of
            ' those files are never replaced.
            If pubdebug Then
                issS += " and a.A02 not in('EZTDLL.dll','ShopeeSDK.dll','PrintTools.dll','SyvoVio.dll'"
                issS += ",'JalraVik.dll','EZInvoice.dll','EZRpWork.dll','JalroTor.dll','EINV.SDK.dll'"
                issS += ",'ShopeeSdkV2.dll')"
            End If
            ' Ordering by A03 groups the files by subfolder, and a blank A03 means the file sits
            ' in the startup folder itself.
            issS += " order by a.A03"
            conn.objCmd.CommandText = issS
            conn.objAdapt.SelectCommand = conn.objCmd
            conn.objAdapt.Fill(IsTemDB2)
            '2018/03/09 增加下載
            '先下載必須下載且檔案存在的資料，檔案有變動需重新下載的不提示訊息
            Try
                For iI2 As Integer = 0 To IsTemDB2.Rows.Count - 1
                    downloadI1 = Trim("" & IsTemDB2.Rows(iI2)("A02") & "")
                    zipfilename11V0 = ""
                    downloadI2 = ""
                    zipInfo11 = ""
                    If Trim("" & IsTemDB2.Rows(iI2)("A03") & "") = "" Then
                        zipfilename11V0 = downloadI1
                    Else
                        ' A non-blank A03 becomes a subfolder, e.g. A03 "htm" and A02 "a.dll" give
                        ' StartupPath\htm\a.dll.
                        zipfilename11V0 = Trim("" & IsTemDB2.Rows(iI2)("A03") & "") & "\" & downloadI1
                    End If
                    If Microsoft.VisualBasic.Strings.Right(downloadI1.Trim, 3).ToLower = "exe" Then
                        downloadI2 = Microsoft.VisualBasic.Strings.Left(downloadI1.Trim, downloadI1.Trim.Length - 4)
                    End If

                    zipInfo11 = Application.StartupPath & "\" & zipfilename11V0
                    If My.Computer.FileSystem.FileExists(zipInfo11) Then
                        '存在時檢查檔案大小是否跟找到的大小一樣，不一樣才下載
                        zipFi = My.Computer.FileSystem.GetFileInfo(zipInfo11)
                        Dim file_length As Integer = CInt(zipFi.Length)
                        zipFi.IsReadOnly = False
                        If file_length <> DEC_X("" & IsTemDB2.Rows(iI2)("size") & "") Then
                            '檔案瀏覽器按下取消不提示的問題，除非故意手動中斷才停止動作，否則重新下載 2018/03/09
                            Fun_App10.file_download(Apppath, downloadI1, "下載中... ", STRzipHC, False, zipInfo11, "", zipInfo11, downloadI2, False, DEC_X("" & IsTemDB2.Rows(iI2)("size") & ""))
                        End If
                        ' C01 = 1 marks files that are set read-only again after the check,
                        ' whether or not a download happened.
                        If CDBL_X(IsTemDB2.Rows(iI2)("C01") & "") = 1 Then
                            zipFi.IsReadOnly = True
                        End If
                    Else
                        Fun_App10.file_download(Apppath, downloadI1, "下載中... ", STRzipHC, False, zipInfo11, "", zipInfo11, downloadI2, False, DEC_X("" & IsTemDB2.Rows(iI2)("size") & ""))
                        ' The read-only flag is set only when the download actually produced the
                        ' file, and a new FileInfo is read because zipFi still points to the
                        ' previous row.
                        If My.Computer.FileSystem.FileExists(zipInfo11) Then
                            If CDBL_X(IsTemDB2.Rows(iI2)("C01") & "") = 1 Then
                                zipFi = My.Computer.FileSystem.GetFileInfo(zipInfo11)
                                zipFi.IsReadOnly = True
                            End If
                        End If
                    End If
                Next
            Catch ex As Exception

            End Try
            '後下載程式曾經存在、但現在已下載到手動下載清單內的，一樣要下載
            Try
                ' This pass repeats the same rows and paths as the first one; the only difference
                ' is that file_download receives True and 0 as its last two arguments instead of
                ' False and the expected size.
                For iI2 As Integer = 0 To IsTemDB2.Rows.Count - 1
                    downloadI1 = Trim("" & IsTemDB2.Rows(iI2)("A02") & "")
                    zipfilename11V0 = ""
                    downloadI2 = ""
                    zipInfo11 = ""
                    If Trim("" & IsTemDB2.Rows(iI2)("A03") & "") = "" Then
                        zipfilename11V0 = downloadI1
                    Else
                        zipfilename11V0 = Trim("" & IsTemDB2.Rows(iI2)("A03") & "") & "\" & downloadI1
                    End If
                    If Microsoft.VisualBasic.Strings.Right(downloadI1.Trim, 3).ToLower = "exe" Then
                        downloadI2 = Microsoft.VisualBasic.Strings.Left(downloadI1.Trim, downloadI1.Trim.Length - 4)
                    End If

                    zipInfo11 = Application.StartupPath & "\" & zipfilename11V0
                    If My.Computer.FileSystem.FileExists(zipInfo11) Then
                        '存在時檢查檔案大小是否跟找到的大小一樣，不一樣才下載
                        zipFi = My.Computer.FileSystem.GetFileInfo(zipInfo11)
                        Dim file_length As Integer = CInt(zipFi.Length)
                        zipFi.IsReadOnly = False
                        If file_length <> DEC_X("" & IsTemDB2.Rows(iI2)("size") & "") Then
                            '檔案瀏覽器按下取消不提示的問題，除非故意手動中斷才停止動作，否則重新下載 2018/03/09
                            Fun_App10.file_download(Apppath, downloadI1, "下載中... ", STRzipHC, False, zipInfo11, "", zipInfo11, downloadI2, True, 0)
                        End If
                        If CDBL_X(IsTemDB2.Rows(iI2)("C01") & "") = 1 Then
                            zipFi.IsReadOnly = True
                        End If
                    Else
                        Fun_App10.file_download(Apppath, downloadI1, "下載中... ", STRzipHC, False, zipInfo11, "", zipInfo11, downloadI2, True, 0)
                        If My.Computer.FileSystem.FileExists(zipInfo11) Then
                            If CDBL_X(IsTemDB2.Rows(iI2)("C01") & "") = 1 Then
                                zipFi = My.Computer.FileSystem.GetFileInfo(zipInfo11)
                                zipFi.IsReadOnly = True
                            End If
                        End If
                    End If
                Next
            Catch ex As Exception

            End Try
            ' Both loops sit in their own Try blocks, so a failure in the first pass still lets
            ' the second pass run.
            IsTemDB2.Clear()
        Catch ex As Exception

        Finally
            If conn IsNot Nothing Then conn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Downloads six card images into Apppath\htm; unlike first_download, it passes that folder as
    ''' the last argument of zip_download_file.
    ''' </summary>
    Private Sub card_download()

        Dim zipfilename10 As String = ""
        Dim zipfilename11 As String = ""
        Dim zipfilename12 As String = ""
        Dim zipfilename13 As String = ""
        Dim zipfilename14 As String = ""
        Dim zipfilename15 As String = ""

        zipfilename10 = "Image51.jpg"
        zipfilename11 = "ImageBd1.jpg"
        zipfilename12 = "ImageM1.jpg"
        zipfilename13 = "ImageN1.jpg"
        zipfilename14 = "ImageS1.jpg"
        zipfilename15 = "ImageX1.jpg"


        Dim zipInfo10 As String = Apppath & "\htm\Image51.jpg"
        Dim zipInfo11 As String = Apppath & "\htm\ImageBd1.jpg"
        Dim zipInfo12 As String = Apppath & "\htm\ImageM1.jpg"
        Dim zipInfo13 As String = Apppath & "\htm\ImageN1.jpg"
        Dim zipInfo14 As String = Apppath & "\htm\ImageS1.jpg"
        Dim zipInfo15 As String = Apppath & "\htm\ImageX1.jpg"

        Dim STRzipHC As String = ""
        zip_download_file(Apppath, zipfilename10, "下載中... ", STRzipHC, False, zipInfo10, Apppath & "\htm")
        zip_download_file(Apppath, zipfilename11, "下載中... ", STRzipHC, False, zipInfo11, Apppath & "\htm")
        zip_download_file(Apppath, zipfilename12, "下載中... ", STRzipHC, False, zipInfo12, Apppath & "\htm")
        zip_download_file(Apppath, zipfilename13, "下載中... ", STRzipHC, False, zipInfo13, Apppath & "\htm")
        zip_download_file(Apppath, zipfilename14, "下載中... ", STRzipHC, False, zipInfo14, Apppath & "\htm")
        zip_download_file(Apppath, zipfilename15, "下載中... ", STRzipHC, False, zipInfo15, Apppath & "\htm")
    End Sub

    ''' <summary>
    ''' Cancellation is checked only once, before Send_Email starts, so a cancel requested later
    ''' does not stop the send already under way.
    ''' </summary>
    Private Sub BackgroundWorkerMail_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerMail.DoWork
        If BackgroundWorkerMail.CancellationPending Then e.Cancel = True : Return
        '在這裡加入要被執行緒處理的工作
        Send_Email()
    End Sub

    ''' <summary>
    ''' Serves both mail workers; only progress value 1 is handled, and other values leave the label
    ''' unchanged.
    ''' </summary>
    Private Sub BackgroundWorkerMail_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorkerMail.ProgressChanged, BackgroundWorkerMail_bitch.ProgressChanged
        '可用來顯示處理的進度
        Select Case e.ProgressPercentage
            Case 1
                ' maili + 1 is the 1-based number of the mail being sent, e.g. maili 2 with
                ' mailcount 5 shows "5 … 3"; the count text is filled only for paid users or for
                ' paid-mode users who have already paid.
                If mailcount >= maili + 1 Then
                    If MLogin.Pub_PayUser = True Or (Pub_PayUser_Already And Pub_PayUser_mode) Then

                        Labelmail_msg.Text = "" & "共有 " & mailcount & " 封Email需發送，目前發送 " & (maili + 1).ToString & " 封" & ""
                    Else
                        Labelmail_msg.Text = ""
                    End If


                    Labelmail_msg.Visible = False
                Else
                    Labelmail_msg.Visible = False
                End If
                Labelmail_msg.Refresh()
        End Select
    End Sub

    ''' <summary>
    ''' Both workers share this handler, so finishing either one clears and hides the mail label.
    ''' </summary>
    Private Sub BackgroundWorkerMail_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerMail.RunWorkerCompleted, BackgroundWorkerMail_bitch.RunWorkerCompleted
        Labelmail_msg.Text = ""
        Labelmail_msg.Visible = False
        Labelmail_msg.Refresh()
    End Sub


End Class
