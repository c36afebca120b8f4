' Partial form code for the sales screen that charges a payment terminal, sets which payment and
' query controls are enabled from the login's permissions, and adds items or services when a sales
' key is pressed. The Callback overloads copy the terminal reply into shared form fields
' (ECRResponseCode, CCARD_STR and the card detail fields). door_pay starts a sale, then reads
' those fields once the terminal call returns and clears them through CLS_CCARD. key_pro finds the
' key's row in key_tb and passes it either to key_additem for goods or to add_service for
' services; both then refresh totals and the customer display.
Imports ZXing
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports ZalveTo
Imports System.Web
Imports System.Drawing

Partial Public Class frmDailySale
    Inherits System.Windows.Forms.Form

#Region "Fun_CCard"
    '刷卡機回傳事件
    Private Sub Callback(ByVal data As ZalveTo.BaseData)
        ' CCARD_STR is emptied before any field is read. Appending "" to each value turns Nothing
        ' into an empty string, so the later string comparisons never see Nothing.
        CCARD_STR = ""
        ECRResponseCode = CStr(data.ECRResponseCode.Value) & ""
        CardNumber = data.CardNo & ""
        Reserve = data.Reserve & ""
        ApprovalNo = data.ApprovalNo & ""
        ReferenceNo = data.ReferenceNo & ""
        ReceiptNo = data.InvoiceNo & ""
        TransType = CStr(data.TransType) & ""
        HostID = CStr(data.HostID) & ""
        CardType = CStr(data.CardType) & ""
        TransAmount = CStr(data.TransAmount) & ""
        ' Only the exact code "0" builds the pipe string; any other code, including "0000", leaves
        ' CCARD_STR empty. The string always has nine fields and eight separators, so card "1234"
        ' with an empty Reserve starts "1234||".
        If ECRResponseCode = "0" Then
            '刷卡正常
            CCARD_STR = CardNumber & "|" & Reserve & "|" & ApprovalNo & "|" & ReferenceNo & "|" & ReceiptNo & "|" & TransType & "|" & HostID & "|" & CardType & "|" & TransAmount
        Else
            '刷卡異常
            CCARD_STR = ""
        End If
    End Sub

    ''' <summary>
    ''' This overload must build CCARD_STR with the same field order as the ZalveTo overload, so
    ''' TxtC44 has one layout whichever terminal answers.
    ''' </summary>
    Private Sub Callback(ByVal data As AlvoRa.TransactionData)
        CCARD_STR = ""
        ECRResponseCode = CStr(data.ECRResponseCode.Value) & ""
        CardNumber = data.CardNumber & ""
        Reserve = data.Reserve & ""
        ApprovalNo = data.ApprovalNo & ""
        ReferenceNo = data.ReferenceNo & ""
        ReceiptNo = data.ReceiptNo & ""
        TransType = CStr(data.TransType) & ""
        HostID = CStr(data.HostID) & ""
        CardType = CStr(data.CardType) & ""
        TransAmount = CStr(data.TransAmount) & ""
        If ECRResponseCode = "0" Then
            '刷卡正常
            CCARD_STR = CardNumber & "|" & Reserve & "|" & ApprovalNo & "|" & ReferenceNo & "|" & ReceiptNo & "|" & TransType & "|" & HostID & "|" & CardType & "|" & TransAmount
        Else
            '刷卡異常
            CCARD_STR = ""
        End If
    End Sub

    ''' <summary>
    ''' Every reply field and CCARD_ERR are reset, but CCARD_STR is not. door_pay copies CCARD_STR
    ''' into TxtC44 before it calls this.
    ''' </summary>
    Private Sub CLS_CCARD()
        ECRResponseCode = ""
        CardNumber = ""
        Reserve = ""
        ApprovalNo = ""
        ReferenceNo = ""
        ReceiptNo = ""
        CCARD_ERR = ""
        TransType = ""
        HostID = ""
        CardType = ""
        TransAmount = ""
    End Sub

    '刷卡功能
    Private Sub door_pay(ByRef OK11 As Boolean, ByRef MSG11 As String)
        ' The amount to charge starts at "0". When LabelC46 is "ZXY00" it comes from TxtC37. When
        ' it is "00000" it comes from C01 of the first mydtAR row whose A03 is "ZXY00". Any other
        ' value keeps "0".
        Dim gs11 As String = "0"
        If (LabelC46.Text = "ZXY00" Or LabelC46.Text = "00000") Then
            If LabelC46.Text = "00000" Then
                For ii1 = 0 To mydtAR.Rows.Count - 1
                    If mydtAR.Rows(ii1).Item("A03") = "ZXY00" Then
                        gs11 = mydtAR.Rows(ii1).Item("C01").ToString
                        Exit For
                    End If
                Next
            Else
                gs11 = TxtC37.Text
            End If
        End If
        ' A zero or negative amount returns at once and leaves OK11 and MSG11 as the caller passed
        ' them, so no terminal call is made.
        If CDBL_X(gs11) <= 0 Then Exit Sub

        '20231019 刷卡機改為買方
        If PuC342.Trim = "" Then
            MSG11 = "未設定多元支付機接孔，無法結帳" & strNewLine2 & "請至【設定】【列印、硬體設備】【硬體設備】設定多元支付機接孔。"
            OK11 = False
            Exit Sub
        End If
        Dim gEDC As New EPayEDC.EDC(PuC342) '(2) 多元支付機
        Try
            ' The prompt depends on pay_text: "Q" means a code has already been scanned, "T1" to
            ' "T3" ask for a card tap, and any other value asks the customer to use the card
            ' machine.
            Select Case pay_text
                Case "Q"
                    LabelCCmsg.Text = fw("已掃碼，請稍後")
                Case "T1", "T2", "T3"
                    LabelCCmsg.Text = fw("請感應卡片")
                Case Else
                    LabelCCmsg.Text = fw("請操作刷卡機")
            End Select
            LabelCCmsg.Width = 200 '輸入顯示視窗
            LabelCCmsg.Height = 120
            LabelCCmsg.BackColor = UnLockColor
            ' The prompt is centred on the form. A form 1000 wide puts its left edge at 500 - 100
            ' = 400.
            LabelCCmsg.Left = CInt(Me.Width / 2 - LabelCCmsg.Width / 2)
            LabelCCmsg.Top = CInt(Me.Height / 2 - LabelCCmsg.Height / 2)
            LabelCCmsg.Visible = True
            ' DoEvents lets the prompt paint before the terminal call, which holds the UI thread
            ' until it returns.
            Application.DoEvents()

            TimerCCARD.Enabled = True

            'ECR 銷售交易 (即：返回ReceiptNo，TransAmount等數據)
            '參數：Amount：    支付金額
            '       CallBack：  回調，為設定的函數
            '       Responses等參數：詳見Frame的Response結構
            Select Case pay_text
                Case "Q"   '掃碼付款
                    ' The amount is rounded to whole units by RoundS and passed as a Decimal. The
                    ' reply reaches Callback, which fills ECRResponseCode before the checks below
                    ' run.
                    gEDC.掃碼銷售交易(CType(RoundS(CDBL_X(gs11), 0), Decimal), New EPayEDC.EDC.Response(AddressOf Callback), scan_data)
                    '0000成功，返回信息正常，返回內容如:0000,交易日期時間,交易金额,系統參考碼,交易結果說明，掃碼付款交易返回數据包含字段如下
                    'GateWayWingPayTradeOrderInfo			STRING(32)	平台交易流水號	1
                    '交易時间			    STRING(32)	刷卡時間	2
                    '卡号			BCD[19]	電子支付卡號，例：FICS 卡號	3
                    '發卡方			STRING(20)	發卡方颁发 WingPay	4
                    '金額			BCD[5]	交易金額	6
                    '系統參考號			STRING(12)	系統參考碼	7

                Case "T1"  '悠遊卡
                    gEDC.電子票證銷售(EPayEDC.TicketTypeEnum.ECC悠遊卡, CType(RoundS(CDBL_X(gs11), 0), Decimal), New EPayEDC.EDC.Response(AddressOf Callback))
                Case "T4"  'iCash
                    gEDC.電子票證銷售(EPayEDC.TicketTypeEnum.iCash, CType(RoundS(CDBL_X(gs11), 0), Decimal), New EPayEDC.EDC.Response(AddressOf Callback))
                Case "T3"  '一卡通
                    gEDC.電子票證銷售(EPayEDC.TicketTypeEnum.iPass, CType(RoundS(CDBL_X(gs11), 0), Decimal), New EPayEDC.EDC.Response(AddressOf Callback))
            End Select
            '0000成功，返回信息正常，返回内容如:0000,交易日期時間,交易金額,系統參考碼,交易結果說明
            If Not (ECRResponseCode = "0000" Or ECRResponseCode = "0") Then
                Select Case ECRResponseCode
                    Case "0001", "1"
                        CCARD_ERR = "刷卡錯誤，請重試"
                    Case "0002", "2"
                        CCARD_ERR = "無法刷卡，請查詢銀行"
                    Case "0003", "3"
                        CCARD_ERR = "無法刷卡，連線逾時"

                    Case "0006", "6"
                        CCARD_ERR = "無法刷卡，使用者取消"
                    Case "0007", "7"
                        CCARD_ERR = "無法刷卡，資料長度錯誤"

                    Case "0011", "11"
                        CCARD_ERR = "無法刷卡，Fallback，請改刷卡"
                    Case "0012", "12"
                        CCARD_ERR = "無法刷卡，插卡失敗"

                    Case "0013", "13"
                        CCARD_ERR = "無法刷卡，刷卡失敗"
                    Case "0014", "14"
                        CCARD_ERR = "無法刷卡，感應失敗"

                    Case "0015", "15"
                        CCARD_ERR = "無法刷卡，手機信用卡 two tap 的交易。 自助機建議請顯示【請看手機指示操作】，當持卡人確定繼續交易時，只自助機只需要重新在發動交易，如持卡人不繼續，則終止 交易。"
                    Case "0016", "16"
                        CCARD_ERR = "無法刷卡，請改插晶片卡"
                    Case "0017", "17"
                        CCARD_ERR = "無法刷卡，晶片卡還在刷卡機晶片卡槽"

                    Case "0018", "18"
                        CCARD_ERR = "無法刷卡，線路不良，請重試"
                    Case "0019", "19"
                        CCARD_ERR = "無法刷卡，讀卡失敗，請重試"
                    Case Else
                        CCARD_ERR = "無法刷卡，ERRCODE:" & ECRResponseCode

                End Select
            End If
            LabelCCmsg.Visible = False
            Application.DoEvents()
        Catch ex As Exception
            ' After an exception, execution still reaches the result check below. If
            ' ECRResponseCode is still empty there, MSG11 is replaced by the timeout message.
            CCARD_ERR = "系統錯誤，取消交易。" & strNewLine2 & "錯誤碼:" & ECRResponseCode & "訊息: " & CStr(Err.Description)
            MSG11 = CCARD_ERR
            OK11 = False
            LabelCCmsg.Visible = False
            Application.DoEvents()
        End Try


        ' An empty ECRResponseCode means no reply was recorded, which is reported as a possible
        ' wait timeout.
        If ECRResponseCode <> "" Then
            If ECRResponseCode = "0" Or ECRResponseCode = "0000" Then
                ' On success TxtC44 receives the pipe-joined card details. OK11 and MSG11 are not
                ' changed here.
                TxtC44.Text = CCARD_STR
                CLS_CCARD()
            Else
                TxtC44.Text = ""
                If CCARD_ERR <> "" Then
                    MSG11 = CCARD_ERR
                    CLS_CCARD()
                    OK11 = False
                Else
                    ' AscW gives the character code of the first character of ECRResponseCode, so
                    ' a code "A" is shown as "A-65".
                    MSG11 = fw("刷卡失敗，請再刷一次") & strNewLine & "ERRCODE:" & ECRResponseCode & "-" & AscW(ECRResponseCode)
                    CLS_CCARD()
                    OK11 = False
                End If

            End If
        Else
            TxtC44.Text = ""
            MSG11 = fw("刷卡失敗") & strNewLine & fw("可能為超過等待時間。")
            CLS_CCARD()
            OK11 = False
        End If

    End Sub
#End Region

    Private Sub sub_功能權限()
        Dim SqlStr As String = ""
        Dim TmpTb As New DataTable
        Const al As String = ""
        ' With no login ID the routine returns before any control is disabled, so the controls
        ' keep their current state.
        If PubLoginID.Trim = "" Then Exit Sub
        Try
            Dim stmp2 As String = ""
            ' The five permission codes are each passed through SqlInsert and joined with commas
            ' into the IN list.
            stmp2 += String.Format("{0},", SqlInsert("1022"))
            stmp2 += String.Format("{0},", SqlInsert("1096"))
            stmp2 += String.Format("{0},", SqlInsert("1097"))
            stmp2 += String.Format("{0},", SqlInsert("1052"))
            stmp2 += String.Format("{0}", SqlInsert("1004"))
            SqlStr = "Select A03,C04 from TBA003 where A01={0} and A03 in ({1}) and C04='Y'"
            SqlStr = String.Format(SqlStr, SqlInsert(PubLoginID), stmp2)
            AdoConn1.objCmd.CommandText = SqlStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            ' Fill runs before any control is disabled. If the query throws, ShowMsg reports it
            ' and the controls are left as they were.
            AdoConn1.objAdapt.Fill(TmpTb)
            '動作
            LinkOterPay.Enabled = False '其他付款
            Link_請款單.Enabled = False  '請款單
            Link_零用金.Enabled = False '零用金
            LabelPAY1.Enabled = False '鈔票找零
            cmdPAdd.Enabled = False
            For ii1 = 0 To TmpTb.Rows.Count - 1
                Select Case Fun_App10.Trim(TmpTb.Rows(ii1).Item("A03"))
                    Case "1022" '其他付款
                        LinkOterPay.Enabled = True
                    Case "1096" '請款單
                        Link_請款單.Enabled = True
                    Case "1097" '零用金
                        Link_零用金.Enabled = True
                    Case "1052" '鈔票找零
                        LabelPAY1.Enabled = True
                    Case "1004" '資料查詢
                        cmdPAdd.Enabled = True
                End Select
            Next
        Catch ex As Exception
            ShowMsg(Me, ex, Err, al, False)
        End Try

    End Sub

    '銷售服務 鍵值事件
    Private Sub key_pro(ByVal keyid As Integer, ByRef msgx As String)
        Dim tmptb As New DataTable
        ' The filter selects the key's rows, and ToTable copies them so the filter can be cleared
        ' at the end.
        key_tb.DefaultView.RowFilter = "C01='" & keyid.ToString & "'"
        tmptb = key_tb.DefaultView.ToTable
        If tmptb.Rows.Count > 0 Then
            Select Case tmptb.Rows(0).Item("C02").ToString.Trim
                Case "A"
                    ' CheckBox2 is switched to code mode ("B") so key_additem treats C03 as an
                    ' item code, then switched back to barcode mode ("A").
                    CheckBox2.Tag = "B"
                    CheckBox2.Text = fw("代碼")
                    TxtIn.Text = tmptb.Rows(0).Item("C03").ToString.Trim
                    key_additem()
                    CheckBox2.Tag = "A"
                    CheckBox2.Text = fw("條碼")
                    '恢復 條碼 輸入
                    If lcd1 = "" And lcd2 = "" Then
                        '這樣，就會顯示空白值
                    Else
                        ' The display is redrawn only when lcd1 or lcd2 holds something; when both
                        ' are empty it stays blank.
                        show_lcd()
                    End If
                Case "B"
                    Dim t_data1(0) As String
                    Dim t_data2() As String = Nothing
                    ' A service key sends its single C04 value as a one-element array with no time
                    ' array.
                    t_data1(0) = tmptb.Rows(0).Item("C04").ToString.Trim
                    add_service(t_data1, t_data2)
                Case Else
                    ' Any C02 other than "A" or "B", or a key with no row, reports "nook" through
                    ' msgx.
                    msgx = "nook"
            End Select
        Else
            msgx = "nook"
        End If
        ' The filter is cleared so later users of key_tb.DefaultView see every row.
        key_tb.DefaultView.RowFilter = ""
    End Sub

    Private Sub key_additem()
        Dim gg3 As Boolean = True
        Sub_ItemBaCode(lcd1, gg3)
        lcd2 = lcd2_money()
        ' When PuC260 is "A" and Sub_ItemBaCode returns gg3 True, KG1 is called for the current
        ' grid row. The prompt names the item in cell 3 and asks for it to be put on the scale.
        If PuC260 = "A" And gg3 = True Then
            Dim gi3 As Integer = DataGridView2.CurrentRow.Index
            KG1(gi3, "請將【" & DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(3).Value.ToString.Trim & "】放至磅秤")
        End If

        Dim bl As Boolean = True
        Dim gh As New DataTable
        Dim al As String = ""
        ' gh takes the columns of mydt3 but no rows. fun_折扣活動 then fills it with the free items
        ' from the active discount.
        gh = mydt3.Copy()
        gh.Clear()
        bl = Fun_Appdef.fun_折扣活動(AdoConn1, mydt3, gh, TxtC01.Text, ComboC43.SelectedValue, TxtC04.Text, al)

        If bl = False Then
            MsgBox_fw(al)
        Else
            ' Free items are added to both the item grid and the service grid only when the
            ' discount lookup succeeds.
            SaleItemAddfree(gh, mydt3, ComboC05, DataGridView2, 1, dx_house, Me.Name, lcd1, 1, "", ComboC43.SelectedValue)
            SaleCodeAdd2free(gh, mydt2, ComboC05, DataGridView1, "")
        End If


        ' SamMoney runs only when offtable returns True.
        If offtable(True, True, TxtC04, mydt2, mydt3, DataGridView2, 1, DataGridView1, True, ComboC05, ComboC43.SelectedValue) Then
            SamMoney(True)
        End If
        service_use_ch_color(DataGridView1, DataGridView2)

    End Sub


    Private Sub add_service(ByRef aRet() As String, ByRef aRettime() As String)
        'A17,A18,A19,A20,A07
        Dim c_empname As String = ""

        ' The employee name from TxtC04 is stored on both the service rows and the item rows.
        c_empname = GetEmpIDName(TxtC04.Text.Trim)
        SaleCodeAdd2(aRet, aRettime, mydt2, ComboC05, DataGridView1, lcd1, 1, c_empname, TxtC04.Text)
        SaleItemAdd2(aRet, aRettime, mydt3, ComboC05, DataGridView2, 1, dx_house, 1, Me, False, False, lcd1, 1, c_empname, ComboC43.SelectedValue)

        ' Service and material notes are refreshed after the rows are added and before totals are
        ' recalculated.
        fun_saleItem_服務用料備註(mydt2, mydt3)

        ' This call passes False as the second argument, where key_additem passes True.
        If offtable(True, False, TxtC04, mydt2, mydt3, DataGridView2, 1, DataGridView1, True, ComboC05, ComboC43.SelectedValue) Then
            SamMoney(True)
        End If
        service_use_ch_color(DataGridView1, DataGridView2, True)
        ' Column sums for DataGridView1 are recalculated from mydt2 for columns 1, 2 and 17.
        getGVHeadSum(DataGridView1, mydt2, False, 1, 2, 17)
        Timer1.Enabled = True
        ' lcd2 is recomputed after all rows are added, so show_lcd displays the new total.
        lcd2 = lcd2_money()
        show_lcd()

    End Sub
End Class
