' Cancels a multi-payment or e-ticket charge on the return-sale form through the card terminal. It
' also recomputes the three tax boxes, adds items picked from a sale-code help dialog, and hides
' the key panel. The cancel handler reads the pipe-delimited record in TxtC44 and picks a refund
' route. It calls the EDC object, maps ECRResponseCode to a message in CCARD_ERR, and on success
' blanks C44 in TBB009. ECRResponseCode, CCARD_ERR, pay_text and TransAmount are form-level fields
' read after the terminal call.
Option Strict Off
Option Explicit On

Imports EPayEDC

Partial Public Class frmReturnSale
    Inherits System.Windows.Forms.Form


    Private Sub LinkLabeldoor_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabeldoor.LinkClicked
        If MsgBox_fw("是否確定取消多元支付交易", vbYesNo, "取消交易") <> vbYes Then Exit Sub

        ' The delete button's enabled state serves as the permission check, so users who cannot
        ' delete cannot cancel either.
        If Me.cmdDelete.Enabled = False Then
            MsgBox_fw("無刪除權限，無法取消多元支付交易")
            Return
        End If
        Dim RefundOrder As String = ""
        ' PuC342 is the terminal port handed to the EDC constructor, so a blank value stops here
        ' before any terminal call.
        If PuC342.Trim = "" Then
            MsgBox_fw("未設定多元支付機接孔，無法取消" & strNewLine2 & "請至【設定】【列印、硬體設備】【硬體設備】設定多元支付機接孔。")
            Return
        End If
        Dim arr() As String

        ' The record needs at least nine fields: field 6 picks the route, 0, 3 and 4 feed a Q
        ' refund, and 8 holds the amount. If TxtC44 is empty, pay_text and TransAmount keep
        ' whatever values they had before.
        If TxtC44.Text <> "" Then
            arr = Split(TxtC44.Text, "|")
            ' T2 sets pay_text, but the Select below has no T2 branch, so no terminal call is made
            ' for it.
            Select Case arr(6).Trim
                Case "T1", "T2", "T3", "T4"
                    pay_text = arr(6).Trim
                Case Else
                    RefundOrder = arr(4).Trim '單號
                    CardNumber = arr(0).Trim
                    ReceiptNo = arr(4).Trim
                    ReferenceNo = arr(3).Trim
                    pay_text = "Q"
            End Select

            '多元支付刷卡金額
            TransAmount = arr(8).Trim '刷卡金額
        End If

        Dim EDC As New EDC(PuC342)

        Try
            LabelCCmsg.Text = fw("請操作刷卡機")
            ' Size is fixed first because the Left and Top lines below center the label using its
            ' width and height.
            LabelCCmsg.Width = 200 '事前定位
            LabelCCmsg.Height = 120 '事前定位
            LabelCCmsg.BackColor = UnLockColor
            LabelCCmsg.Left = (Me.Width / 2) - (LabelCCmsg.Width / 2)
            LabelCCmsg.Top = (Me.Height / 2) - (LabelCCmsg.Height / 2)
            LabelCCmsg.Visible = True
            ' DoEvents lets the prompt paint before the terminal call runs.
            System.Windows.Forms.Application.DoEvents()

            Select Case pay_text
                Case "Q"   '如果是多元支付刷退
                    ' The amount goes through CDBL_X, then RoundS; field 4 serves as both the
                    ' refund order number and the receipt number.
                    EDC.掃碼退貨交易(RoundS(CDBL_X(TransAmount)), Me.CardNumber, RefundOrder, Me.ReferenceNo, AddressOf Callback)
                Case "T1"   '如果是電子票證
                    EDC.電子票證退貨(EPayEDC.TicketTypeEnum.ECC悠遊卡, RoundS(CDBL_X(TransAmount)), AddressOf Callback)
                Case "T4"
                    EDC.電子票證退貨(EPayEDC.TicketTypeEnum.iCash, RoundS(CDBL_X(TransAmount)), AddressOf Callback)
                Case "T3"
                    EDC.電子票證退貨(EPayEDC.TicketTypeEnum.iPass, RoundS(CDBL_X(TransAmount)), AddressOf Callback)
            End Select

            ' Padded and unpadded codes share a message, so "0003" and "3" both give the timeout
            ' text. "0000" is not "0", so it falls to Case Else, but the success test below
            ' accepts it first.
            If ECRResponseCode <> "0" Then
                Select Case ECRResponseCode
                    Case "0001", "1"
                        CCARD_ERR = "刷卡錯誤，請重試"

                    Case "0002", "2"
                        CCARD_ERR = "無法取消，請查詢銀行"

                    Case "0003", "3"
                        CCARD_ERR = "無法取消，連線逾時"

                    Case "0006", "6"
                        CCARD_ERR = "無法取消，使用者取消"

                    Case "0007", "7"
                        CCARD_ERR = "無法取消，資料長度錯誤"

                    Case "0011", "11"
                        CCARD_ERR = "無法取消，Fallback，請改刷卡"

                    Case "0012", "12"
                        CCARD_ERR = "無法取消，插卡失敗"

                    Case "0013", "13"
                        CCARD_ERR = "無法取消，刷卡失敗"

                    Case "0014", "14"
                        CCARD_ERR = "無法取消，感應失敗"

                    Case "0015", "15"
                        CCARD_ERR = "無法取消，手機信用卡 two tap 的交易。 自助機建議請顯示【請看手機指示操作】，當持卡人確定繼續交易時，只自助機只需要重新在發動交易，如持卡人不繼續，則終止 交易。"
                    Case "0016", "16"
                        CCARD_ERR = "無法取消，請改插晶片卡"

                    Case "0017", "17"
                        CCARD_ERR = "無法取消，晶片卡還在刷卡機晶片卡槽"

                    Case "0018", "18"
                        CCARD_ERR = "無法取消，線路不良，請重試"

                    Case "0019", "19"
                        CCARD_ERR = "無法取消，讀卡失敗，請重試"

                    Case Else
                        CCARD_ERR = "無法取消，ERRCODE:" & ECRResponseCode
                End Select
            End If

            LabelCCmsg.Visible = False
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            ' The message includes whatever ECRResponseCode held when the exception occurred.
            CCARD_ERR = "系統錯誤，取消交易。" & strNewLine2 & "錯誤碼:" & ECRResponseCode & "訊息: " & Err.Description

            LabelCCmsg.Visible = False
            System.Windows.Forms.Application.DoEvents()
        End Try

        Try
            ' There are three outcomes: a blank code means no reply, "0" or "0000" means success,
            ' and anything else is shown as an error.
            If ECRResponseCode <> "" Then
                If ECRResponseCode = "0" Or ECRResponseCode = "0000" Then
                    Dim strSql As String
                    strSql = " Update TBB009 set "
                    strSql = strSql & " C44=''"
                    ' Single quotes are doubled so the key values stay inside the SQL string
                    ' literals.
                    strSql = strSql & " where A01='" & Replace(TxtA01.Text, "'", "''") & "'"
                    strSql = strSql & " and A02='" & Replace(CStr(ComboA02.SelectedValue), "'", "''") & "'"
                    AdoConn1.objCmd.CommandText = strSql
                    AdoConn1.objCmd.ExecuteNonQuery()

                    '取消付款!!
                    TxtC44.Text = ""
                    panKey.Visible = False : LabC37.Enabled = False
                    CLS_CCARD()
                ElseIf CCARD_ERR <> "" Then
                    Err.Description = CCARD_ERR
                    CLS_CCARD()
                    ' Err.Raise jumps to the Catch, which shows the Err.Description set just
                    ' above.
                    Err.Raise(1)
                Else
                    Err.Description = fw("刷卡失敗，請再刷一次") & strNewLine &
                        "ERRCODE:" & ECRResponseCode & "-" & AscW(ECRResponseCode)
                    CLS_CCARD()
                    Err.Raise(1)
                End If
            Else
                ' Only the no-reply branch clears TxtC44 on failure; the other error branches
                ' leave the record in place.
                TxtC44.Text = ""
                Err.Description = fw("刷卡失敗") & strNewLine _
                    & fw("可能為超過等待時間。")
                CLS_CCARD()
                Err.Raise(1)
            End If
        Catch ex As Exception
            MsgBox_fw(Err.Description)
        End Try


    End Sub


    Private Sub custax1()
        Dim TRamt = (Convert.ToDouble(TxtC15.Text) - Convert.ToDouble(TxtC14.Text)).ToString

        ' Tax is split only when PuC19 is "A" and the customer flag PPC61 is not "A"; otherwise
        ' the whole amount goes to boxes 1 and 3 and tax is zero.
        If PuC19 = "A" And PPC61 <> "A" Then

            Dim datax, datax1, datax2 As String
            datax = "" : datax1 = "" : datax2 = ""
            ' Rows with free = "Y" are counted, and their C04 values are summed, so the tax
            ' routine can allow for them.
            Dim fi As Integer = (From x As DataRow In mydt3 Where x.Item("free").ToString.Trim = "Y").Count
            Dim fiAmt As String = (From x As DataRow In mydt3 Where x.Item("free").ToString.Trim = "Y").Sum(Function(x) Convert.ToDecimal(x.Item("C04"))).ToString
            Dim flagRoundADD As Boolean = False
            Fun_App7.fun_get稅額計算(datax, datax1, datax2, TRamt, fiAmt, fi, flagRoundADD)

            Txttax1.Text = FormatRound(datax) '稅金
            Txttax2.Text = FormatRound(datax1) '稅金
            Txttax3.Text = FormatRound(datax2) '稅金
            ' Label14 shows only when the tax routine reports it added a rounding adjustment.
            Label14.Visible = flagRoundADD

            LinkTax2.Enabled = True
            LinkTax2.Text = fw("稅額")
        Else
            Txttax1.Text = FormatRound(TRamt) '免稅/稅金
            Txttax2.Text = "0" '稅金
            Txttax3.Text = FormatRound(TRamt) '應稅金額

            If PPC61 = "A" Then
                LinkTax2.Enabled = False
                LinkTax2.Text = fw("顧客不計稅")
            Else
                LinkTax2.Enabled = True
                LinkTax2.Text = fw("稅額")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens the sale-code help dialog; when it returns true, the picked items and group items are
    ''' added to mydt3 and the grid, then totals are recomputed.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim osale() As String = Nothing
        Dim ShowSale As Boolean
        Dim C04 As String = Trim(TxtC04.Text)
        Dim fds1 As New frmDailySaleSaleCode2
        fds1.Owner = Me
        Dim ssc As String() = Nothing
        ShowSale = fds1.gHelp(osale, ssc, "1", , , , , "2", , Me.Name)

        If ShowSale Then
            Me.Refresh()

            Dim ss As String = ""
            ' The employee name from TxtC04 goes into both add calls so the new lines carry it.
            ss = GetEmpIDName(C04)

            If ShowSale Then
                Me.Refresh()

                SaleItemAdd(osale, mydt3, ComboC05, DataGridView2, 1, CStr(ComboC43.SelectedValue), Me, , , , 1, ss, , , 1, 0, , , "X")

                SaleItemAddGroupTest(ssc, mydt3, ComboC05, DataGridView2, 1, CStr(ComboC43.SelectedValue), Me, , ss, , 1, 0)


                ' Totals are recomputed only after both item lists have been added.
                Call SamMoney(True, True, True)
            End If

            TimerFIX.Enabled = True
        End If
    End Sub

    Private Sub btnClosePan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClosePan.Click
        panKey.Visible = False
    End Sub

End Class
