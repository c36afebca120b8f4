' Handles the sales form's multi-payment actions: cancelling a terminal transaction, picking an
' e-ticket or QR payment type, driving the customer display, editing discounts, and appending a
' difference row to the payment table. The choice buttons store a code in pay_text ("T1", "T3",
' "T4" or "Q"), and the cancel routine either reuses it or replaces it with a code parsed from
' TxtC44. After the EPayEDC call returns, the cancel routine reads ECRResponseCode and CCARD_ERR.
' show_lcd and Timerlcd_Tick work as a pair: one writes the display and starts the timer, and the
' timer later restores the display through show_lcd_first.
Option Explicit On
Partial Public Class frmDailySale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column width passed to PrnStr when lcd2_money builds the total line.
    ''' </summary>
    Public Const ItemColPur As Integer = 30

    ''' <summary>
    ''' Cancels the transaction recorded in TxtC44 on the terminal at port PuC342, then clears C44
    ''' in TBB009 for this document if the cancel succeeds. It returns early if the user does not
    ''' confirm, lacks delete rights (cmdDelete disabled) or no port is set.
    ''' </summary>
    Private Sub LinkLabeldoor_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabeldoor.LinkClicked
        If MsgBox_fw("是否確定取消多元支付交易", vbYesNo, "取消交易") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        If Not cmdDelete.Enabled Then
            MsgBox_fw("無刪除權限，無法取消多元支付交易")
            Exit Sub
        End If
        Dim SaleDataInvoice As String = ""

        If PuC342.Trim = "" Then
            MsgBox_fw("未設定多元支付機接孔，無法取消" & strNewLine2 & _
                      "請至【設定】【列印、硬體設備】【硬體設備】設定多元支付機接孔。")
            Exit Sub
        End If
        Dim arr() As String
        Dim UPDIRECTCC As String = ""
        ' TxtC44 holds a "|"-separated record and indexes up to 8 are read, so it needs at least
        ' nine fields. When it is empty, pay_text and TransAmount keep the values they already
        ' had.
        If TxtC44.Text <> "" Then
            arr = Split(TxtC44.Text, "|")
            ' Field 6 holds a ticket code for e-ticket payments, and the routine uses it as-is.
            ' Any other value means a QR payment, which needs card number, receipt and reference
            ' from fields 0, 4 and 3.
            Select Case arr(6).Trim
                Case "T1", "T2", "T3", "T4"
                    pay_text = arr(6).Trim()

                Case Else
                    SaleDataInvoice = arr(4).Trim
                    CardNumber = arr(0).Trim
                    ReceiptNo = arr(4).Trim
                    ReferenceNo = arr(3).Trim
                    pay_text = "Q"
            End Select
            TransAmount = arr(8).Trim
        End If

        Dim myEdc As New EPayEDC.EDC(PuC342)

        Try
            ' "T4" has no case of its own, so it falls to the generic "operate the card machine"
            ' prompt.
            Select Case pay_text
                Case "Q"
                    LabelCCmsg.Text = fw("已掃碼，請稍後")
                Case "T1", "T2", "T3"
                    LabelCCmsg.Text = fw("請感應卡片")
                Case Else
                    LabelCCmsg.Text = fw("請操作刷卡機")
            End Select

            LabelCCmsg.Width = 200
            LabelCCmsg.Height = 120
            LabelCCmsg.BackColor = UnLockColor
            ' Centres the prompt on the form; for example, a form 800 wide gives Left = 400 - 100
            ' = 300.
            LabelCCmsg.Left = Me.Width / 2 - LabelCCmsg.Width / 2
            LabelCCmsg.Top = Me.Height / 2 - LabelCCmsg.Height / 2
            LabelCCmsg.Visible = True
            ' Lets the prompt paint before the terminal call below blocks the UI thread.
            Application.DoEvents()
            ' A pay_text other than Q, T1, T3 or T4 makes no terminal call, so ECRResponseCode
            ' keeps its earlier value.
            Select Case pay_text
                Case "Q"
                    myEdc.掃碼退貨交易(RoundS(CDBL_X(TransAmount), 0), CardNumber, SaleDataInvoice, ReferenceNo, AddressOf Callback)
                Case "T1"
                    myEdc.電子票證退貨(EPayEDC.TicketTypeEnum.ECC悠遊卡, RoundS(CDBL_X(TransAmount), 0), AddressOf Callback)
                Case "T4"
                    myEdc.電子票證退貨(EPayEDC.TicketTypeEnum.iCash, RoundS(CDBL_X(TransAmount), 0), AddressOf Callback)
                Case "T3"
                    myEdc.電子票證退貨(EPayEDC.TicketTypeEnum.iPass, RoundS(CDBL_X(TransAmount), 0), AddressOf Callback)
            End Select
            If ECRResponseCode = "0" Then
            Else
                ' Each code is matched in both its short and zero-padded forms, so "3" and "0003"
                ' give the same timeout message.
                Select Case ECRResponseCode
                    Case "1", "0001"
                        CCARD_ERR = "取消錯誤，請重試"
                    Case "2", "0002"
                        CCARD_ERR = "無法取消，請查詢銀行"
                    Case "3", "0003"
                        CCARD_ERR = "無法取消，連線逾時"
                    Case "6", "0006"
                        CCARD_ERR = "無法取消，使用者取消"
                    Case "7", "0007"
                        CCARD_ERR = "無法取消，資料長度錯誤"
                    Case "11", "0011"
                        CCARD_ERR = "無法取消，Fallback，請改刷卡"
                    Case "12", "0012"
                        CCARD_ERR = "無法取消，插卡失敗"
                    Case "13", "0013"
                        CCARD_ERR = "無法取消，刷卡失敗"
                    Case "14", "0014"
                        CCARD_ERR = "無法取消，感應失敗"
                    Case "15", "0015"
                        CCARD_ERR = "無法取消，手機信用卡 two tap 的交易。 自助機建議請顯示【請看手機指示操作】，當持卡人確定繼續交易時，只自助機只需要重新在發動交易，如持卡人不繼續，則終止 交易。"
                    Case "16", "0016"
                        CCARD_ERR = "無法取消，請改插晶片卡"
                    Case "17", "0017"
                        CCARD_ERR = "無法取消，晶片卡還在刷卡機晶片卡槽"
                    Case "18", "0018"
                        CCARD_ERR = "無法取消，線路不良，請重試"
                    Case "19", "0019"
                        CCARD_ERR = "無法取消，讀卡失敗，請重試"
                    Case Else
                        CCARD_ERR = "無法取消，ERRCODE:" & ECRResponseCode
                End Select
            End If
            LabelCCmsg.Visible = False
            Application.DoEvents()
        Catch ex As Exception
            CCARD_ERR = "系統錯誤，取消交易。" & strNewLine2 & "錯誤碼:" + ECRResponseCode & "訊息: " & Err.Description
            LabelCCmsg.Visible = False
            Application.DoEvents()
        End Try

        Try
            ' An empty code means the terminal never answered, and it is reported as a possible
            ' timeout. Success here accepts both "0" and "0000".
            If ECRResponseCode <> "" Then
                If ECRResponseCode = "0" Or ECRResponseCode = "0000" Then
                    UPDIRECTCC = " Update TBB009 set "
                    UPDIRECTCC = UPDIRECTCC & " C44=''"
                    ' Single quotes are doubled so the values stay inside the SQL string literals.
                    ' The row is identified by A01 together with A02.
                    UPDIRECTCC = UPDIRECTCC & " where A01='" & Replace(TxtA01.Text, "'", "''") & "'"
                    UPDIRECTCC = UPDIRECTCC & " and A02='" & Replace(CStr(ComboA02.SelectedValue), "'", "''") & "'"
                    '壓到資料庫
                    AdoConn1.objCmd.CommandText = UPDIRECTCC
                    AdoConn1.objCmd.ExecuteNonQuery()
                    ' Clears the stored record and hides the payment controls so the same
                    ' transaction cannot be cancelled twice.
                    TxtC44.Text = ""
                    panKey.Visible = False
                    LabC37.Enabled = False
                    CLS_CCARD()
                Else
                    ' Err.Raise jumps straight to the Catch below, which shows Err.Description.
                    ' CLS_CCARD runs first so card state is reset whichever message appears.
                    If CCARD_ERR <> "" Then
                        Err.Description = CCARD_ERR
                        CLS_CCARD()
                        Err.Raise(1)
                    Else
                        ' AscW gives the character code of the response's first character, for
                        ' example 88 for "X", which helps spot non-printing replies.
                        Err.Description = fw("刷卡失敗，請再刷一次") & strNewLine & "ERRCODE:" & ECRResponseCode & "-" & AscW(ECRResponseCode)
                        CLS_CCARD()
                        Err.Raise(1)
                    End If
                    Exit Sub
                End If
            Else
                TxtC44.Text = ""
                Err.Description = fw("刷卡失敗") & strNewLine & fw("可能為超過等待時間。")
                CLS_CCARD()
                Err.Raise(1)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox_fw(Err.Description)
            Exit Sub
        End Try

    End Sub

    Private Sub btnCloseLN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseLN.Click
        Paneldoor.Visible = False
    End Sub

    ''' <summary>
    ''' Each ticket button sets the label and the pay_text code that the cancel routine matches: T1,
    ''' T4 or T3.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        LabC37.Text = fw("悠遊卡")
        pay_text = "T1"
        Paneldoor.Visible = False
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        LabC37.Text = fw("iCash")
        pay_text = "T4"
        Paneldoor.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        LabC37.Text = fw("iPASS")
        pay_text = "T3"
        Paneldoor.Visible = False
    End Sub


    ''' <summary>
    ''' Focuses TxtIn so the scanner's input lands there, and shows a hint that TimerTICK_Tick hides
    ''' after 3.5 seconds.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        LabC37.Text = fw("QRCODE支付")
        pay_text = "Q"
        Paneldoor.Visible = False
        TxtIn.Focus()
        LabelTICK.Text = fw("請掃QRCODE") & ""
        '顯示時間
        LabelTICK.Visible = True
        TimerTICK.Interval = 3500
        TimerTICK.Enabled = True
        '顯示時間
    End Sub

    ''' <summary>
    ''' Returns the padded total line for the customer display, or an empty string when Txttax3 is
    ''' zero, so a zero total is never shown.
    ''' </summary>
    Private Function lcd2_money() As String
        If CDBL_X(Txttax3.Text) <> 0 Then
            lcd2_money = PrnStr(ItemColPur, fw("總計: ") & Txttax3.Text, True)
        Else
            lcd2_money = ""
        End If
    End Function

    ''' <summary>
    ''' Joins label and amount, for example ("找零", "50") gives "找零: 50", and returns an empty string
    ''' when the amount is zero.
    ''' </summary>
    Private Function lcd1_money(ByVal str1 As String, ByVal str2 As String) As String
        If CDBL_X(str2) <> 0 Then
            lcd1_money = str1 & ": " & str2
        Else
            lcd1_money = ""
        End If
    End Function

    ''' <summary>
    ''' Writes lcd1/lcd2 to the customer display only when PuC231 is "A". If the display reports an
    ''' error, the timer is not restarted.
    ''' </summary>
    Private Sub show_lcd()

        '客戶顯示器
        If PuC231 <> "A" Then Exit Sub
        Dim ErrStr As String = ""
        POSLCD_PRINT(ErrStr, lcd1, lcd2, False)
        If ErrStr <> "" Then
            MsgBox_fw(fw("客戶顯示器錯誤") & strNewLine2 & ErrStr & strNewLine2 & "如未使用客戶顯示器，" & strNewLine2 & "請至【主畫面】【設定】【列印、硬體設備】" & strNewLine2 & "顧客顯示器設定為【不使用】")
            Exit Sub
        End If
        ' Disabling before re-enabling restarts the countdown. PuC176 is in seconds, so "15" gives
        ' 15000 ms, and zero gives 30 s.
        Timerlcd.Enabled = False
        If CDBL_X(PuC176) = 0 Then
            Timerlcd.Interval = 30000
        Else
            Timerlcd.Interval = CInt(PuC176) * 1000
        End If
        Timerlcd.Enabled = True
        '客戶顯示器
    End Sub

    ''' <summary>
    ''' One-shot: the timer turns itself off, then show_lcd_first restores the default display. Any
    ''' error text it returns is ignored.
    ''' </summary>
    Private Sub Timerlcd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timerlcd.Tick
        Timerlcd.Enabled = False
        Dim ErrStr As String = ""
        show_lcd_first(ErrStr)
    End Sub

    ''' <summary>
    ''' When myDataFlag is 0, the dialog opens only if PuC945 is "A" and rows exist, and the routine
    ''' returns without recomputing totals. Otherwise it edits discounts through frmOtherPay (PuC945
    ''' = "A") or a numeric prompt (PuC786 = "A"), then rebuilds the totals.
    ''' </summary>
    Private Sub LinkLabC35_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabC35.LinkClicked
        Dim AP As Boolean = False
        If myDataFlag = 0 Then
            If PuC945 = "A" AndAlso mydt_折扣費用.Rows.Count > 0 Then
                Dim mygOtherPayinfo As New frmOtherPay
                AP = mygOtherPayinfo.gHelp(mydt_折扣費用, 0)
                mygOtherPayinfo.Close()
                mygOtherPayinfo.Dispose()
                Exit Sub
            End If
        Else
            If PuC945 = "A" Then
                Dim mygOtherPayinfo As New frmOtherPay
                AP = mygOtherPayinfo.gHelp(mydt_折扣費用, 1)
                mygOtherPayinfo.Close()
                mygOtherPayinfo.Dispose()
            ElseIf PuC786 = "A" Then

                Dim myNumeric As New frmNumeric
                Dim TheVal As String = ""
                myNumeric.gHelp(TheVal, True, "總額折扣", True, "", -1, "", "")
                ' The absolute value is kept, so entering -50 or 50 both store a discount of 50.
                TheVal = Math.Abs(CDBL_X(TheVal))

                ' All rows with an empty SC09 are zeroed, then only the first receives the amount.
                ' For example, two such rows and 50 entered give 50 and 0. If there is no such
                ' row, AP stays False and a new sales-discount row is added.
                For Each DR As DataRow In mydt_折扣費用.Select("SC09=''")
                    DR("SC02") = "0"
                Next
                For Each DR As DataRow In mydt_折扣費用.Select("SC09=''")
                    DR("SC02") = CINT_X(TheVal)
                    AP = True
                    Exit For
                Next

                If AP = False Then
                    Dim DR_PLUS As DataRow = mydt_折扣費用.NewRow
                    DR_PLUS("G2D") = "DL"
                    DR_PLUS("SC01") = AdoConn1.puAC_Ce_銷貨折扣
                    DR_PLUS("C01") = get_會計科目名稱(AdoConn1, AdoConn1.puAC_Ce_銷貨折扣)
                    DR_PLUS("SC02") = CINT_X(TheVal)
                    DR_PLUS("SC08") = ""                '廠商
                    DR_PLUS("SC09") = ""
                    mydt_折扣費用.Rows.Add(DR_PLUS)
                End If

            End If

            Try
                Dim zSC02 As Double = 0

                ' The sum of all SC02 values is negated into TxtC35; rows of 50 and 30 give -80.
                For iii As Integer = 0 To mydt_折扣費用.Rows.Count - 1
                    zSC02 += CDBL_X(mydt_折扣費用.Rows(iii)("SC02"))
                Next

                zSC02 = zSC02 * -1

                Me.TxtC35.Text = zSC02.ToString

                Me.txtC63.Text = "0"
                ' txtC63 takes SC02 of the first SC09 = 'A' row, and txtC70 is PuC909 times it;
                ' for example, 0.05 × 200 = 10.
                For Each DR_W As DataRow In mydt_折扣費用.Select("SC09='A'")
                    Me.txtC63.Text = CDBL_X(DR_W("SC02"))
                    Exit For
                Next
                '*************營業稅********************
                Me.txtC70.Text = CDBL_X(PuC909) * CDBL_X(txtC63.Text)
            Catch ex As Exception
                ' If the calculation fails, the discounts are cleared and all four totals reset to
                ' 0, so the form does not show partial figures.
                mydt_折扣費用.Clear()
                Me.txtC70.Text = "0"
                Me.txtC63.Text = "0"
                Me.TxtC35.Text = "0"

            End Try
            SamMoney(True, True, True)
        End If
    End Sub

    Private Sub TimerTICK_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTICK.Tick
        TimerTICK.Enabled = False
        LabelTICK.Visible = False
    End Sub

    ''' <summary>
    ''' Replaces the blank payment row in mydt2 with a row for the difference amount, using C07 =
    ''' 100. The amount goes into C02, C03 and DefAmt alike.
    ''' </summary>
    Private Sub Sub_InsertG1(ByVal by差額 As Decimal)
        Dim data1 As Short = -1
        ' data1 is overwritten on each match, so only the last row with a blank column 1 is
        ' removed; for example, blanks at rows 2 and 5 remove row 5.
        For mm As Integer = 0 To mydt2.Rows.Count - 1
            If mydt2.Rows(mm).Item(1).ToString.Trim = "" Then
                data1 = mm
            End If
        Next
        If data1 >= 0 Then mydt2.Rows.RemoveAt(data1)

        Dim NewRow2 As DataRow = mydt2.NewRow()
        NewRow2("G1D") = "DL"
        NewRow2("C01") = PuPOS差額項目 '費用項目編號
        NewRow2("C01Name") = PuPOS差額項目名稱
        NewRow2("C02") = by差額 '費用項目金額
        NewRow2("C03") = by差額 '找零金額
        NewRow2("C07") = 100 '付款方式
        NewRow2("C09") = ""
        NewRow2("C10") = ""
        NewRow2("C15") = ""
        NewRow2("C17") = ""
        NewRow2("C04") = ComboC05.SelectedValue '收款會計科目
        NewRow2("C04Name") = ComboC05.Text '收款會計科目屬性
        NewRow2("C18") = ""
        NewRow2("C19") = ""
        NewRow2("C20") = ctime4(0, "")
        NewRow2("C21") = 0
        NewRow2("C22") = 1
        NewRow2("C23") = 0 '筆數
        NewRow2("A03") = 0 '是否為點數折抵金額
        NewRow2("G1Flag") = ""
        NewRow2("DefAmt") = by差額
        NewRow2("kindid") = "G"    '種類

        ' Inserting at Rows.Count places the new row at the end of the table.
        mydt2.Rows.InsertAt(NewRow2, mydt2.Rows.Count)

    End Sub


End Class
