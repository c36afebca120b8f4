' Handles the main form's toolbar and button clicks by opening modal child forms and refreshing
' the main screen after they close, and runs periodic housekeeping from Timer5. Some handlers
' create a new dialog on every click, while others keep the form in a field (objCusomer,
' objCardMain, objReserve) and only restore its window when that field is already set. Each timer
' tick checks server messages and computer licensing when PubDBType is "MSSQL", or the mailed
' backup otherwise, then runs the price update, screen refresh and daily jobs. The daily jobs
' share one gate: a timestamp under an INI key allows the work once every 24 hours, and a missing
' or invalid timestamp is just reset to now. LookFlash compares row counts from the database
' opened with AdoAccess_ConnStr against AdoConn1 to decide whether data still has to be
' transferred.
Imports System.Text
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads columns C06 and C09 for the logged-in user from TBA003 (the row with A03 = "1000") and
    ''' passes them to the options dialog. If no user is logged in, or no row matches, both values
    ''' stay empty. Screen visibility and font size are reapplied only when the dialog returns True.
    ''' A query error is raised as an exception out of this handler.
    ''' </summary>
    Private Sub ToolOption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolOption.Click
        Dim fChangeSize As Boolean
        Dim fr As New FrmOption
        fr.Owner = Me
        fChangeSize = False
        Dim B1 As Boolean
        Dim strSD_ID As String, strSD_PWD As String
        strSD_ID = "" : strSD_PWD = ""
        If PubLoginID.Trim() <> "" Then

            Dim strSQL As String, strErr As String
            Dim AdoTb As New DataTable
            strSQL = "" : strErr = ""
            strSQL = " select C06,C09 from TBA003 where A01={0} "
            strSQL = String.Format(strSQL, SqlInsert(PubLoginID, False))
            strSQL += String.Format(" and A03 = {0} ", SqlInsert("1000", False))
            AdoTb = AdoConn1.GetDataTable(AdoConn1, strSQL, strErr)
            If strErr.Trim() <> "" Then
                Err.Description = strErr
                Err.Raise(1)
            End If
            strErr = ""
            If AdoTb.Rows.Count > 0 Then
                ' Only the first matching row is used.
                strSD_ID = Fun_App10.Trim(AdoTb.Rows(0).Item("C06"))
                strSD_PWD = Fun_App10.Trim(AdoTb.Rows(0).Item("C09"))
            End If
        End If


        B1 = fr.gHelp(strSD_ID, strSD_PWD)
        ' SHOW_BIG is read after gHelp returns, so it holds whatever the dialog left in it.
        fChangeSize = fr.SHOW_BIG
        If B1 = True Then
            CHVIS_畫面處理()
            show_vis()

            If fChangeSize = True Then SetFontSize(Me)
        End If
    End Sub

    Private Sub ToolCUST_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolCUST.Click
        ' The customer form is created and shown modally only while the field is Nothing.
        ' ShowDialog blocks, so focus moves back to TxtBackDay only after the form closes.
        If objCusomer Is Nothing Then
            objCusomer = New frmCusomer
            objCusomer.Owner = Me
            objCusomer.ShowDialog()
            TxtBackDay.Focus()
        Else
            objCusomer.WindowState = FormWindowState.Normal
        End If

    End Sub

    Private Sub ToolUSale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolUSale.Click
        Dim fr As New frmMarketingMain
        fr.Owner = Me
        ' DIMSUB is applied to the form before the default button is checked and the dialog is
        ' shown.
        DIMSUB(fr)
        With fr
            .ButtonS1.Checked = True
            .ShowDialog()
        End With
        TxtBackDay.Focus()

    End Sub

    Private Sub ToolCard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolCard.Click
        ' Same create-once pattern as the customer form, using objCardMain.
        If objCardMain Is Nothing Then
            objCardMain = New frmCardMain
            objCardMain.Owner = Me
            objCardMain.ShowDialog()
            TxtBackDay.Focus()
        Else
            objCardMain.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub ToolDat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolDat.Click
        ' Same create-once pattern, using objReserve.
        If objReserve Is Nothing Then
            objReserve = New frmReserve
            objReserve.Owner = Me
            objReserve.ShowDialog()
            TxtBackDay.Focus()
        Else
            objReserve.WindowState = FormWindowState.Normal
        End If

    End Sub
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmItemReturn.ShowDialog()
    End Sub

    Private Sub ButtonPro5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPro5.Click
        ' A new form is used on each click and is closed and disposed after the dialog returns.
        Dim fr As New frmReturnSale
        fr.ShowDialog()
        fr.Close()
        fr.Dispose()
        TxtBackDay.Focus()
    End Sub
    Private Sub ToolStripUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripUp.Click
        Dim fr As New frmMainSQLup
        fr.Owner = Me
        fr.ShowDialog()
        TxtBackDay.Focus()
    End Sub
    Private Sub ButtonPro6_Click(sender As Object, e As EventArgs) Handles ButtonPro6.Click
        ' Tag "1051" selects the local quotation form, followed by a refresh through SHOW_TBB009Q.
        ' Any other tag calls the external order-input form instead, passing a single parameter
        ' string.
        If Me.ButtonPro6.Tag = "1051" Then
            Dim fr As New frmQuotation
            fr.Owner = Me
            fr.ShowDialog()
            TxtBackDay.Focus()
            fr.Close()
            fr.Dispose()
            SHOW_TBB009Q()
        Else
            Dim fr1 As New EZRpWork.frmCustOrderInput_API_V2
            Dim strPara As String = "", strErr As String = ""
            ' The string has six fields separated by "/a": the trimmed login ID, then five flags
            ' converted by fun_truefalse01. For login " ABC " it is
            ' "ABC/a<f1>/a<f2>/a<f3>/a<f4>/a<f5>". The last flag is added without a separator, so
            ' the string has no trailing "/a".
            strPara = PubLoginID.Trim() + "/a"
            strPara = strPara + fun_truefalse01(pub_size_color) + "/a"
            strPara = strPara + fun_truefalse01(Pub_USE_XYZ012) + "/a"
            strPara = strPara + fun_truefalse01(Pub_USE_XYZ013) + "/a"
            strPara = strPara + fun_truefalse01(XYZ013_SHOWMSG) + "/a"
            strPara += fun_truefalse01(XYZ012_SHOWMSG)
            ' On failure, gHelp_EZ fills strErr and that text is shown to the user.
            If Not fr1.gHelp_EZ(AdoConn1, strPara, strErr) Then
                MsgBox_fw(strErr, MsgBoxStyle.OkOnly, "")
            End If
            fr1.Close()
            fr1.Dispose()
        End If
    End Sub
    Private Sub ButtonPro7_Click(sender As Object, e As EventArgs) Handles ButtonPro7.Click
        ' Tag "1073" opens the English quotation form and refreshes through SHOW_TBB009QEN; any
        ' other tag opens frmSP1.
        If Me.ButtonPro7.Tag = "1073" Then
            Dim fr As New frmQuotationEn
            fr.Owner = Me
            fr.ShowDialog()
            TxtBackDay.Focus()
            fr.Close()
            fr.Dispose()
            SHOW_TBB009QEN()
        Else
            Dim fr1 As New frmSP1
            fr1.Owner = Me
            fr1.ShowDialog()
            TxtBackDay.Focus()
        End If
    End Sub
    ''' <summary>
    ''' CX1–CX3 hold the TBA011 count, the TBA037 count and the latest TBB009.C01 from the database
    ''' opened with AdoAccess_ConnStr. CX4–CX6 hold the same three values from AdoConn1. B1 is set
    ''' to True only when the transfer branch below is taken.
    ''' </summary>
    Private Sub LookFlash(Optional ByRef B1 As Boolean = False)
        Dim CX1 As String, CX2 As String, CX3 As String, CX4 As String, CX5 As String, CX6 As String
        CX1 = "" : CX2 = "" : CX3 = ""
        CX4 = "" : CX5 = "" : CX6 = ""
        Dim ADOX As ClassDB
        Dim AdoTb As New DataTable
        Dim AdoTbM As DataTable
        Dim StrSQL As New System.Text.StringBuilder
        Dim msgx As String = ""
        Dim strSQL2 As String = ""
        ' ADOX starts as Nothing so that OpenDB can supply the opened connection through its ByRef
        ' argument.
        ADOX = Nothing
        Try
            If OpenDB(ADOX, msgx, AdoAccess_ConnStr) = False Then
                Err.Description = msgx
                Err.Raise(1)
            End If
            StrSQL.Clear()
            StrSQL.AppendLine(" select count(*) as count1 from TBA011")
            CX1 = Fun_GetData(ADOX, StrSQL.ToString)
            StrSQL.Clear()

            StrSQL.AppendLine(" select count(*) as count1 from TBA037")
            CX2 = Fun_GetData(ADOX, StrSQL.ToString)
            StrSQL.Clear()
            ' This query uses the iif/single-argument isnull form, while the AdoConn1 query below
            ' uses the two-argument isnull(x,''). Each query matches the SQL dialect of its own
            ' connection.
            StrSQL.AppendLine(" select iif(isnull(max(C01)),'',max(C01)) as date1 from TBB009 ")
            CX3 = Fun_GetData(ADOX, StrSQL.ToString).Trim()
            strSQL2 = "select (select count(*) as count1 from TBA011) as s1,"
            strSQL2 = strSQL2 + "(select count(*) as count1 from TBA037) as s2,"
            strSQL2 = strSQL2 + "(select isnull(max(C01),'') as date1 from TBB009) as s3"
            StrSQL.Clear()
            StrSQL.AppendLine(strSQL2)
            AdoTbM = New DataTable
            ' All three AdoConn1 values come from one row. If the query fails, a message is shown
            ' and the form is closed. Close does not leave this method, so the checks after the
            ' Try still run.
            If Fun_GetData(AdoConn1, StrSQL.ToString, AdoTbM) = True Then
                CX4 = AdoTbM.Rows(0).Item("s1").ToString.Trim
                CX5 = AdoTbM.Rows(0).Item("s2").ToString.Trim
                CX6 = AdoTbM.Rows(0).Item("s3").ToString.Trim
            Else
                MsgBox_fw("無法取得主機資料，請至官網連繫我們。")
                Me.Close()
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
            Me.Close()
        Finally
            AdoTb.Dispose()
        End Try
        ' Blank dates become "1900/01/01", so the comparisons below can treat that value as "no
        ' data".
        If CX3.Trim() = "" Then CX3 = "1900/01/01"
        If CX6.Trim() = "" Then CX6 = "1900/01/01"
        ' Any rows left in TBA023 take priority: the user is told to run the transfer, the
        ' transfer form is shown, and END1 is then called.
        If CINT_X(AdoConn1.GetData(AdoConn1, "select count(*) from TBA023 ")) <> 0 Then
            MsgBox_fw(Pub_Ver + "尚有資料未轉入企業版" + vbCrLf2 + "為避免資料不全.請在執行轉入")

            Dim objf As New frmMainAsToMS
            objf.ShowDialog()
            objf.Close()
            objf.Dispose()
            END1(False, "", Nothing)
        ElseIf Convert.ToInt32(CX4) = 0 And Convert.ToInt32(CX5) = 0 And CX6.Trim() = "1900/01/01" Then
            If Convert.ToInt32(CX1) = 0 And Convert.ToInt32(CX2) = 0 And CX3.Trim() = "1900/01/01" Then
                '即無客戶資料，亦無商品資料
            Else
                B1 = True
                ' Answering Yes only shows help topic "0-2" first. Both answers then go on to the
                ' transfer.
                If MsgBox_fw(Pub_Ver + "尚有資料未轉入企業版" + vbCrLf2 + _
                          "是否引導您如何轉入資料?" + vbCrLf2 + _
                          "【是】觀看轉入資料教學" + vbCrLf2 + _
                          "【否】不觀看教學，直接轉入", MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
                    frmHelp.gHelp("0-2", "", "")
                End If

                ' The transfer uses its own connection, which is closed in Finally even if the
                ' transfer throws.
                Dim ADOMs As ClassMSDB, msgx2 As String
                ADOMs = Nothing : msgx2 = ""
                Try
                    If OpenDB(ADOMs, msgx2) = False Then
                        Err.Description = msgx2
                        Err.Raise(1)
                    End If
                    Dim objf As New frmSqlMain
                    objf.Owner = Me
                    objf.s_4 = True
                    objf.gHelp(ADOMs)
                    objf.Close()
                    objf.Dispose()
                Catch ex As Exception
                    ShowMsg(Me, ex, Err)
                Finally
                    If Not (ADOMs Is Nothing) Then ADOMs.Close()
                End Try
            End If
        End If
    End Sub

    Private Sub ButtonPro0_Click(sender As Object, e As EventArgs) Handles ButtonPro0.Click
        ' After the order dialog closes, the TBB009 list and main_open_pur are refreshed.
        Dim fr As New frmCustOrder
        fr.Owner = Me
        fr.ShowDialog()
        TxtBackDay.Focus()
        SHOW_TBB009L()
        main_open_pur()
    End Sub

    Private Sub Timer5_Tick(sender As Object, e As EventArgs) Handles Timer5.Tick
        If PubDBType = "MSSQL" Then
            ' While bolQMsg is True, this handler skips the server query. Only the branch below
            ' sets it back to False.
            If bolQMsg = False Then
                '判斷是否有留言在 administor 回覆
                Dim ADOMs As ClassMSDB
                Dim msgx As String
                ADOMs = Nothing : msgx = ""
                Try
                    If OpenDB(ADOMs, msgx) = False Then
                        Err.Description = msgx
                        Err.Raise(1)
                    End If
                    Dim strSQL As String, adotb As New DataTable
                    ' The UNION ALL returns two rows. Row 0 holds the count and latest reply time
                    ' of unread, answered messages for PubMyID. Row 1 holds the count of valid
                    ' authorized computers for PubMS_SysKEY under PubMSCompUser.
                    strSQL = "select count(*),max(a.回應時間) from telbevia.dbo.留言版 a where a.已讀='N' and a.回應='Y' and  a.系統ID=" & SqlInsert(PubMyID, False) & " union all"
                    strSQL = strSQL & " select count(b.系統id),'' from telbevia.dbo.EZ授權電腦 b where b.有效 ='Y' and b.系統id=" & SqlInsert(PubMS_SysKEY, False) & " and b.企業帳號=" & SqlInsert(PubMSCompUser, False)
                    ' objTmpR1 starts at 1, and is set to 1 again if the query fails, so a failed
                    ' query never triggers the shutdown below.
                    Dim objTmpR As Integer = 0, strRTimeMax As String = "", objTmpR1 As Integer = 1
                    If Fun_GetData(ADOMs, strSQL, adotb) = True Then
                        ' DBNull values become 0 or "", so a row with no data reads as "nothing
                        ' pending".
                        objTmpR = Convert.ToInt32(IIf(IsDBNull(adotb.Rows(0).Item(0)) = True, 0, adotb.Rows(0).Item(0)))
                        strRTimeMax = Convert.ToString(IIf(IsDBNull(adotb.Rows(0).Item(1)) = True, "", adotb.Rows(0).Item(1)))
                        objTmpR1 = Convert.ToInt32(IIf(IsDBNull(adotb.Rows(1).Item(0)) = True, 0, adotb.Rows(1).Item(0)))

                    Else
                        objTmpR1 = 1
                    End If

                    ' A pending reply stores the notice text in strQMsg and sets PuC139 to "B".
                    If objTmpR > 0 Then
                        bolQMsg = True
                        strQMsg = fw("您有 " + CStr(objTmpR) + " 則留言，" + strNewLine + "已於" + strRTimeMax + "回覆。")
                        PuC139 = "B"
                    Else
                        bolQMsg = False
                    End If

                    ' The licence check applies only when PubMS_ctrl is "Y" and Pub_comppu_user is
                    ' False. Zero authorized rows shows the notice, optionally opens the
                    ' enterprise web page, then calls END1.
                    If PubMS_ctrl = "Y" AndAlso Pub_comppu_user = False Then
                        If objTmpR1 = 0 Then
                            MsgBox_fw("您的電腦:" + My.Computer.Name + "，登入ID:" + PubMS_SysKEY + " 並不在可允許的登入清單中，" + vbCrLf2 + _
                                      " 可能公司內部有其他人將您的電腦登出，" + vbCrLf2 + _
                                      " 您可至EzTooL官網的企業專區中查看，登出不需要的電腦；或是提高您的電腦授權數量。" + vbCrLf2 + " 目前系統即將關閉，請重新啟動EzTooL。")
                            If MsgBox_fw("是否現在要至EzTooL官網的企業專區", MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
                                GetWeb(pubhttpMain + "EnterpriseLogin.aspx?busid=" + PubMSCompUser + "&cuname=" + My.Computer.Name, False)
                            End If
                            END1()
                        End If
                    End If

                Catch ex As Exception

                Finally
                    ' Exceptions in this block are caught and ignored, and the connection is still
                    ' closed here.
                    If Not (ADOMs Is Nothing) Then ADOMs.Close()
                End Try
            End If
        Else
            email_bk()
        End If

        ' These calls run on every tick whatever the database type. Each one applies its own
        ' conditions.
        sub_reuestServer()
        pru_c37c36()
        SHOW_ALL()
        email_card()
        HOUR24_PRO()

    End Sub
    Private Sub pru_c37c36()
        ' Runs the update when PuC51 is not "B" and the hours since Pub_TBA110C08 reach
        ' Pub_TBA110C07. DateDiff in hours counts hour boundaries crossed, so from 08:59 to 14:00
        ' it gives 6, and an interval of "6" qualifies. Exceptions are ignored.
        If PuC51 <> "B" Then
            Try
                If IsDate(Pub_TBA110C08) Then
                    If DateDiff(DateInterval.Hour, CDate(Pub_TBA110C08), Now) >= CDBL_X(Pub_TBA110C07) Then
                        Dim I1 As Integer = 0, strmg1 As String = ""
                        pub_Up_Pr_ITEMC36C37(AdoConn1, Cdays, "", "", "", "", True, True, "", "", strmg1, Nothing, Nothing, "", "", I1, "", "")
                        ' After the update, main_open_pur refreshes the main screen's data.
                        main_open_pur()
                    End If
                End If
            Catch ex As Exception

            End Try
        End If

    End Sub
    Private Sub email_card()
        ' Skipped in test mode and when no e-mail is configured. INI key "35" holds the last run
        ' time. More than 23 hour boundaries are needed: from 09:00 to 08:00 the next day gives
        ' 23, which does not run, while 09:00 gives 24, which does.
        If Pub_TestMode = False Then
            Try
                If Pub_HAVE_EMAIL = False Then
                    '沒有設定定信.直接換日! 
                ElseIf Pub_HAVE_EMAIL = True Then
                    Dim S1 As String = ""
                    ini_read("35", S1)
                    If IsDate(S1) = True Then
                        If DateDiff(DateInterval.Hour, CDate(S1), Now) > 23 Then
                            Dim fr As New frmSMailCardX
                            fr.Owner = Me
                            fr.gHelp("", "1", "", False)

                            ' When PUB_AUTOCOVID is "Y", send_mail_card runs as well.
                            If PUB_AUTOCOVID = "Y" Then
                                send_mail_card()
                            End If

                            S1 = ctime5()
                            ini_write("35", S1)
                        End If
                    Else
                        ' A missing or non-date stamp is replaced with now, which postpones the
                        ' first run by about a day.
                        S1 = ctime5()
                        ini_write("35", S1)
                    End If
                End If
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub email_bk()
        ' Backup mail applies only to "ACCESS" with Pu_BK_C07 = "Y" and a non-empty Pu_BK_C12. INI
        ' key "23" holds the last send time.
        If PubDBType = "ACCESS" Then
            If Pu_BK_C07 = "Y" Then
                If Pu_BK_C12 <> "" Then
                    Dim S1 As String = ""
                    ini_read("23", S1)
                    If IsDate(S1) = True Then
                        If DateDiff(DateInterval.Hour, CDate(S1), Now) > 23 Then
                            Dim strend_file As String = ""
                            Dim msgx As String = ""
                            cp_zip_file(strend_file, msgx)
                            ' The stamp is written only when a zip file was produced, so a failed
                            ' zip is tried again on the next tick. get_dbyn runs either way.
                            If strend_file <> "" Then
                                ' The subject carries Cdays, Pu_BK_C12 is the recipient, and the
                                ' new zip file is the attachment.
                                sub_mail_tb_Rows_Add("DorroVia BackUp Data " + Cdays, "DorroVia BackUp Data ", "", "", "DorroVia Service", Pu_BK_C12, strend_file, "", "Y")
                                S1 = ctime5()
                                ini_write("23", S1)
                            End If
                            get_dbyn()
                        End If
                    Else
                        S1 = ctime5()
                        ini_write("23", S1)
                    End If

                End If
            End If
        End If

    End Sub

    Private Sub HOUR24_PRO()
        ' INI key "38" gates the three daily jobs. If any job throws, the Catch skips the stamp
        ' write, so all three are retried on the next tick.
        Try
            Dim S1 As String = ""
            ini_read("38", S1)
            If IsDate(S1) = True Then
                If DateDiff(DateInterval.Hour, CDate(S1), Now) > 23 Then

                    sub_消費回饋倒扣_通知()
                    sub_積點倒扣_通知()
                    '寄結帳信
                    every_month_sale()

                    S1 = ctime5()
                    ini_write("38", S1)
                End If
            Else
                S1 = ctime5()
                ini_write("38", S1)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub sub_消費回饋倒扣_通知()
        ' When PuC760 is "A", a non-zero PuC726 triggers fun_AD_TBB150_UpZero on AdoConn1 inside a
        ' transaction that is rolled back on any exception. Non-zero PuC728 and PuC727 each open a
        ' notice form with mode "1" and that value.
        If PuC760 = "A" Then
            If CDBL_X(PuC726) <> 0 Then
                Try
                    ' The transaction is placed on the shared command object, so commands issued
                    ' through AdoConn1 in this step are committed or rolled back together.
                    AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
                    fun_AD_TBB150_UpZero(AdoConn1, Cdays)
                    AdoConn1.objCmd.Transaction.Commit()
                Catch ex As Exception
                    AdoConn1.objCmd.Transaction.Rollback()
                End Try
            End If
            If CINT_X(PuC728) <> 0 Then
                Dim fr As New frmSMails
                fr.Owner = Me
                fr.gHelp("1", "", False, False, CINT_X(PuC728))
            End If

            If CINT_X(PuC727) <> 0 Then
                Dim fr As New frmSMails
                fr.Owner = Me
                fr.gHelp("1", "", False, False, CINT_X(PuC727))
            End If
        End If
    End Sub

    Private Sub sub_積點倒扣_通知()

        ' Same structure as the feedback routine, driven by PuC786, PuC804, PuC806 and PuC805,
        ' with notice mode "X".
        If PuC786 = "A" Then

            If CDBL_X(PuC804) <> 0 Then
                Try
                    Dim obtOK As String = ""
                    AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
                    ' A False result is turned into an exception carrying obtOK, which sends
                    ' control to the rollback.
                    If Not fun_AD_TBB152_UpZero(AdoConn1, Cdays, obtOK) Then
                        Err.Description = obtOK : Err.Raise(1)
                    End If
                    AdoConn1.objCmd.Transaction.Commit()
                Catch ex As Exception
                    AdoConn1.objCmd.Transaction.Rollback()
                End Try
            End If
            If CINT_X(PuC806) <> 0 Then
                Dim fr As New frmSMails
                fr.Owner = Me
                fr.gHelp("X", "", False, False, CINT_X(PuC806))
            End If

            If CINT_X(PuC805) <> 0 Then
                Dim fr As New frmSMails
                fr.Owner = Me
                fr.gHelp("X", "", False, False, CINT_X(PuC805))
            End If

        End If
    End Sub

    Private Sub cp_zip_file(ByRef end_file As String, ByRef msgx As String)
        Dim strall As String = ""
        ' The name is built from getdate8 and gettime6, so each backup gets a new zip name under
        ' Apppath.
        strall = "ez" + getdate8() + "_" + gettime6() + ".zip"
        Dim str1m As String = Apppath + "\hieasy.mdf"
        Dim strmbk As String = Apppath + "\BackUp\hieasy.mdf"
        Dim strmbk_final As String = Apppath + "\BackUp\hieasy_final.mdf"
        Dim str_db_log As String = Apppath + "\" + strall

        ' end_file gets the zip path only when ZipFile succeeds, and is "" otherwise. Callers
        ' treat "" as failure, and msgx carries any message from ZipFile.
        If ZipFile(str1m, strmbk, strmbk_final, str_db_log, msgx, True, True) Then
            end_file = str_db_log
        Else
            end_file = ""

        End If

    End Sub

    Private Sub load_email_send()
        Dim strOption As String = ""
        ' Only "ACCESS" does any work; "MSSQL" has an empty branch.
        Select Case PubDBType
            Case "ACCESS"
                ' INI section OPTION, key 600, holds a date. An empty or non-date value is
                ' overwritten with today's date in yyyy/MM/dd.
                strOption = Fun_App10.Trim(If(Ini_Key_get(Apppath + "\" + puMyININame, "OPTION", "600"), ""))
                If strOption.Trim <> "" Then
                    If IsDate(strOption.Trim) Then
                        Dim intDay1 As Long
                        ' Gives the absolute number of days between the stored date and Cdays,
                        ' whichever of the two is later.
                        intDay1 = Math.Abs(DateDiff(DateInterval.Day, CDate(strOption), CDate(Cdays)))
                    Else
                        Ini_Key_Put(Apppath + "\" + puMyININame, "OPTION", "600", FormatDay(Now, "yyyy/MM/dd"))
                    End If
                Else
                    Ini_Key_Put(Apppath + "\" + puMyININame, "OPTION", "600", FormatDay(Now, "yyyy/MM/dd"))
                End If
            Case "MSSQL"
        End Select

    End Sub
End Class
