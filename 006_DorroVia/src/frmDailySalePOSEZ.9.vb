' Lets the point-of-sale form add entries to the current sale and receive card-terminal results.
' add_new_1 works on DataGridView2 and mydt3, and add_new_2 works on DataGridView1 and mydt2. Each
' one either raises the quantity of a matching existing row or appends new rows through
' Fun_AppSale helpers, then recomputes totals with SamMoney and refreshes the display through
' show_lcd. Both reset input in Finally through Set_first, and add_new_2 then runs service_end.
' The three Callback overloads copy terminal fields into form-level fields and, on success, join
' them into the pipe-separated CCARD_STR, while CLS_CCARD blanks them all.
Imports EZTSlogic.Fun_Days.execSQL
Imports EZTSlogic.Fun_App
Imports EZTSlogic.Fun_AppSale
Imports EZTSlogic.Fun_App10
Imports EZTSlogic.Fun_App3
Imports EZTSlogic.Fun_Days
Imports EZTSlogic.Fun_str
Imports EZTSlogic.Fun_frmAuto
Imports EZTSlogic.Fun_App_PAY
Imports EZTSlogic.Fun_AppDS

Partial Public Class frmDailySalePOSEZ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With PuC203 "A", PuC260 not "A" and single-entry input, a repeat of an entry already in
    ''' mydt3 raises its C02 quantity instead of adding a row. The row index found in a copy of
    ''' mydt3 is used directly on DataGridView2, so the grid rows must be in the same order as
    ''' mydt3.
    ''' </summary>
    Public Sub add_new_1(ByRef aRet As String(), ByRef aRetGrop As String(), ByVal le單筆輸入 As Boolean)
        Dim str_011 = Fun_App10.Trim(TxtC04.Text)
        ' Held False while rows change; Finally restores it and then runs
        ' dg2_DataBindingComplete_sub once explicitly.
        leDaBiCo_dg2 = False
        Try
            Dim leADD As Boolean = True
            If Not aRet Is Nothing Then
                If Fun_Days.PuC203 = "A" And Fun_Days.PuC260 <> "A" And le單筆輸入 Then

                    Dim dt As New DataTable
                    dt = mydt3.Copy
                    ' A match needs an empty C12, so rows with a C12 value never merge. Example:
                    ' scanning the same C01 twice finds the first row, its C02 goes from 1 to 2,
                    ' and no second row appears.
                    Dim FindR = dt.Select("C01='" & aRet(0) & "' and C12=''")

                    If FindR.Length > 0 Then
                        Dim index As Integer = dt.Rows.IndexOf(FindR(0))

                        ' Moving the current cell to the matched row puts column 4 of that row in
                        ' focus.
                        DataGridView2.CurrentCell = DataGridView2.Rows(index).Cells(4)
                        DataGridView2.Rows(index).Cells("C02").Value += 1
                        leADD = False

                        ' With leOpen折扣 on, fun_折扣活動 reruns over mydt3 into dt2, and any resulting
                        ' free entries are added to both grids; if the call returns False,
                        ' STR_ERR2 is shown instead.
                        If leOpen折扣 = True Then
                            Dim dt2 As New DataTable
                            Dim STR_ERR2 As String = ""
                            dt2 = mydt3.Copy
                            ' Copy followed by Clear gives an empty table with mydt3's columns to
                            ' receive the output.
                            dt2.Clear()
                            If Fun_Appdef.fun_折扣活動(Fun_Days.AdoConn1, mydt3, dt2, TxtC01.Text, Fun_Days.PuWarehouse, TxtC04.Text, STR_ERR2, True) = False Then
                                MsgBox_fw(STR_ERR2, MsgBoxStyle.OkOnly, "")
                            Else
                                Fun_AppSale.SaleItemAddfree(dt2, mydt3, ComboC05, DataGridView2, 1, dx_house, Me.Name, lcd1, 1, "", Fun_Days.PuWarehouse)
                                Fun_AppSale.SaleCodeAdd2free(dt2, mydt2, ComboC05, DataGridView1, "", 1, "")
                            End If
                        End If
                        SamMoney(True, True, True, True)
                    End If
                End If
            End If
            If leADD = True Then
                ' The single entry is passed with False and the group with True.
                Sub_新增一筆交易(Fun_Days.AdoConn1, aRet, False, lcd1)
                Sub_新增一筆交易(Fun_Days.AdoConn1, aRetGrop, True, lcd1)
                lblItem.Text = ""
                RbP.Checked = True
                lcd2 = lcd2_money()

                ' Only a lone entry with no group gets the weighing prompt. Example: aRet of
                ' length 1 has UBound 0, so KG1 runs for the current row with the text of cell 3
                ' in the message.
                If Fun_Days.PuC260 = "A" And aRetGrop Is Nothing And Not aRet Is Nothing AndAlso UBound(aRet, 1) = 0 Then    '開啟交易秤重
                    Dim xRow = DataGridView2.CurrentRow.Index
                    KG1(xRow, "請將【" & DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(3).Value.ToString.Trim & "】放至磅秤")
                End If
                show_lcd()
                TxtIn.Text = ""
            End If
            ' Runs on both the merge and the add paths, so the DataGridView2 header sums always
            ' reflect the change.
            Fun_App.getGVHeadSum(DataGridView2, mydt3, True, 2, 3, 4, False, Me, False)
            RbP.Checked = True
        Catch ex As Exception
            MsgBox1.funMsgbox(ErrStr(ex, Err, False), "Ok", "", "", "", True, False)
        Finally
            Set_first(True)
            leDaBiCo_dg2 = True
            dg2_DataBindingComplete_sub()
        End Try
    End Sub
    ''' <summary>
    ''' le單筆 goes through CBool, so it must be "True", "False" or numeric text; anything else throws
    ''' and ends up in the Catch below.
    ''' </summary>
    Public Sub add_new_2(ByRef aRet As String(), ByVal le單筆 As String)
        Try
            ' Err.Raise jumps straight to Catch, which shows the message, and Finally still runs
            ' service_end.
            If Fun_App10.Trim(TxtC05.Text) = "" AndAlso Fun_Days.PuC327 = "A" Then  'PuC327 檢查結帳時是否選擇人員(A:檢查;e:不檢查)
                Err.Description = Fun_frmAuto.fw("請先選擇販售人員")
                Err.Raise(1)
            End If
            Dim aRet1 As String() = Nothing
            Dim Uname As String = ""
            Uname = GetEmpIDName(TxtC04.Text.Trim)
            Dim leADD As Boolean = True
            If Not aRet Is Nothing Then
                If Fun_Days.PuC203 = "A" And Fun_Days.PuC260 <> "A" And CBool(le單筆) Then    ''檢查庫存
                    Dim dt As New DataTable
                    dt = mydt2.Copy
                    ' Same merge rule as add_new_1, applied to mydt2 with C19 as the column that
                    ' must be empty.
                    Dim FindR = dt.Select("C01='" & aRet(0) & "' and C19=''")

                    If FindR.Length > 0 Then
                        Dim index As Integer = dt.Rows.IndexOf(FindR(0))

                        DataGridView1.CurrentCell = DataGridView1.Rows(index).Cells(1)
                        DataGridView1.Rows(index).Cells("C22").Value = CDBL_X(DataGridView1.Rows(index).Cells("C22").Value) + 1
                        ' When the sale has exactly one row in each table and the mydt3 row has
                        ' non-empty column 3 and zero in column 6, that row takes column 17 of the
                        ' matched mydt2 row.
                        If mydt3.Rows.Count > 0 AndAlso (mydt3.Rows(0).Item(3).ToString <> "" And CDbl(mydt3.Rows(0).Item(6)) = 0 And mydt3.Rows.Count = 1 And mydt2.Rows.Count = 1) Then
                            mydt3.Rows(0).Item(4) = mydt2.Rows(index).Item(17)     'C12
                        End If

                        ' sC03 is recomputed as sC02 × C22 × sC07 / 100, rounded to intRound
                        ' places. Example: 200 × 3 × 90 / 100 gives 540.
                        DataGridView1.Rows(index).Cells("sC03").Value = Math.Round(CDBL_X(DataGridView1.Rows(index).Cells("sC02").Value) * CDBL_X(DataGridView1.Rows(index).Cells("C22").Value) * (CDBL_X(DataGridView1.Rows(index).Cells("sC07").Value) / 100), intRound)
                        leADD = False
                        ' A True result from offtoTBop is the only case in which lblItem is
                        ' refreshed.
                        If Fun_App.offtoTBop("A", CType(DataGridView1.DataSource, DataTable), Fun_Days.PuWarehouse, False, index, False, False, "") Then
                            show_lblitem(DataGridView1)
                        End If
                        Dim msg_CardType As String = ""
                        Dim leIsOk As Boolean = False
                        ' comp_start is given both tables and both grids before totals are
                        ' recomputed, so SamMoney sees its changes.
                        comp_start(mydt2, mydt3, Fun_Days.AdoConn1, DataGridView1, DataGridView2, ComboC05, 1, msg_CardType, Fun_Days.PuWarehouse, True, True, leIsOk, 1)
                        SamMoney(True, True, True, True)
                    End If
                End If
            End If
            If leADD = True Then

                ' The row in mydt2 is added before the row in mydt3, and both calls receive the
                ' same aRet and ByRef aRet1, which starts as Nothing.
                Fun_AppSale.SaleCodeAdd2(aRet, aRet1, mydt2, ComboC05, DataGridView1, lcd1, 1, Uname, TxtC04.Text)
                Fun_AppSale.SaleItemAdd2(aRet, aRet1, mydt3, ComboC05, DataGridView2, 1, dx_house, 1, Me, False, False, lcd1, 1, Uname, Fun_Days.PuWarehouse)

                Fun_AppSale.fun_saleItem_服務用料備註(mydt2, mydt3)
                ' A ButtonCOUNT text other than "1" sends the current row to KG2, then resets the
                ' text to "1" so the next entry skips this step.
                If ButtonCOUNT.Text <> "1" Then
                    Dim xRow As Int32 = DataGridView1.CurrentRow.Index
                    KG2(xRow, "")
                    ButtonCOUNT.Text = "1"
                    DataGridView1(2, xRow).Selected = True
                End If
            End If
        Catch ex As Exception
            MsgBox1.funMsgbox(ErrStr(ex, Err, False), "Ok", "", "", "", True, False)
        Finally
            Set_first(True)
            service_end()
        End Try
    End Sub
    ''' <summary>
    ''' Switches to the RbS mode and runs offtable over both tables. When that returns True, totals
    ''' and lcd2 are recomputed; afterwards TxtIn is cleared and focused for the next scan.
    ''' </summary>
    Sub service_end()
        RbS.Checked = True
        lblItem.Text = ""
        Dim leISOPEN As Boolean = True
        If Fun_App.offtable(leISOPEN, False, TxtC04, mydt2, mydt3, DataGridView2, 1, DataGridView1, True, ComboC05, Fun_Days.PuWarehouse, 1) = True Then
            SamMoney(True, True, True, True)
            lcd2 = lcd2_money()
        End If
        ' The empty branch means show_lcd runs only when lcd1 or lcd2 has text.
        If lcd1 = "" And lcd2 = "" Then

        Else
            show_lcd()
        End If
        TxtIn.Text = ""
        TxtIn.Focus()
    End Sub
    ''' <summary>
    ''' Passes "0" to gHelp_POS, where the other-income handler passes "1". The form is closed and
    ''' disposed as soon as the call returns.
    ''' </summary>
    Private Sub 櫃台支出ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 櫃台支出ToolStripMenuItem.Click
        Dim frm_OTHER2 As New frmOtherDS
        frm_OTHER2.Owner = Me
        frm_OTHER2.gHelp_POS("0", True, "[_pos]")
        frm_OTHER2.Close()
        frm_OTHER2.Dispose()
    End Sub

    ''' <summary>
    ''' Passes the current warehouse to gHelp, then closes and disposes the form after the call
    ''' returns.
    ''' </summary>
    Private Sub 交接班ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 交接班ToolStripMenuItem.Click
        Dim frm_OTHER1 As New frmHandover
        frm_OTHER1.gHelp(Fun_Days.PuWarehouse)
        frm_OTHER1.Close()
        frm_OTHER1.Dispose()
    End Sub
    ''' <summary>
    ''' The stored procedure runs only while PubMod001 is False, and setting it True first limits it
    ''' to one run until something else clears it.
    ''' </summary>
    Private Sub Callback(ByVal data As EPayEDC.TransactionData)
        If PubMSCompUser.Trim <> "" AndAlso PubMod001 = False Then
            PubMod001 = True
            ' Single quotes in the user value are doubled so the text stays one SQL string
            ' literal.
            Dim ksql As String = "exec cardhome.dbo.ezmodebuy '" & PubMSCompUser.Replace("'", "''") & "','XYZ001','1'"
            Dim ERRSTR1 As String = ""
            ' The server connection is opened here only for database types other than MSSQL.
            If PubDBType <> "MSSQL" Then
                OPEN_AdoConn1SER(AdoConn1SER, ERRSTR1)
            End If
            AdoConn1SER.objCmd.CommandText = ksql
            AdoConn1SER.objCmd.ExecuteNonQuery()

        End If
        CCARD_STR = ""
        ECRResponseCode = If(CStr(data.ECRResponseCode.Value), "")
        CardNumber = If(data.CardNo, "")
        Reserve = If(data.Reserve, "")
        ApprovalNo = If(data.ApprovalNo, "")
        ReferenceNo = If(data.ReferenceNo, "")
        ReceiptNo = If(data.InvoiceNo, "")

        TransType = If(data.TransType.HasValue, CStr(data.TransType.Value), "")
        HostID = If(data.HostID.HasValue, CStr(data.HostID.Value), "")
        CardType = If(data.CardType.HasValue, CStr(data.CardType.Value), "")
        TransAmount = If(data.TransAmount.HasValue, CStr(data.TransAmount.Value), "")
        Doorid = If(data.BatchNo, "")

        ' Both "0" and "0000" count as success for this terminal type.
        If ECRResponseCode = "0" Or ECRResponseCode = "0000" Then
            ' pay_text "Q" swaps in the scan fields, while "T1", "T3" and "T4" swap in the ticket
            ' fields.
            Select Case pay_text
                Case "Q"
                    HostID = data.ScanDataIndex.ToString
                    CardNumber = data.ScanData.ToString
                    Doorid = data.RedemptionData.ToString
                    ReferenceNo = data.ScanDataOrderNo.ToString
                Case "T1", "T3", "T4"
                    CardNumber = data.TicketCardNumber.ToString
                    ReferenceNo = If(data.TicketReferenceNumber.ToString, "")
                    Doorid = If(data.TicketBatchNumber.ToString, "")
                    ' Balances are multiplied by 100 before display. Example: a TicketPreBalance
                    ' of 1.5 is shown as 150.
                    ReceiptNo = If(Fun_frmAuto.fw("交易前:") & CDBL_X(data.TicketPreBalance) * 100 & " " & Fun_frmAuto.fw("交易後:") & CDBL_X(data.TicketBalance) * 100, "")
                    If CDBL_X(data.TicketAutoloadAmount) * 100 <> 0 Then
                        ReceiptNo &= Fun_frmAuto.fw(" 自動加值:") & CDBL_X(data.TicketAutoloadAmount) * 100
                    End If
                    ' HostID gets a "T" prefix followed by the ticket type, or just "T" when the
                    ' ticket type has no value.
                    HostID = "T" & If(data.TicketType.HasValue, CStr(data.TicketType.Value), "")
            End Select
            ' The field order is card, batch, approval, reference, receipt, transaction type,
            ' host, card type, amount. The other overloads put Reserve in the second slot instead
            ' of the batch number.
            CCARD_STR = CardNumber & "|" & Doorid & "|" & ApprovalNo & "|" & ReferenceNo & "|" & ReceiptNo & "|" & TransType & "|" & HostID & "|" & CardType & "|" & TransAmount
        Else
            CCARD_STR = ""
        End If
    End Sub

    ''' <summary>
    ''' Unlike the EPayEDC overload, this one accepts only "0" as success and does not override any
    ''' fields.
    ''' </summary>
    Private Sub Callback(ByVal data As ZalveTo.BaseData)
        CCARD_STR = ""
        ECRResponseCode = If(CStr(data.ECRResponseCode.Value), "")
        CardNumber = If(data.CardNo, "")
        Reserve = If(data.Reserve, "")
        ApprovalNo = If(data.ApprovalNo, "")
        ReferenceNo = If(data.ReferenceNo, "")
        ReceiptNo = If(data.InvoiceNo, "")
        TransType = If(data.TransType.HasValue, CStr(data.TransType.Value), "")
        HostID = If(data.HostID.HasValue, CStr(data.HostID.Value), "")
        CardType = If(data.CardType.HasValue, CStr(data.CardType.Value), "")
        TransAmount = If(data.TransAmount.HasValue, CStr(data.TransAmount.Value), "")

        If ECRResponseCode = "0" Then
            CCARD_STR = CardNumber & "|" & Reserve & "|" & ApprovalNo & "|" & ReferenceNo & "|" & ReceiptNo & "|" & TransType & "|" & HostID & "|" & CardType & "|" & TransAmount
        Else

            CCARD_STR = ""
        End If
    End Sub

    ''' <summary>
    ''' This overload reads CardNumber and ReceiptNo under those names, and its TransType is
    ''' converted directly with no HasValue check.
    ''' </summary>
    Private Sub Callback(ByVal data As AlvoRa.TransactionData)
        CCARD_STR = ""
        ECRResponseCode = If(CStr(data.ECRResponseCode.Value), "")
        CardNumber = If(data.CardNumber, "")
        Reserve = If(data.Reserve, "")
        ApprovalNo = If(data.ApprovalNo, "")
        ReferenceNo = If(data.ReferenceNo, "")
        ReceiptNo = If(data.ReceiptNo, "")
        TransType = If(CStr(data.TransType), "")
        HostID = If(data.HostID.HasValue, CStr(data.HostID.Value), "")
        CardType = If(data.CardType.HasValue, CStr(data.CardType.Value), "")
        TransAmount = If(data.TransAmount.HasValue, CStr(data.TransAmount.Value), "")

        If ECRResponseCode = "0" Then
            CCARD_STR = CardNumber & "|" & Reserve & "|" & ApprovalNo & "|" & ReferenceNo & "|" & ReceiptNo & "|" & TransType & "|" & HostID & "|" & CardType & "|" & TransAmount
        Else
            CCARD_STR = ""
        End If

    End Sub

    ''' <summary>
    ''' CCARD_ERR is cleared here, although none of the three Callback overloads sets it.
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
        CCARD_STR = ""
    End Sub

    Private Sub TxtIn_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub 其他收入ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 其他收入ToolStripMenuItem.Click
        Dim frm_OTHER2 As New frmOtherDS
        frm_OTHER2.Owner = Me
        frm_OTHER2.gHelp_POS("1", True, "[_pos]")
        frm_OTHER2.Close()
        frm_OTHER2.Dispose()
    End Sub
    ''' <summary>
    ''' Probes AdoConn1 with a one-row query, and only a failed probe closes and reopens it. For
    ''' MSSQL, AdoConn1SER is then opened with an OLE DB string built from the server settings.
    ''' </summary>
    Private Sub sub_POS_reuestServer()
        Dim kSql As String
        Dim ERRSTR1 As String = ""
        Dim leOpen1 As Boolean = True
        Try

            Try
                kSql = " select top 1 c01 from TBA022 "
                AdoConn1.objCmd.CommandText = kSql
                AdoConn1.objCmd.ExecuteScalar()
                leOpen1 = True
            Catch ex As Exception
                leOpen1 = False
            End Try

            If leOpen1 = False Then
                AdoConn1.Close()
                AdoConn1.Open(ERRSTR1)


                If PubDBType = "MSSQL" Then
                    Dim str_01 As String = ""
                    str_01 = String.Format("Provider=SQLOLEDB.1;UID={0}", PuUID_SER)
                    str_01 += String.Format(";PWD={0}", PuPwss_SER)
                    str_01 += String.Format(";Database={0}", PuDataBase_SER)
                    str_01 += String.Format(";Server={0}", PuServer_SER)
                    str_01 += ";Connect Timeout=15;OLE DB Service=-4"
                    OpenDB(AdoConn1SER, ERRSTR1, str_01)
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
End Class
