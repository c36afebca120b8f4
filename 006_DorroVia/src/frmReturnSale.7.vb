' Refunds a sale through a card terminal and handles a few other return-sale form inputs. door_pay
' reads the chosen payment method's pipe-delimited C44 record from TBB009 and picks a mode into
' pay_text. It then shows a prompt and calls an EPayEDC refund method, passing Callback as the
' result delegate. The Callback overloads copy the terminal result into form-level fields and
' build the pipe-joined CCARD_STR only on success, and door_pay turns the stored ECRResponseCode
' into a message. pay_text must be set before the terminal answers, because the EPayEDC Callback
' branches on it.
Imports System.Drawing.Printing
Imports System.Security 'MD5
Imports System.Security.Cryptography
Partial Public Class frmReturnSale
    Inherits System.Windows.Forms.Form

#Region "刷卡機"

    ''' <summary>
    ''' Handles EPayEDC results. When PubMSCompUser is non-blank, the stored procedure runs at most
    ''' once while PubMod001 stays True. The flag is set before the call, so a failing
    ''' ExecuteNonQuery is not retried.
    ''' </summary>
    Private Sub Callback(ByVal data As EPayEDC.TransactionData)
        If Fun_Days.PubMSCompUser.Trim <> "" Then
            If Not Fun_Days.PubMod001 Then
                Fun_Days.PubMod001 = True
                Dim sql As String
                Dim tmpErr As String
                ' Apostrophes in the user name are doubled so they cannot end the SQL string
                ' literal.
                sql = "exec cardhome.dbo.ezmodebuy '" & Replace(Fun_Days.PubMSCompUser, "'", "''") & "','XYZ001','1'"
                tmpErr = ""
                ' The server connection is opened here only for non-MSSQL databases; with MSSQL it
                ' is used as it already is.
                If Fun_Days.PubDBType <> "MSSQL" Then
                    Fun_Days.OPEN_AdoConn1SER(Fun_Days.AdoConn1SER, tmpErr)
                End If
                Fun_Days.AdoConn1SER.objCmd.CommandText = sql
                Fun_Days.AdoConn1SER.objCmd.ExecuteNonQuery()
            End If
        End If
        CCARD_STR = ""
        ' If the code arrives as a string, the CInt/CStr round trip drops leading zeros, so "0012"
        ' is stored as "12". That is why door_pay's Select lists both forms.
        ECRResponseCode = CStr(CInt(data.ECRResponseCode))
        CardNumber = data.CardNo
        Reserve = data.Reserve
        ApprovalNo = data.ApprovalNo
        ReferenceNo = data.ReferenceNo
        ReceiptNo = data.InvoiceNo
        TransType = data.TransType
        HostID = data.HostID
        CardType = data.CardType
        TransAmount = data.TransAmount
        Doorid = data.BatchNo
        ' On success the generic fields are partly overwritten by mode-specific data. Q takes its
        ' values from the scan fields, and T1/T3/T4 take theirs from the ticket fields.
        If ECRResponseCode = "0" Or ECRResponseCode = "0000" Then
            Select Case pay_text
                Case "Q"
                    HostID = data.ScanDataIndex.ToString
                    CardNumber = data.ScanData.ToString
                    Doorid = data.RedemptionData.ToString
                    ReferenceNo = data.ScanDataOrderNo.ToString
                Case "T1", "T3", "T4"
                    CardNumber = data.TicketCardNumber.ToString
                    ReferenceNo = data.TicketReferenceNumber.ToString
                    Doorid = data.TicketBatchNumber.ToString
                    ' Balances are shown multiplied by 100, so a pre-balance of 1.5 with a balance
                    ' of 0.5 gives "交易前:150 交易後:50".
                    ReceiptNo = Fun_frmAuto.fw("交易前:") & (CDBL_X(data.TicketPreBalance) * 100).ToString & " " & Fun_frmAuto.fw("交易後:") & (CDBL_X(data.TicketBalance) * 100).ToString
                    ' The product is converted to Boolean, so any non-zero autoload amount appends
                    ' the text and 0 skips it.
                    If CDBL_X(data.TicketAutoloadAmount) * 100 Then
                        ReceiptNo &= Fun_frmAuto.fw(" 自動加值:") & (CDBL_X(data.TicketAutoloadAmount) * 100).ToString
                    End If
                    ' HostID becomes "T" followed by the ticket type's string form, replacing the
                    ' host ID copied above.
                    HostID = "T" & CType(data.TicketType, String)
            End Select
            ' Nine fields joined by "|". In this overload the second slot holds Doorid (batch
            ' number), while the other two overloads put Reserve there.
            CCARD_STR = CardNumber & "|" & Doorid & "|" & ApprovalNo & "|" & ReferenceNo & "|" & ReceiptNo & "|" & TransType & "|" & HostID & "|" & CardType & "|" & TransAmount
        Else
            CCARD_STR = ""
        End If
    End Sub

    ''' <summary>
    ''' Handles ZalveTo results. Only the exact code "0" counts as success, and any other code
    ''' leaves CCARD_STR empty.
    ''' </summary>
    Private Sub Callback(ByVal data As ZalveTo.BaseData)
        CCARD_STR = ""
        ECRResponseCode = CStr(CInt(data.ECRResponseCode))
        CardNumber = data.CardNo
        Reserve = data.Reserve
        ApprovalNo = data.ApprovalNo
        ReferenceNo = data.ReferenceNo
        ReceiptNo = data.InvoiceNo
        TransType = data.TransType
        HostID = data.HostID
        CardType = data.CardType
        TransAmount = data.TransAmount
        If ECRResponseCode = "0" Then
            CCARD_STR = CardNumber & "|" & Reserve & "|" & ApprovalNo & "|" & ReferenceNo & "|" & ReceiptNo & "|" & _
                TransType & "|" & HostID & "|" & CardType & "|" & TransAmount
        Else
            CCARD_STR = ""
        End If
    End Sub

    ''' <summary>
    ''' Handles AlvoRa results in the same nine-field layout as the ZalveTo overload. Here the card
    ''' and receipt values come from the CardNumber and ReceiptNo properties.
    ''' </summary>
    Private Sub Callback(ByVal data As AlvoRa.TransactionData)
        CCARD_STR = ""
        '回傳訊息 0000代表成功，其餘代表失敗，失敗訊息可參考錯誤訊息代碼
        ECRResponseCode = CStr(CInt(data.ECRResponseCode))
        '信用卡卡號 此欄會隱藏部分號碼
        CardNumber = data.CardNumber
        '金額
        Reserve = data.Reserve
        '授權碼
        ApprovalNo = data.ApprovalNo
        '調單編號
        ReferenceNo = data.ReferenceNo
        '刷卡票號
        ReceiptNo = data.ReceiptNo
        '請參考交易類別代碼敘述
        TransType = data.TransType
        '請參考HOST代碼敘述
        HostID = data.HostID
        '請參考卡別代碼敘述
        CardType = data.CardType
        '金額
        TransAmount = data.TransAmount
        If ECRResponseCode = "0" Then
            CCARD_STR = CardNumber & "|" & Reserve & "|" & ApprovalNo & "|" & ReferenceNo & "|" & ReceiptNo & "|" & _
                TransType & "|" & HostID & "|" & CardType & "|" & TransAmount
        Else
            CCARD_STR = ""
        End If
    End Sub

    ''' <summary>
    ''' Blanks the terminal result fields and CCARD_ERR. It leaves CCARD_STR, Doorid and pay_text as
    ''' they are.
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
#End Region
    ''' <summary>
    ''' Toggles tax handling when the tax-inclusive total is non-zero. If TxtC15 equals Txttax3, it
    ''' switches to PuC21 "B" (tax added) and makes Txttax2 editable. Otherwise it switches to "A"
    ''' (tax included) and locks it. PuC21 is set before SamMoney runs so the recalculation uses the
    ''' new mode.
    ''' </summary>
    Private Sub LinkTax3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkTax3.LinkClicked
        If Fun_App.CDBL_X(Txttax3.Text) = 0 Then Exit Sub
        If Fun_App.CDBL_X(TxtC15.Text) = Fun_App.CDBL_X(Txttax3.Text) Then
            LinkTax3.Text = Fun_frmAuto.fw("稅額外加總計")
            PuC21 = "B"
            SamMoney(False, True, True)
            LinkTax2.Visible = True
            Labeltax2.Visible = False
            Txttax2.ReadOnly = False
        Else
            LinkTax3.Text = Fun_frmAuto.fw("稅額內含總計")
            PuC21 = "A"
            SamMoney(False, True, True)
            LinkTax2.Visible = False
            Labeltax2.Visible = True
            Txttax2.ReadOnly = True
        End If
    End Sub


    ''' <summary>
    ''' Runs a terminal refund only when ecpay_bool is on, TxtC33 holds a payment code and LabelC46
    ''' is not "00004". OK11 and MSG11 are only ever set to a failure here, so the caller's starting
    ''' values stand on success.
    ''' </summary>
    Private Sub door_pay(ByRef OK11 As Boolean, ByRef MSG11 As String)
        'C33 多元支付  C46 匯款方式
        If ecpay_bool = True AndAlso (TxtC33.Text <> "" And LabelC46.Text <> "00004") Then
            Dim sql As String
            Dim myRs As New DataTable
            Dim myC44 As String
            Dim myC46 As String
            Dim myName As String
            myC44 = ""
            myC46 = ""
            myName = ""
            sql = " select C44,C46 from TBB009 where A01='" & Replace(TxtC33.Text, "'", "''") & "'"
            If Fun_GetData(AdoConn1, sql, myRs, False) Then
                If myRs.Rows.Count > 0 Then
                    myC44 = myRs.Rows(0).Item("C44").ToString
                    myC46 = myRs.Rows(0).Item("C46").ToString
                End If
            End If

            ' A missing terminal port sets the failure result but does not leave the method. A
            ' later terminal error would replace MSG11.
            If PuC342.Trim = "" Then
                MSG11 = "未設定多元支付機接孔，無法結帳" & strNewLine2 & "請至【設定】【列印、硬體設備】【硬體設備】設定多元支付機接孔。"
                OK11 = False
            End If

            Dim C44_SPLIT() As String
            C44_SPLIT = Split(myC44, "|")
            ' The mode is read from field 6 and needs at least nine fields. With fewer, pay_text
            ' keeps its previous value. For "a|b|c|R|N|f|Q1|h|i", field 6 is not a ticket code, so
            ' card "a", reference "R" and receipt "N" are kept for a QR refund.
            If C44_SPLIT.Length >= 9 Then
                Select Case C44_SPLIT(6).Trim
                    Case "T1"
                        pay_text = C44_SPLIT(6).Trim
                        myName = Fun_frmAuto.fw("掃瞄悠遊卡")
                    Case "T2"
                        pay_text = C44_SPLIT(6).Trim
                        myName = Fun_frmAuto.fw("")
                    Case "T4"
                        pay_text = C44_SPLIT(6).Trim
                        myName = Fun_frmAuto.fw("掃瞄iCash")
                    Case "T3"
                        pay_text = C44_SPLIT(6).Trim
                        myName = Fun_frmAuto.fw("掃瞄iPASS")
                    Case Else
                        CardNumber = C44_SPLIT(0).Trim
                        ReceiptNo = C44_SPLIT(4).Trim
                        ReferenceNo = C44_SPLIT(3).Trim
                        pay_text = "Q"
                        myName = Fun_frmAuto.fw("靠近掃碼QRCODE")
                End Select
            End If

            Dim used_money As String

            ' The refund amount is the Txttax3 total, rounded to whole units when the terminal is
            ' called.
            used_money = CDBL_X(Txttax3.Text).ToString.Trim
            Dim x As EPayEDC.EDC = New EPayEDC.EDC(PuC342)
            Try
                LabelCCmsg.Text = Fun_frmAuto.fw("請操作刷卡機，" & myName)
                LabelCCmsg.Width = 200
                LabelCCmsg.Height = 120
                LabelCCmsg.BackColor = UnLockColor
                LabelCCmsg.Left = Me.Width / 2 - LabelCCmsg.Width / 2
                LabelCCmsg.Top = Me.Height / 2 - LabelCCmsg.Height / 2
                LabelCCmsg.Visible = True
                Application.DoEvents()
                TimerCCARD.Enabled = True

                ' Only Q, T1, T4 and T3 start a terminal call. The check below reads the
                ' ECRResponseCode that Callback stores.
                Select Case pay_text
                    Case "Q"
                        x.掃碼退貨交易(RoundS(CDBL_X(used_money), 0), CardNumber, ReceiptNo, ReferenceNo, AddressOf Callback)
                    Case "T1"
                        x.電子票證退貨(EPayEDC.TicketTypeEnum.ECC悠遊卡, RoundS(CDBL_X(used_money), 0), AddressOf Callback)
                    Case "T4"
                        x.電子票證退貨(EPayEDC.TicketTypeEnum.iCash, RoundS(CDBL_X(used_money), 0), AddressOf Callback)
                    Case "T3"
                        x.電子票證退貨(EPayEDC.TicketTypeEnum.iPass, RoundS(CDBL_X(used_money), 0), AddressOf Callback)
                End Select
                If ECRResponseCode = "0000" Or ECRResponseCode = "0" Then
                Else
                    ' Each code is matched in both its padded and unpadded form, since Callback
                    ' may store it without leading zeros. Unlisted codes fall to Case Else, which
                    ' puts the raw code in the message.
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
                            CCARD_ERR = "無法刷卡，手機信用卡 two tap 的交易。" & _
                                " 自助機建議請顯示【請看手機指示操作】，當持卡人確定繼續交易時，只自助機只需要重新在發動交易，如持卡人不繼續，則終止" & _
                                " 交易。"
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
                    MSG11 = CCARD_ERR
                    OK11 = False
                End If
                LabelCCmsg.Visible = False
                Application.DoEvents()
            Catch ex As Exception
                ' The message carries the last stored response code and the VB Err description,
                ' and the prompt label is hidden as on the normal path.
                CCARD_ERR = "系統錯誤，取消刷退。" & strNewLine2 & "錯誤碼:" & ECRResponseCode & "訊息: " & Err.Description
                MSG11 = CCARD_ERR
                OK11 = False
                LabelCCmsg.Visible = False
                Application.DoEvents()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Looks up hot key keyid in key_tb by column C01. Only rows whose C02 is "A" are handled. C03
    ''' is placed in TxtIn and entered with CheckBox2 switched to the code state, then CheckBox2 is
    ''' set to the barcode state afterwards. A missing row or any other C02 sets msgx to "nook".
    ''' </summary>
    Private Sub key_pro(ByVal keyid As Integer, ByRef msgx As String)
        Dim myDt As New DataTable
        Dim mykey01 As String 'key值


        key_tb.DefaultView.RowFilter = "C01='" & keyid.ToString & "'"
        myDt = key_tb.DefaultView.ToTable

        If myDt.Rows.Count > 0 Then
            mykey01 = myDt.Rows(0).Item("C02").ToString.Trim
            If mykey01 = "A" Then
                CheckBox2.Tag = "B"
                CheckBox2.Text = Fun_frmAuto.fw("代碼")
                TxtIn.Text = myDt.Rows(0).Item("C03").ToString.Trim
                Sub_ItemBaCode()
                CheckBox2.Tag = "A"
                CheckBox2.Text = Fun_frmAuto.fw("條碼")

            Else
                msgx = "nook"
            End If
        Else
            msgx = "nook"
        End If

        ' The filter is cleared so later uses of key_tb's default view see every row again.
        key_tb.DefaultView.RowFilter = ""
    End Sub

    ''' <summary>
    ''' Enter in TxtC33 adds an entry only when myDataFlag is 1, the text is non-blank and its
    ''' trimmed length is at least ItemCol有效日. Shorter input is ignored.
    ''' </summary>
    Private Sub TxtC33_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC33.KeyPress
        If myDataFlag <> 1 Then Exit Sub
        If TxtC33.Text.Trim <> "" AndAlso e.KeyChar = Chr(13) Then
            If TxtC33.Text.Trim.Length < ItemCol有效日 Then Exit Sub
            Call TxtEnter_add()
        End If
    End Sub
End Class
