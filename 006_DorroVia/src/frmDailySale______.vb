' Runs a card-terminal settlement, finds and loads a customer with their discounts, gathers linked
' document ids for frmSummons, and posts monthly automatic sales. The LinkLabel5 handler builds
' one of three EDC drivers from PuC305 and passes Callback to it. Callback writes ECRResponseCode,
' the card fields and CCARD_STR into shared variables, and the handler reads ECRResponseCode as
' soon as the driver call returns. call_all_monthsale picks the rows due today and calls
' month_sale for each one. month_sale replays the form's add, Button3 and update handlers in that
' order. TimerCCARD counts ticks while LabelCCmsg is visible.
Partial Public Class frmDailySale
    Inherits System.Windows.Forms.Form

#Region "//宣告"

#End Region
    '信用卡機用變數

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        ' Nothing happens unless PuC263 is "A". Each failure sets Err.Description and calls
        ' Err.Raise, and the outer Catch shows that text and exits.
        If Fun_Days.PuC263 = "A" Then   '//大華信用卡機
            Try
                ' A blank PuC305 stops here, before any driver is built, because every EDC
                ' constructor below takes PuC305.
                If Fun_Days.PuC305.Trim = "" Then
                    Err.Description = "未設定信用卡機接孔，無法列印" & Fun_Days.strNewLine2 & _
                        "請至【設定】【列印、硬體設備】【硬體設備】設定信用卡機接孔，" & Fun_Days.strNewLine2 & _
                        "或將信用卡機設為不使用。"
                    Err.Raise(1)
                End If
                ' TextBox2's date is only passed to the AlvoRa driver, but it is checked whichever
                ' driver is used.
                If IsDate(TextBox2.Text) = False Then
                    Err.Description = "日期格式錯誤，無法列印"
                    Err.Raise(1)
                End If
                ' When PuC314 is "B", both exits of this branch jump to Endline, so the other two
                ' drivers and the reset of ECRResponseCode below never run.
                If Fun_Days.PuC314 = "B" Then '國泰世華
                    Dim edc As New AlvoRa.EDC(Fun_Days.PuC305)
                    Try
                        edc.結帳連線(AddressOf Callback, Convert.ToDateTime(TextBox2.Text))
                        ' Callback has set ECRResponseCode by the time the call returns. "0"
                        ' leaves CCARD_ERR alone, "3" gives the timeout message, and an unlisted
                        ' code such as "9" gives "ERRCODE:9".
                        Select Case ECRResponseCode
                            Case "0"
                                'OK
                            Case "1"
                                CCARD_ERR = "拒絕列印，請重試"
                            Case "2"
                                CCARD_ERR = "無法列印，請查詢銀行"
                            Case "3"
                                CCARD_ERR = "無法列印，連線逾時"
                            Case Else
                                CCARD_ERR = "無法刷卡，ERRCODE:" & ECRResponseCode
                        End Select
                        LabelCCmsg.Visible = False
                        Application.DoEvents()
                    Catch ex As Exception
                        ' In this Catch, Err.Description holds the exception's message. Text
                        ' containing that phrase becomes code "4" (cancel), anything else becomes
                        ' "5". Either non-zero code makes Endline raise CCARD_ERR.
                        If InStr(Err.Description, "必須指定有效的資訊") <> 0 Then
                            ECRResponseCode = "4"
                            CCARD_ERR = "取消交易。"
                        Else
                            ECRResponseCode = "5"
                            CCARD_ERR = "系統錯誤，取消交易。" & "訊息: " & Err.Description
                        End If
                        LabelCCmsg.Visible = False
                        Application.DoEvents()
                        GoTo Endline
                    End Try
                    GoTo Endline
                End If
                ' Only this settlement's answer counts: a code an earlier refund or void left is cleared.
                ECRResponseCode = ""
                ' PuC315 "A" selects the EPayEDC driver. Any other value uses ZalveTo with the
                ' 第一銀行 host.
                If Fun_Days.PuC315 = "A" Then '//華銀國結
                    Dim edc As New EPayEDC.EDC(Fun_Days.PuC305)
                    Try
                        edc.結帳交易(EPayEDC.HostIDEnum.信用卡, AddressOf Callback)
                        ' This table adds codes "6", "7" and "11" to the ones the AlvoRa branch
                        ' handles.
                        Select Case ECRResponseCode
                            Case "0"
                                'OK
                            Case "1"
                                CCARD_ERR = "拒絕列印，請重試"
                            Case "2"
                                CCARD_ERR = "無法列印，請查詢銀行"
                            Case "3"
                                CCARD_ERR = "無法列印，連線逾時"
                            Case "6"
                                CCARD_ERR = "無法列印，使用者取消"
                            Case "7"
                                CCARD_ERR = "無法列印，資料長度錯誤"
                            Case "11"
                                CCARD_ERR = "無法列印，Fallback，請改刷卡"
                            Case Else
                                CCARD_ERR = "無法刷卡，ERRCODE:" & ECRResponseCode
                        End Select
                        LabelCCmsg.Visible = False
                        Application.DoEvents()
                    Catch ex As Exception
                        ' ECRResponseCode keeps whatever Callback set before the exception. If
                        ' Callback never ran it is still "" from the reset above, so Endline shows
                        ' the generic retry message instead of this text.
                        CCARD_ERR = "系統錯誤，取消列印。" & Fun_Days.strNewLine2 & "錯誤碼:" & ECRResponseCode & _
                            "訊息: " & Err.Description
                        LabelCCmsg.Visible = False
                        Application.DoEvents()
                    End Try
                Else
                    Dim edc As New ZalveTo.EDC(Fun_Days.PuC305)
                    Try
                        edc.結帳(ZalveTo.HostIDEnum.第一銀行, AddressOf Callback)
                        Select Case ECRResponseCode
                            Case "0"
                                'OK
                            Case "1"
                                CCARD_ERR = "拒絕列印，請重試"
                            Case "2"
                                CCARD_ERR = "無法列印，請查詢銀行"
                            Case "3"
                                CCARD_ERR = "無法列印，連線逾時"
                            Case "6"
                                CCARD_ERR = "無法列印，使用者取消"
                            Case "7"
                                CCARD_ERR = "無法列印，資料長度錯誤"
                            Case "11"
                                CCARD_ERR = "無法列印，Fallback，請改刷卡"
                            Case Else
                                CCARD_ERR = "無法刷卡，ERRCODE:" & ECRResponseCode
                        End Select
                        LabelCCmsg.Visible = False
                        Application.DoEvents()
                    Catch ex As Exception
                        CCARD_ERR = "系統錯誤，取消列印。" & Fun_Days.strNewLine2 & "錯誤碼:" & ECRResponseCode & _
                            "訊息: " & Err.Description
                        LabelCCmsg.Visible = False
                        Application.DoEvents()
                    End Try
                End If
Endline:
                ' A "0" ends silently after CLS_CCARD. Any other non-empty code raises CCARD_ERR,
                ' or the generic message when CCARD_ERR is blank. An empty code means no answer
                ' came back. CLS_CCARD runs on every path before a raise.
                If ECRResponseCode <> "" Then
                    If ECRResponseCode = "0" Then
                        CLS_CCARD()
                    Else
                        If CCARD_ERR <> "" Then
                            Err.Description = CCARD_ERR
                            CLS_CCARD()
                            Err.Raise(1)
                        Else
                            Err.Description = Fun_frmAuto.fw("列印失敗，請再刷一次")
                            CLS_CCARD()
                            Err.Raise(1)
                        End If
                    End If
                Else
                    Err.Description = Fun_frmAuto.fw("列印失敗，請再刷一次")
                    CLS_CCARD()
                    Err.Raise(1)
                End If
            Catch ex As Exception
                ' Err.Description is set either by the Err.Raise calls above or by the caught
                ' exception.
                MsgBox_fw(Err.Description)
                Exit Sub
            End Try
        End If
    End Sub

    Private Sub panKey_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panKey.VisibleChanged
        ' Each time panKey is shown, TextBox2 is reset to Cdays(). LabelC46 "ZXY00" hides
        ' LinkLabel5, TextBox2 and LinkLabel4 and shows LinkLabeldoor; any other value reverses
        ' this.
        If panKey.Visible = True Then
            TextBox2.BackColor = Fun_Days.SelectColor
            TextBox2.Text = Cdays()
            '//在切換LinkLabel時，若為ZXY00，則關閉收工按鈕
            If LabelC46.Text = "ZXY00" Then
                LinkLabel5.Visible = False
                TextBox2.Visible = False
                LinkLabel4.Visible = False
                LinkLabeldoor.Visible = True
            Else
                LinkLabel5.Visible = True
                TextBox2.Visible = True
                LinkLabel4.Visible = True
                LinkLabeldoor.Visible = False
            End If

        End If
    End Sub
    '信用卡刷卡，Timer計時器
    Private Sub TimerTimerCCARD_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCCARD.Tick
        ' The handler above hides LabelCCmsg after each driver call, so the counter only measures
        ' how long the message stays visible.
        If LabelCCmsg.Visible = False Then TimerCCARD.Enabled = False : CCARD_COUNT = 0 : Exit Sub
        ' The count is compared before it is increased. With ItemColPur 30, ticks 1 to 31 raise
        ' the count to 31, and the 32nd tick closes the form.
        If CCARD_COUNT > ItemColPur Then
            TimerCCARD.Enabled = False : CCARD_COUNT = 0
            MsgBox_fw("刷卡錯誤，可能為刷卡機未就定位" & Fun_Days.strNewLine2 & "將關閉目前視窗")
            Me.Close() : Exit Sub
        End If
        CCARD_COUNT += 1
    End Sub

    Private Sub Linksummons_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Linksummons.LinkClicked
        ' An empty Tag makes the click do nothing.
        If Linksummons.Tag <> "" Then
            Dim dt As New DataTable
            Dim sel As String
            Dim errstr As String = ""
            Dim ids As String = ""
            Dim ii As Integer
            ' ids starts with the quoted Tag. Each non-blank A01 found below is appended after a
            ' comma, giving for example 'X','Y','Z'.
            ids = String.Format("{0}", SqlInsert(Linksummons.Tag))
            ' TBB154 is joined on C17 and C18 to a union of TBB167 and TBB169 rows whose C05 is
            ' 'TBB009' and whose C06 equals TxtA01. Each side carries its own code constant as
            ' C17, so rows with the same A01 from the two tables stay apart.
            sel = "select A01 from TBB154 a inner join "
            sel += "("
            sel += String.Format(" select A01 as C18,{0} as C17 ", SqlInsert(AdoConn1.puACC_InCode_請款單))
            sel += " from TBB167 "
            sel += String.Format(" where C05='TBB009' and C06={0}", SqlInsert(TxtA01.Text))
            sel += " union all"
            sel += String.Format(" select A01 as C18,{0} as C17 ", SqlInsert(AdoConn1.puACC_InCode_零用金申請單))
            sel += " from TBB169 "
            sel += String.Format(" where C05='TBB009' and C06={0}", SqlInsert(TxtA01.Text))
            sel += ") b on a.C17=b.C17 and a.C18=b.C18"
            dt = AdoConn1.GetDataTable(AdoConn1, sel, errstr)
            For ii = 0 To dt.Rows.Count - 1
                If Fun_App10.Trim(dt.Rows(ii)("A01")) <> "" Then
                    ids += String.Format(",{0}", SqlInsert(dt.Rows(ii)("A01")))
                End If
            Next
            ' gHelp gets the Tag and the collected ids, and the form is not kept after that call.
            Dim frm As New frmSummons
            frm.gHelp(Linksummons.Tag, ids, "")
            frm.Close()
            frm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Posts one automatic sale for the TBB147 row keyed by customer, A02 and A03, and only while
    ''' C03 is above zero.
    ''' </summary>
    Public Sub month_sale(ByVal cusid As String, ByVal sid0 As String, ByVal sid1 As String)
        Dim sel As String
        Dim mydt As New DataTable
        '//寫入選取資料
        sel = ""
        sel = " select a.A02,'「'+d.C01+'」'+c.C01 as TName,a.C03 as Qty,a.C02,a.A03 "
        sel += " from (((TBB147 a "
        sel += " left join TBA153 b on a.A02=b.A01 and a.A03=b.A02) "
        sel += " left join TBA015 c on b.A03=c.A01)"
        sel += " left join TBA151 d on a.A02=d.A01)"
        sel += " where a.A01=" & SqlInsert(cusid) & " and a.A02=" & SqlInsert(sid0) & " and a.A03=" & SqlInsert(sid1) & " and a.C03 >0 order by 1 "

        ' The early exits apply only when the query succeeds: no row, or a C02 earlier than
        ' Cdays(). If Fun_GetData returns False, the sale is still posted.
        If Fun_Days.Fun_GetData(AdoConn1, sel, mydt) = True Then
            If mydt.Rows.Count = 0 Then Exit Sub
            If mydt.Rows(0)("C02") < Cdays() Then Exit Sub
        End If
        ' cmdAdd runs first. The customer, note text, month_sid0 and month_sid1 are then set
        ' before Button3, and cmdUpdate runs last.
        cmdAdd_Click(cmdAdd, System.EventArgs.Empty)

        TxtC04.Text = cusid
        TxtC03.Text = fw("【回數券每月自動消費】")
        month_sid0 = sid0
        month_sid1 = sid1
        Button3_Click(Button3, System.EventArgs.Empty)
        cmdUpdate_Click(cmdUpdate, System.EventArgs.Empty)
    End Sub
    Public Sub call_all_monthsale()
        ' When month_x is False the routine returns without closing the form.
        If month_x = False Then Exit Sub

        Dim sel As String
        Dim mydt As New DataTable
        Dim ii As Integer
        '//寫入選取資料
        sel = ""
        ' Picks rows that still have C03 above zero, whose TBA151 entry has a non-empty C10, and
        ' whose C06 is not today. PS is an empty column that is filled in for each row.
        sel = " SELECT a.A01,a.A02,a.A03,a.C01,a.C02,a.C06,b.C10,'' as PS FROM TBB147 a inner join TBA151 b on a.A02= b.A01" & _
        " where a.C03 >0 and b.C10 <> '' and a.C06 <> " & SqlInsert(Cdays())

        If Fun_Days.Fun_GetData(AdoConn1, sel, mydt) = True Then
            ' With no rows the form closes at once.
            If mydt.Rows.Count = 0 Then Me.Close() : Exit Sub
            Me.Enabled = False
            Label20.Visible = True
            Label20.Text = fw("月費型顧客每月消費處理中．．．")
            Label20.Refresh()

            For ii = 0 To mydt.Rows.Count - 1
                Label20.Text = fw("月費型顧客每月消費處理中．．．" & (ii + 1).ToString & "/" & mydt.Rows.Count.ToString)
                Label20.Refresh()
                ' PS is the day the row is due. "A" gives the month's last day, so a 30-day month
                ' gives "30". "B" gives "01". Any other value takes the last two characters of
                ' C01, so a C01 ending "15" gives "15".
                If mydt.Rows(ii)("C10").ToString.Trim = "A" Then
                    mydt.Rows(ii)("PS") = AddZero(DateTime.DaysInMonth(Now.Year, Now.Month).ToString, 2)
                ElseIf mydt.Rows(ii)("C10").ToString.Trim = "B" Then
                    mydt.Rows(ii)("PS") = "01"
                Else
                    mydt.Rows(ii)("PS") = Microsoft.VisualBasic.Right(mydt.Rows(ii)("C01").ToString.Trim, 2)
                End If
                ' Only rows whose PS equals the last two characters of Cdays() are processed. A
                ' blank C06 posts right away. Otherwise, if the two characters at offset 5 of C06
                ' and of Cdays() are equal, the row is skipped.
                If mydt.Rows(ii)("PS") = Microsoft.VisualBasic.Right(Cdays(), 2) Then
                    If mydt.Rows(ii)("C06").ToString.Trim = "" Then
                        month_sale(mydt.Rows(ii)("A01").ToString.Trim, mydt.Rows(ii)("A02").ToString.Trim, mydt.Rows(ii)("A03").ToString.Trim)
                    Else
                        If mydt.Rows(ii)("C06").ToString.Substring(5, 2) = Cdays().Substring(5, 2) Then Continue For
                        month_sale(mydt.Rows(ii)("A01").ToString.Trim, mydt.Rows(ii)("A02").ToString.Trim, mydt.Rows(ii)("A03").ToString.Trim)
                    End If
                End If

            Next

            ' The form closes after the loop whether or not the query succeeded.
            Label20.Visible = False
            Label20.Text = ""
            Label20.Refresh()
        End If
        Me.Close()
    End Sub

    Private Sub show_customer()
        Dim sel As String
        Dim dt As New DataTable
        Dim dt3 As DataTable
        Dim errstr As String

        ' The LIKE terms escape single quotes by doubling them. The exact matches on A01, C07, C08
        ' and C09 go through SqlInsert.
        Try
            '//寫入選取資料
            sel = " select A01,C57 from TBA037 where A01=" & SqlInsert(TxtC04.Text) & _
                " or C02 like '%" & TxtC04.Text.Trim.Replace("'", "''") & "%'" & _
                " or C03 like '%" & TxtC04.Text.Trim.Replace("'", "''") & "%'" & _
                " or C07=" & SqlInsert(TxtC04.Text) & _
                " or C08=" & SqlInsert(TxtC04.Text) & _
                " or C09=" & SqlInsert(TxtC04.Text)
            If Fun_Days.Fun_GetData(AdoConn1, sel, dt) = True Then
                If dt.Rows.Count = 0 Then
                    Err.Description = fw("無此顧客【" & TxtC04.Text & "】")
                    ' The message is built with the entered text before the fields are cleared.
                    TxtC04.Text = ""
                    TxtC04L.Text = ""
                    Err.Raise(1)
                ElseIf dt.Rows.Count = 1 Then
                    ' TxtC04 is replaced by the matched A01, so the calls that follow work on the
                    ' id rather than the search text.
                    TxtC04.Text = dt.Rows(0)(0).ToString & ""
                    DailyDaleGetCustomerData(TxtC04.Text, lcd1)
                    sub_顧客付款方式變更(dt.Rows(0)("C57") & "")
                    ' lcd2 gets the welcome line only when lcd1 is non-empty after
                    ' DailyDaleGetCustomerData.
                    If lcd1 <> "" Then
                        lcd2 = Space(9) & fw("* 歡迎光臨 *") & Space(9)
                    Else
                        lcd2 = ""
                    End If
                    show_lcd()
                    ' dt3 ends up with mydt3's columns and no rows, and is passed alongside mydt3
                    ' to fun_折扣活動.
                    dt3 = New DataTable
                    errstr = ""
                    dt3 = mydt3.Copy
                    dt3.Clear()
                    ' On False, errstr is shown and the free-item additions are skipped, but
                    ' offtable still runs.
                    If Fun_Appdef.fun_折扣活動(AdoConn1, mydt3, dt3, TxtC01.Text, ComboC43.SelectedValue, TxtC04.Text, errstr) = False Then
                        MsgBox_fw(errstr)
                    Else
                        Fun_AppSale.SaleItemAddfree(dt3, mydt3, ComboC05, DataGridView2, 1, dx_house, Me.Name, lcd1, 1, , ComboC43.SelectedValue)
                        Fun_AppSale.SaleCodeAdd2free(dt3, mydt2, ComboC05, DataGridView1, , 1)
                    End If
                    '//自動折扣，試清單方案
                    If offtable(True, True, TxtC04, mydt2, mydt3, DataGridView2, 1, DataGridView1, True, ComboC05, ComboC43.SelectedValue, 1) Then
                        SamMoney(True, True, True)
                    End If
                ElseIf dt.Rows.Count > 1 Then
                    ' Several matches hand over to the double-click handler instead of guessing
                    ' one.
                    TxtC04_DoubleClick(TxtC04, System.EventArgs.Empty)
                End If
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
    End Sub
    ''' <summary>
    ''' The EDC drivers call this with each result. Its fields are copied into shared variables that
    ''' the LinkLabel5 handler reads after the driver call.
    ''' </summary>
    Private Sub Callback(ByVal data As EPayEDC.TransactionData)
        If PubMSCompUser.Trim <> "" Then
            ' PubMod001 makes the stored procedure run only once while it stays True, and only
            ' when PubMSCompUser is set.
            If PubMod001 = False Then
                PubMod001 = True
                Dim strSQL As String = "exec cardhome.dbo.ezmodebuy " & SqlInsert(PubMSCompUser) & ",'XYZ001','1'"
                Dim dtSQL As String = ""
                ' For any database type other than MSSQL, AdoConn1SER is opened before the command
                ' runs.
                If PubDBType <> "MSSQL" Then
                    OPEN_AdoConn1SER(AdoConn1SER, dtSQL)
                End If
                AdoConn1SER.objCmd.CommandText = strSQL
                AdoConn1SER.objCmd.ExecuteNonQuery()
            End If
        End If
        CCARD_STR = ""
        ' Appending "" turns a Nothing field into an empty string.
        ECRResponseCode = data.ECRResponseCode.Value & ""
        CardNumber = data.CardNo & ""
        Reserve = data.Reserve & ""
        ApprovalNo = data.ApprovalNo & ""
        ReferenceNo = data.ReferenceNo & ""
        ReceiptNo = data.InvoiceNo & ""
        TransType = data.TransType & ""
        HostID = data.HostID & ""
        CardType = data.CardType & ""
        TransAmount = data.TransAmount & ""
        Doorid = data.BatchNo & ""
        ' Both "0" and "0000" count as success. pay_text "Q" takes the scan fields instead. "T1",
        ' "T3" and "T4" take the ticket fields and scale balances by 100, so a TicketPreBalance of
        ' 1.5 shows as 150; the autoload part is added only when it is non-zero.
        If ECRResponseCode = "0" Or ECRResponseCode = "0000" Then
            Select Case pay_text
                Case "Q" : HostID = data.ScanDataIndex.ToString : CardNumber = data.ScanData.ToString : Doorid = data.RedemptionData.ToString : _
                           ReferenceNo = data.ScanDataOrderNo.ToString
                Case "T1", "T3", "T4" '電子票證
                    CardNumber = data.TicketCardNumber.ToString
                    ReferenceNo = data.TicketReferenceNumber.ToString '電子票證
                    Doorid = data.TicketBatchNumber.ToString '電子票證
                    ReceiptNo = fw("交易前:") & (CDBL_X(data.TicketPreBalance) * 100).ToString & " " & fw("交易後:") & (CDBL_X(data.TicketBalance) * 100).ToString
                    If CDBL_X(data.TicketAutoloadAmount) * 100 <> 0 Then ReceiptNo += fw(" 自動加值:") & (CDBL_X(data.TicketAutoloadAmount) * 100).ToString
                    HostID = "T" & data.TicketType & ""
            End Select
            ' Nine fields are joined by "|" in a fixed order: card, batch, approval, reference,
            ' receipt, transaction type, host, card type and amount. Any failure code leaves
            ' CCARD_STR empty.
            CCARD_STR = CardNumber & "|" & Doorid & "|" & ApprovalNo & "|" & ReferenceNo & "|" & ReceiptNo & "|" & TransType & "|" & HostID & "|" & CardType & "|" & TransAmount
        Else
            CCARD_STR = ""
        End If
    End Sub
End Class
