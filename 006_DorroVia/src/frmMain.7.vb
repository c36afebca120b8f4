' Handles licence and payment status, machine registration, a clock check, and the scheduled
' backup workers for the main form. FunLegal and CK_DateOver read account state from the central
' database and cache it in module fields. sub期限到期關閉 then locks the UI from that state, and
' Timer6_Tick closes the program through END1 when the clock or the machine registration fails.
' Each backup has the same chain: a timer starts a BackgroundWorker, its DoWork fills the shared
' fields bk_file, bk_size, bk_time, msgx, re_11 and x_1, and its RunWorkerCompleted reads them
' back on the UI thread. The worker that checks the normal backup runs only after that backup
' completes.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the account row for PubMSCompUser and compares its three values with the cached
    ''' PuC49, PuC63 and PuC64. If any differs, it writes all three into TBA001 and refreshes the
    ''' cache. It returns True only when PuC49 is "B" and Cdays() does not sort before PuC64; every
    ''' other path, including any exception, returns False.
    ''' </summary>
    Private Function FunLegal(ByRef DBSer As ClassMSDB) As Boolean
        Dim mSql As String = ""

        Try
            Dim tb_sup1 As New DataTable

            mSql = "select a.合法,a.系統關閉日期,a.系統關閉原因 from cardhome.dbo.EZ申裝資料 a"
            mSql = mSql & " where 申裝帳號=" & SqlInsert(PubMSCompUser)

            ' When the account row is missing or the query fails, the cache is left alone and the
            ' decision below uses the previous values.
            Dim ck_a As Boolean = Fun_GetData(DBSer, mSql, tb_sup1, False)
            If ck_a AndAlso tb_sup1 IsNot Nothing AndAlso tb_sup1.Rows.Count <> 0 Then
                If tb_sup1.Rows(0).Item("合法").ToString.Trim <> PuC49 Or tb_sup1.Rows(0).Item("系統關閉日期").ToString.Trim <> PuC64 Or tb_sup1.Rows(0).Item("系統關閉原因").ToString.Trim <> PuC63 Then

                    mSql = " update TBA001 set C49="
                    mSql = mSql & SqlInsert(tb_sup1.Rows(0).Item("合法").ToString.Trim) & ",C63="
                    mSql = mSql & SqlInsert(tb_sup1.Rows(0).Item("系統關閉原因").ToString.Trim) & ",C64="
                    mSql = mSql & SqlInsert(tb_sup1.Rows(0).Item("系統關閉日期").ToString.Trim)

                    Try
                        AdoConn1.objCmd.CommandText = mSql
                        AdoConn1.objCmd.ExecuteNonQuery()
                        ' The cache is refreshed only after ExecuteNonQuery succeeds. A failed
                        ' update is swallowed, so the fields keep their old values and the next
                        ' call finds the difference again and retries.
                        PuC49 = tb_sup1.Rows(0).Item("合法").ToString.Trim
                        PuC63 = tb_sup1.Rows(0).Item("系統關閉原因").ToString.Trim
                        PuC64 = tb_sup1.Rows(0).Item("系統關閉日期").ToString.Trim
                    Catch ex As Exception

                    End Try

                End If

            End If

            If PuC49 = "B" Then
                ' Both sides are strings, so this is ordinal text order and matches date order
                ' only while both use the same fixed-width layout.
                If Cdays() < PuC64 Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If

        Catch ex As Exception

        End Try

        Return False
    End Function

    ''' <summary>
    ''' With no ApMyID value in the registry, this is treated as a first run: it sets leOneLoad,
    ''' builds a key from the server clock, makes sure no row already uses that key, inserts the
    ''' row, and stores the key in the registry through FunPIn. Otherwise it decodes the stored
    ''' value with FunPOut and rewrites the path and login values. Failures leave through Err.Raise
    ''' to the caller.
    ''' </summary>
    Private Function prifun_Access主機註冊(ByRef leOneLoad As Boolean, ByRef ckeyIDF As String, ByRef AdoSer As ClassMSDB) As Boolean
        Dim mSql As String

        Dim tb_sup As New DataTable
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Ralsalio\EZtool", "ApMyID", Nothing) Is Nothing Then

            leOneLoad = True

            ' The server clock is used, not the local one. Format 25 yields text that CDate
            ' parses, and the result is reformatted to 17 digits down to milliseconds.
            mSql = " select convert(varchar(50),GETDATE(),25)"
            Dim pstr_keyIDF As String
            Dim nows1 As String
            pstr_keyIDF = Fun_GetData(AdoSer, mSql)
            nows1 = Format(CDate(pstr_keyIDF), "yyyyMMddHHmmssfff")
            ckeyIDF = nows1
            mSql = " select A04 from CustomerChackListM where A04=" & SqlInsert(ckeyIDF) & ""
            AdoSer.objCmd.CommandText = mSql
            AdoSer.objAdapt.SelectCommand = AdoSer.objCmd
            AdoSer.objAdapt.Fill(tb_sup)
            ' An existing row means another machine took the same millisecond. No retry is made;
            ' an error asking the user to restart is raised instead.
            If tb_sup.Rows.Count <= 0 Then

                Dim strField As String

                strField = "A01,A02,A03,A04,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15,C16,C17,C18,C19,C20,C21,C22,C23"
                mSql = " insert into CustomerChackListM(" & strField & ") Values("

                mSql = mSql & "'','','',"
                mSql = mSql & "" & SqlInsert(ckeyIDF) & ","
                mSql = mSql & "'','','','','','',"
                mSql = mSql & "" & SqlInsert("2099/12/31") & ","
                mSql = mSql & "'','','','','',GETDATE(),GETDATE(),"
                mSql = mSql & "'',0,0,0,0,0,'','','Y')"

                AdoSer.objCmd.CommandText = mSql
                AdoSer.objCmd.ExecuteNonQuery()

                ' C24 to C48 are set by a separate update whose failure is ignored, so the
                ' inserted row stays even if this step fails.
                Try

                    mSql = " update CustomerChackListM set C24=0,C25=0,C26=0,C27=0,C28=0,C29=0"
                    mSql = mSql & ",C30='',C31='',C32='',C33='',C34=0,C35=0,C36=0,C37=0,C38=0,C39=0"
                    mSql = mSql & ",C40=0,C41=0,C42=0,C43=0,C44=0,C45=0,C46='',C47='',C48=''"
                    mSql = mSql & " where A04=" & SqlInsert(ckeyIDF) & ""
                    AdoSer.objCmd.CommandText = mSql
                    AdoSer.objCmd.ExecuteNonQuery()

                Catch ex As Exception
                End Try

            Else
                Err.Description = "系統繁忙，主機取得序號失敗，請重新在開啟系統。"
                Err.Raise(1)

            End If

            tb_sup.Clear()
            tb_sup.Reset()

            Try

                ' The registry is written only after the database row exists. If this step fails,
                ' the row stays but no ApMyID is stored, and the next start generates another key.
                My.Computer.Registry.CurrentUser.CreateSubKey("Software\Ralsalio\EZtool")
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Ralsalio\EZtool", "ApMyID", FunPIn(ckeyIDF))

            Catch ex As Exception
                Err.Description = "系統權限不足，登入WIN系統，權限必須提高。"
                Err.Raise(1)
            End Try

        Else
            ' On this path leOneLoad is left as the caller passed it.
            ckeyIDF = FunPOut(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Ralsalio\EZtool", "ApMyID", Nothing))

            Try
                My.Computer.Registry.CurrentUser.CreateSubKey("Software\Ralsalio\EZtool")
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Ralsalio\EZtool", "path", Apppath)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Ralsalio\EZtool", "login", "1")
            Catch ex As Exception
                Err.Description = "系統權限不足，登入WIN系統，權限必須提高。"
                Err.Raise(1)
            End Try

        End If

        Return True
    End Function

    ''' <summary>
    ''' When P到期 is True, it disables most toolbar items, buttons and links but keeps ToolUSale
    ''' enabled, sets bolPay and Pub_all_lock, and opens payment directly when ck_date_pay() agrees.
    ''' When P到期 is False it only clears Pub_all_lock and re-enables nothing.
    ''' </summary>
    Private Sub sub期限到期關閉(ByRef P到期 As Boolean, Optional ByRef pay_button As Boolean = True)

        If P到期 = True Then

            ToolCUST.Enabled = False
            ToolUser.Enabled = False
            TooLEmp.Enabled = False
            ToolFlag.Enabled = False
            ToolSale.Enabled = False
            ToolItem.Enabled = False
            ToolDat.Enabled = False
            ToolSup.Enabled = False
            ToolCard.Enabled = False
            ToolUSale.Enabled = True
            ToolPos.Enabled = False

            ButtonPro1.Enabled = False
            ButtonPro2.Enabled = False
            ButtonPro3.Enabled = False
            ButtonPrn4.Enabled = False
            ButtonPro5.Enabled = False
            ButtonPro6.Enabled = False
            ButtonPro7.Enabled = False
            ButtonPrn3.Enabled = False
            ButtonPro0.Enabled = False

            ToolOption.Enabled = False
            ToolOUT.Enabled = False

            ButtonPro4.Enabled = False
            ButtonPrn2.Enabled = False

            LinkLabelTBB009L.Enabled = False
            ButtonTeach.Visible = False
            btnData.Visible = False
            LinkLabelpur.Enabled = False
            LinkAP.Enabled = False
            LinkAR.Enabled = False
            ToolItemMain.Enabled = False
            LKRemind.Enabled = False
            lkTrack.Enabled = False

            ' The block at the end sets btnPay.Visible again in both branches, so the final
            ' visibility follows pay_button alone.
            btnPay.Visible = True
            If PuUC06 <> "Y" Then
                btnPay.Visible = False
            End If
            bolPay = True
            Pub_all_lock = True

            If ck_date_pay() Then
                Call btnPay_Click(btnPay, EventArgs.Empty)
            End If
        Else
            Pub_all_lock = False
        End If

        If pay_button Then
            btnPay.Visible = True
        Else
            btnPay.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Fills msgx and dbarrxx through ck_money_pay. When dbarrxx is set, it marks pub到期 and
    ''' replaces msgx with the overdue notice. It returns True even when the account is overdue, so
    ''' callers must read pub到期 and msgx; False means an exception, with its message in msgx.
    ''' </summary>
    Public Function CK_DateOver(ByRef msgx As String, ByRef DB As ClassMSDB, ByRef tbs As DataTable) As Boolean
        Dim mSql As String = ""
        Dim dbarrxx As Boolean = False
        Try
            If ck_money_pay(PubMSCompUser, msgx, DB, tbs, dbarrxx) Then
                ' bolPay changes only when ck_money_pay returned a message. A lifelong account
                ' clears it, and PubMod001 then forces it back to True.
                If msgx <> "" Then
                    If Pub_lifelong = "Y" Then
                        bolPay = False
                    Else
                        bolPay = True
                    End If
                    If PubMod001 Then
                        bolPay = True
                    End If

                End If

                If dbarrxx Then
                    pub到期 = True
                    Dim strUSB As String = ""
                    ' The tail of the notice depends on PubMod001. One version is built from
                    ' fw-wrapped text plus pub_epayaddr; the other is fixed text.
                    If PubMod001 Then
                        strUSB = fw("如超過7天未繳納費用，系統將識別為中止合約") & strNewLine2 & fw("如需停用多元支付功能，請將您的多元支付機器寄到") & strNewLine2 & pub_epayaddr & strNewLine2 & fw("雷門數據服務股份有限公司 收")
                    Else
                        strUSB = "如超過2個月未繳納費用，系統將識別為中止合約，" & strNewLine2 & "並不會保留您的資料，如日後需再使用，須重新申裝。"
                    End If
                    msgx = "親愛的用戶您好:" & strNewLine2 & "由於您尚有費用未繳納，" _
                            & strNewLine2 & "系統暫時無法使用。" _
                            & strNewLine2 & "請按主畫面右方【卡片圖示】" _
                            & strNewLine2 & "當您完成支付費用後，" _
                            & strNewLine2 & "系統將於10分鐘內開通。" _
                            & strNewLine2 & strNewLine2 & "※注意※" _
                            & strNewLine2 & strUSB

                    Dim mTemp99 As String = ""
                    ' A PubMSCompQty of "99" appends an extra fw line to the notice.
                    If PubMSCompQty = "99" Then
                        mTemp99 = fw("雲市集")
                    End If
                    msgx = msgx & mTemp99
                End If
            End If

            ' This runs whatever ck_money_pay returned. All three tests are evaluated because And
            ' does not short-circuit.
            If Pub_lifelong = "Y" And Pub_lifelong_DBID = "" And PuC718 <> "" Then
                mSql = "update cardhome.dbo.EZ買斷 set 合法DBID={1} where 申裝帳號={0}"
                mSql = String.Format(mSql, SqlInsert(PubMSCompUser), SqlInsert(PuC718))
                DB.objCmd.CommandText = mSql
                DB.objCmd.ExecuteNonQuery()

                ' The quoted PubMyID is cached in pin_a04_string on first use and inserted as is
                ' into the IN list, so later calls reuse whatever the field already holds.
                If pin_a04_string = "" Then pin_a04_string = CStr(SqlInsert(PubMyID))
                mSql = " update cardhome.dbo.EZ評論 set 兌現='Y' " _
                     & " where 兌現<>'Y' and 已得購物金 <>0" _
                     & " and (申裝帳號 =" & SqlInsert(PubMSCompUser) _
                     & " or 系統ID in (" & pin_a04_string & "))"
                DB.objCmd.CommandText = mSql
                DB.objCmd.ExecuteNonQuery()
            End If


        Catch ex As Exception
            ' Inside a Catch, VB sets the Err object from the caught exception, so msgx receives
            ' that exception's message.
            msgx = Err.Description
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' The timer disables itself first, so it acts once per enabling. The date check runs only at a
    ''' base UTC offset of 8 hours: a cheap comparison against the cached CDays_sys, then a server
    ''' refresh and a second comparison before closing. For MSSQL without the local code file, an
    ''' empty lookup in EZ授權電腦 also closes the program.
    ''' </summary>
    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        Timer6.Enabled = False
        Dim SqlSer As ClassMSDB = Nothing
        Dim mSql As String
        Try
            Dim msgxx As String = ""
            If Not OpenDB(SqlSer, msgxx) Then
                Err.Description = msgxx
                Err.Raise(1)
            End If
            ' BaseUtcOffset ignores daylight saving, and Hours drops the minutes, so an offset of
            ' +8:30 also passes.
            If TimeZoneInfo.Local.BaseUtcOffset.Hours = 8 Then
                If FormatDay(Now, "yyyy/MM/dd") <> CDays_sys Then
                    CompCdaysSER(SqlSer)
                    If FormatDay(Now, "yyyy/MM/dd") <> CDays_sys Then
                        MsgBox_fw("本地電腦日期時間錯誤，現在是:" & CDays_sys & " " & Ctimes_sys & strNewLine2 _
                                  & "您的電腦是:" & FormatDay(Now, "yyyy/MM/dd HH:mm") & strNewLine2 _
                                  & "現在即將關閉系統，請將您電腦的時間調整正常再使用。",
                                  MsgBoxStyle.OkOnly, "")
                        NotifyIcon1.Visible = False
                        END1(False, "", Nothing)
                    End If
                End If
            End If

            If PubDBType = "MSSQL" AndAlso My.Computer.FileSystem.FileExists(Apppath & "\" & puMyINTName_MSSQL_Code) = False Then
                mSql = "Select 企業帳號 from cardhome.dbo.EZ授權電腦 "
                mSql = mSql & " where 企業帳號={0} and 系統ID={1} and 有效='Y'"
                mSql = mSql & " and 識別一={2} and 識別二={3}"
                mSql = String.Format(mSql, SqlInsert(PubMSCompUser), SqlInsert(PubMS_SysKEY), SqlInsert(PubMS_SerNumber), SqlInsert(PubMS_ProId))
                Dim mCompOK As String = Fun_GetData(SqlSer, mSql).Trim
                If mCompOK = "" Then
                    '關閉
                    NotifyIcon1.Visible = False
                    MsgBox_fw("此電腦無註冊，系統將關閉。", MsgBoxStyle.OkOnly, "")
                    END1(False, "", Nothing)
                End If
            End If
        Catch ex As Exception
            ' Any failure, including OpenDB, ends the tick silently. Finally still closes the
            ' connection.
            Exit Sub
        Finally
            If SqlSer IsNot Nothing Then
                SqlSer.Close()
            End If
        End Try
    End Sub

    Private Sub ButtonHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHELP.Click
        GetWeb(pubhttpMain & "Ezuse.aspx")
    End Sub

    ''' <summary>
    ''' Runs only while MsgBox1 is hidden. For MSSQL, every branch runs demo1 then indau. For other
    ''' database types, first_times_pro1 sets next1 and the demo runs only when it is True.
    ''' </summary>
    Private Sub ButtonTeach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTeach.Click
        If MsgBox1.Visible = False Then
            If PubDBType = "MSSQL" Then
                If Pub_access_havedata Then
                    If Not Pub_comppu_user Then
                        demo1()
                        indau()
                    Else
                        demo1()
                        indau()
                    End If
                Else
                    demo1()
                    indau()
                End If
            Else
                Call first_times_pro1(next1)
                If next1 Then
                    demo1()
                    indau()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the form closes, and focus then moves to TxtBackDay. objMainInWork
    ''' is never cleared here, so later clicks only reset its window state.
    ''' </summary>
    Private Sub ToolInWork_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolInWork.Click
        If objMainInWork Is Nothing Then
            objMainInWork = New frmMainInWork
            objMainInWork.Owner = Me
            objMainInWork.ShowDialog()
            TxtBackDay.Focus()
        Else
            objMainInWork.WindowState = FormWindowState.Normal
        End If
    End Sub

    ''' <summary>
    ''' Same clock check as Timer6_Tick, but it always refreshes from the server first. It uses the
    ''' caller's connection and leaves it open.
    ''' </summary>
    Private Sub Sub_Timer6(ByRef SerDB As ClassMSDB)

        If TimeZoneInfo.Local.BaseUtcOffset.Hours = 8 Then
            CompCdaysSER(SerDB)
            If FormatDay(Now, "yyyy/MM/dd") <> CDays_sys Then
                MsgBox_fw("本地電腦日期時間錯誤，現在是:" & CDays_sys & " " & Ctimes_sys & strNewLine2 _
                       & "您的電腦是:" & FormatDay(Now, "yyyy/MM/dd HH:mm") & strNewLine2 _
                       & "現在即將關閉系統，請將您電腦的時間調整正常再使用。",
                           MsgBoxStyle.OkOnly, "")
                NotifyIcon1.Visible = False
                END1(False, "", Nothing)
            End If
        End If

    End Sub

    Private Sub BackgroundWorkerBK_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerBK.DoWork
        Call BK1()

    End Sub

    Private Sub BackgroundWorkerBK_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorkerBK.ProgressChanged

    End Sub

    ''' <summary>
    ''' Logs an "A" record from the fields BK1 filled. It then starts the check worker unless
    ''' Pu_BK_CK is already set or that worker is still busy.
    ''' </summary>
    Private Sub BackgroundWorkerBK_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerBK.RunWorkerCompleted
        WRITE_BK_RECORD(AdoConn1, "A", bk_file, re_11, "A", bk_size, bk_time, msgx)

        If Not Pu_BK_CK AndAlso Not Me.BackgroundWorkerBKCk.IsBusy Then Me.BackgroundWorkerBKCk.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' The IsBusy guard skips a tick that arrives while a backup is still running, so backups never
    ''' overlap.
    ''' </summary>
    Private Sub TimerBK_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerBK.Tick
        If Not Me.BackgroundWorkerBK.IsBusy Then Me.BackgroundWorkerBK.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorkerBKP_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerBKP.DoWork
        Call BKP()
    End Sub

    Private Sub BackgroundWorkerBKP_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorkerBKP.ProgressChanged

    End Sub

    ''' <summary>
    ''' BKP fills the same shared fields as BK1, and this records them as a "B" entry.
    ''' </summary>
    Private Sub BackgroundWorkerBKP_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerBKP.RunWorkerCompleted
        WRITE_BK_RECORD(AdoConn1, "B", bk_file, re_11, "A", bk_size, bk_time, msgx)
    End Sub

    ''' <summary>
    ''' Clears the shared output fields, then calls ACC_BK with the three paths and builds re_11.
    ''' With x_1 True and an empty msgx it reports success. With x_1 True and a msgx containing "※"
    ''' it reports failure with that reason; without "※" it reports success plus a note. With x_1
    ''' False it always reports failure.
    ''' </summary>
    Private Sub BK1()
        bk_file = ""
        bk_size = ""
        bk_time = ""
        msgx = ""
        x_1 = ACC_BK(Pu_BK_C02, Pu_BK_C03, Pu_BK_C04, bk_file, bk_size, bk_time, msgx)
        If x_1 Then
            If msgx = "" Then
                re_11 = "【備份成功】"
            Else
                If InStr_fw(msgx, "※") <> 0 Then
                    re_11 = "【備份失敗】" & strNewLine & "【原因】" & strNewLine & msgx
                Else
                    re_11 = "【備份成功】" & strNewLine & "【注意】" & strNewLine & msgx
                End If
            End If
        Else
            re_11 = "【備份失敗】" & strNewLine & "【原因】" & strNewLine & msgx
        End If
    End Sub

    ''' <summary>
    ''' Backs up the single path Pu_BK_C11. That path is included in the result text for both
    ''' success and failure.
    ''' </summary>
    Private Sub BKP()
        bk_file = ""
        bk_size = ""
        bk_time = ""
        msgx = ""
        x_1 = PIC_BK(Pu_BK_C11, bk_file, bk_size, bk_time, msgx)

        If x_1 Then
            re_11 = "【備份成功】" & Pu_BK_C11
        Else
            re_11 = "【備份失敗】" & Pu_BK_C11 & strNewLine & "【原因】" & strNewLine & msgx
        End If
    End Sub

    Private Sub BackgroundWorkerBKD_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerBKD.DoWork
        Call BKD()
    End Sub

    Private Sub BackgroundWorkerBKD_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorkerBKD.ProgressChanged

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after BKD, whether or not files were deleted. It removes log rows
    ''' whose A01 text sorts before today minus Pu_BK_C05 days; with Pu_BK_C05 = 30, rows older than
    ''' 30 days go.
    ''' </summary>
    Private Sub BackgroundWorkerBKD_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerBKD.RunWorkerCompleted
        Dim mSql As String = ""
        mSql = "delete from TBA001BKR where A01 < '" & _
                FormatDay(DateAdd(DateInterval.Day, Pu_BK_C05 * -1, Today), "yyyy/MM/dd") & "'"
        AdoConn1.objCmd.CommandText = mSql
        AdoConn1.objCmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Deletion happens only when Pu_BK_C06 is "Y". Folders that do not exist are skipped, so
    ''' DEL_BK_FILE receives only existing paths.
    ''' </summary>
    Private Sub BKD()
        If Pu_BK_C06 = "Y" Then
            If System.IO.Directory.Exists(Pu_BK_C02) Then
                DEL_BK_FILE(Pu_BK_C02)
            End If
            If System.IO.Directory.Exists(Pu_BK_C03) Then
                DEL_BK_FILE(Pu_BK_C03)
            End If
            If System.IO.Directory.Exists(Pu_BK_C04) Then
                DEL_BK_FILE(Pu_BK_C04)
            End If
        End If
    End Sub

    Private Sub BackgroundWorkerBKCk_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerBKCk.DoWork
        Call BKCk()
    End Sub

    Private Sub BackgroundWorkerBKCk_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorkerBKCk.ProgressChanged

    End Sub

    ''' <summary>
    ''' Shows strMsgXX once and sets Pu_BK_CK, which stops later backup completions from starting
    ''' the check again. An empty message leaves the flag unset, so the check repeats after the next
    ''' backup.
    ''' </summary>
    Private Sub BackgroundWorkerBKCk_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerBKCk.RunWorkerCompleted
        If strMsgXX.Trim <> "" Then
            MsgBox_fw(strMsgXX)
            Pu_BK_CK = True
        End If
    End Sub

End Class
