' Pays in a batch of selected sales orders from the grid table mydt, posting each one as a
' received payment. First the whole batch is validated. The code then fixes the receipt date and
' checks the fee accounts. Each selected row is then posted in its own database transaction.
' Session-scoped staging tables are built from empty copies of the real tables and filled with the
' detail rows. A receipt header is inserted, the staged rows are given its number and then copied
' into the real tables. The receivable offset and voucher routines run next. Failed rows are
' rolled back and gathered into one report, and the grid is reloaded at the end.
Imports EZTSlogic
Imports MessagingToolkit.QRCode.Codec
Imports System.Data.SqlClient
Imports System.Text
Imports System.Drawing.Imaging

Partial Public Class frmQuotationToOD2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in three phases. First come batch-wide checks, any of which stops everything before a
    ''' row is touched. Next is a per-row posting loop. Last is a grid refresh. Err.Raise is the
    ''' only error path used. Raises outside the inner per-row Try land in the outer Catch and end
    ''' the whole batch. Raises inside it only roll back and skip that row.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim sSql As New StringBuilder
        Dim Msg As String = ""
        Dim sErr As String = ""

        Dim strSQL As String = ""
        ' The per-row fee results are zeroed at the top of every loop pass. They are read after
        ' pri_支出費用 and pri_收入費用 run for that row.
        Dim bol收入 As Boolean = False
        Dim bol支出 As Boolean = False
        Dim decTotal支出 As Decimal = 0
        Dim decTotal收入 As Decimal = 0
        Dim cc As String = ""
        Dim strMemo As String = ""
        ' Receipt header number from NumberMY. The staged detail tables and both TBB012 rows are
        ' stamped with it.
        Dim tBB100 As String = ""

        Dim cBB012 As String = ""
        Dim tBB012_2 As String = ""

        Dim mydtB009 As New DataTable
        ' Collects one line per sales order that could not be posted. It is shown after the loop
        ' instead of stopping the batch.
        Dim MsgNG As New StringBuilder
        ' 正 marks a selected row whose 蝦皮費用 is -1 or less, a shortfall booked to the expense
        ' account in TxtSujectL. 負 marks a fee of 1 or more, an overpayment booked to the income
        ' account in TxtSujectR.
        Dim bolMemo_支出費用_正 As Boolean = False
        Dim bolMemo_支出費用_負 As Boolean = False

        ' The inputs are locked while the batch runs. The outer Finally turns them back on on
        ' every exit path.
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        Cancel.Enabled = False
        Try
            If Me.mydt.Rows.Count <= 0 Then
                Err.Description = "請先查詢!!" & vbCrLf2 & "需要處理的對帳單"
                Err.Raise(1)
            End If

            Dim bolYes As Boolean = False
            ' Needs at least one row marked "V" in SValue. Otherwise nothing would be posted.
            For i As Integer = 0 To Me.mydt.Rows.Count - 1
                If Trim(Me.mydt.Rows(i).Item("SValue") & "") = "V" Then
                    bolYes = True
                End If
            Next
            If bolYes = False Then
                Err.Description = "請選擇!!" & vbCrLf2 & "需要收款的單據"
                Err.Raise(1)
            End If

            For i As Integer = 0 To Me.mydt.Rows.Count - 1
                If Trim(Me.mydt.Rows(i).Item("SValue") & "") = "V" Then
                    ' Example: a fee of -50 sets 正 and a fee of 30 sets 負. A fee strictly between
                    ' -1 and 1, such as -0.5, sets neither flag, so no account is required for it.
                    If CDBL_X(Me.mydt.Rows(i).Item("蝦皮費用") & "") <= -1 Then
                        bolMemo_支出費用_正 = True
                    End If
                    If CDBL_X(Me.mydt.Rows(i).Item("蝦皮費用") & "") >= 1 Then
                        bolMemo_支出費用_負 = True
                    End If

                    ' Once both flags are set, the remaining rows cannot change anything.
                    If bolMemo_支出費用_正 And bolMemo_支出費用_負 Then
                        Exit For
                    End If
                End If
            Next

            Dim bolInput As Boolean = False
            Dim str指定收款日 As String = ""
            ' Only the first selected row decides the date override, because of the Exit For
            ' below. If its 錢包入帳日期 is "未入帳", no dialog opens and bolInput stays False.
            For i As Integer = 0 To Me.mydt.Rows.Count - 1
                If Me.mydt.Rows(i).Item("SValue") & "" = "V" Then
                    If Trim(Me.mydt.Rows(i).Item("錢包入帳日期")) = "未入帳" Then
                    Else
                        Dim frm As New frmQuotationToOD1_sDay

                        str指定收款日 = Trim(Me.mydt.Rows(i).Item("錢包入帳日期"))
                        ' The date becomes an override only when the dialog returns True and
                        ' bolInput comes back True. Cancelling or declining clears it, so each row
                        ' keeps its own 錢包入帳日期.
                        If frm.gHelp(bolInput, str指定收款日) = True Then
                            If bolInput Then
                            Else
                                str指定收款日 = ""
                            End If
                        Else
                            str指定收款日 = ""
                        End If
                    End If

                    Exit For
                End If
            Next

            If bolInput Then
                ' The chosen override is checked once here, before any row is posted.
                Msg = ChackDay(str指定收款日, "指定收款日", True)
                If Msg.Trim <> "" Then
                    Err.Description = Msg
                    Err.Raise(1)
                End If
            End If

            ' A bank is required for every PuC836 value except "B". The selected bank is written
            ' into the receipt header below.
            If PuC836 <> "B" Then
                If ComboBank.SelectedValue = "" Then
                    Err.Description = "【匯款】收款，【收款銀行】必須選擇"
                    Err.Raise(1)
                End If
            End If

            ' Empty account boxes are filled from the defaults PuC931 and PuC932, and the names
            ' are shown from TBA140. This happens only when a fee of that direction exists.
            If bolMemo_支出費用_正 = True AndAlso TxtSujectL.Text.Trim = "" Then
                TxtSujectL.Text = Trim(PuC931)
                strSQL = String.Format("select C01 from TBA140 where A01={0}",
                                       SqlInsert(PuC931.Trim, False))
                LabSujectLName.Text = AdoConn1.GetData(AdoConn1, strSQL, False)
            End If
            If bolMemo_支出費用_負 = True AndAlso TxtSujectR.Text.Trim = "" Then
                TxtSujectR.Text = Trim(PuC932)
                strSQL = String.Format("select C01 from TBA140 where A01={0}",
                                       SqlInsert(PuC932.Trim, False))
                LabSujectRName.Text = AdoConn1.GetData(AdoConn1, strSQL, False)
            End If

            ' Reached only if the default itself was blank, so the user must type an account.
            If bolMemo_支出費用_正 = True AndAlso TxtSujectL.Text.Trim = "" Then
                Err.Description = "有收款不足，差額認列支出，請輸入支出科目"
                Err.Raise(1)
            End If
            If bolMemo_支出費用_負 = True AndAlso TxtSujectR.Text.Trim = "" Then
                Err.Description = "有收款溢收，溢收認列收入，請輸入費用科目"
                Err.Raise(1)
            End If

            ' When PuC836 is "A", the accounts must already exist in TBA140. Otherwise they are
            ' checked against TBA012.
            If PuC836 = "A" Then
                If bolMemo_支出費用_正 = True Then
                    sSql.Clear()
                    sSql.AppendLine("select C01 from TBA140")
                    sSql.AppendLine(String.Format("where A01={0}",
                            SqlInsert(TxtSujectL.Text, False)))
                    cc = AdoConn1.GetData(AdoConn1, sSql.ToString, False)
                    If cc = "" Then
                        Err.Description = "支出科目代號不存在"
                        Err.Raise(1)
                    Else
                        LabSujectLName.Text = cc
                    End If
                End If
                If bolMemo_支出費用_負 = True Then
                    sSql.Clear()
                    sSql.AppendLine("select C01 from TBA140")
                    sSql.AppendLine(String.Format("where A01={0}",
                            SqlInsert(TxtSujectR.Text, False)))
                    cc = AdoConn1.GetData(AdoConn1, sSql.ToString, False)
                    If cc = "" Then
                        Err.Description = "費用科目代號不存在"
                        Err.Raise(1)
                    Else
                        LabSujectRName.Text = cc
                    End If
                End If
            Else
                If bolMemo_支出費用_正 = True Then
                    sSql.Clear()
                    sSql.AppendLine("select C01 from TBA012")
                    sSql.AppendLine(String.Format("where A01={0}",
                            SqlInsert(TxtSujectL.Text, False)))
                    cc = AdoConn1.GetData(AdoConn1, sSql.ToString, False)
                    If cc = "" Then
                        ' A missing TBA012 entry is created only when the typed code equals the
                        ' default PuC931. Its C01 is copied from the TBA140 name. Any other
                        ' unknown code stops the batch.
                        If TxtSujectL.Text.Trim = PuC931.Trim Then

                            'select 據點預設費用科目
                            Dim z_Memo = AdoConn1.GetData(AdoConn1,
                               String.Format("select C01 from TBA140 where A01={0}",
                                             SqlInsert(PuC931.Trim, False)), False)
                            strSQL = " insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) "
                            ' C07 gets the current day from Cdays(). The other columns are fixed
                            ' literals.
                            strSQL += String.Format(" values ({0},{1},0,'B','B','Y','C','" & Cdays() & "','B')",
                                            SqlInsert(PuC931, False), SqlInsert(z_Memo, False))
                            AdoConn1.objCmd.CommandText = strSQL
                            AdoConn1.objCmd.ExecuteNonQuery()
                        Else
                            Err.Description = "支出科目代號不存在"
                            Err.Raise(1)
                        End If

                    Else
                        LabSujectLName.Text = cc
                    End If
                End If
                If bolMemo_支出費用_負 = True Then
                    sSql.Clear()
                    sSql.AppendLine("select C01 from TBA012")
                    sSql.AppendLine(String.Format("where A01={0}",
                            SqlInsert(TxtSujectR.Text, False)))
                    cc = AdoConn1.GetData(AdoConn1, sSql.ToString, False)
                    If cc = "" Then
                        ' Same rule for the income side with default PuC932.
                        If TxtSujectR.Text.Trim = PuC932.Trim Then

                            'select 據點預設費用科目
                            Dim z_Memo = AdoConn1.GetData(AdoConn1,
                               String.Format("select C01 from TBA140 where A01={0}",
                                             SqlInsert(PuC932.Trim, False)), False)
                            strSQL = " insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) "
                            strSQL += String.Format(" values ({0},{1},0,'B','B','Y','C','" & Cdays() & "','B')",
                                            SqlInsert(PuC932, False), SqlInsert(z_Memo, False))
                            AdoConn1.objCmd.CommandText = strSQL
                            AdoConn1.objCmd.ExecuteNonQuery()
                        Else
                            Err.Description = "費用科目代號不存在"
                            Err.Raise(1)
                        End If
                    Else
                        LabSujectRName.Text = cc
                    End If
                End If
            End If

            ' The earlier empty-table check means this block always runs once it is reached.
            If mydt.Rows.Count > 0 Then
                Dim rCount As Integer = 0
                Dim nRow As Integer = 0
                ' rCount is the denominator of the "n/m" progress text. nRow is the numerator and
                ' advances only on selected rows.
                For i As Integer = 0 To mydt.Rows.Count - 1
                    If mydt.Rows(i).Item("SValue") & "" = "V" Then
                        rCount += 1
                    End If
                Next
                AA03.Text = fw("處理沖帳中...請稍後")
                AA03.Visible = True
                Application.DoEvents()
                ' Walks every row, so k also indexes unselected rows. k is written as A02 of the
                ' staged TBB101 row.
                For k As Integer = 0 To Me.mydt.Rows.Count - 1
                    Dim str入帳日期 As String = Trim(Me.mydt.Rows(k).Item("錢包入帳日期"))

                    ' When an override date was accepted, it replaces every row's own 錢包入帳日期.
                    If str指定收款日.Trim <> "" Then
                        str入帳日期 = str指定收款日
                    End If

                    ' Runs for every row, selected or not, outside the inner Try. A failure here
                    ' goes to the outer Catch, and later rows are not processed. Rows already
                    ' committed stay committed.
                    Msg = ChackDay(str入帳日期, "收款日", True)
                    If Msg.Trim <> "" Then
                        Err.Description = Msg
                        Err.Raise(1)
                    End If

                    bol支出 = False
                    bol收入 = False
                    decTotal支出 = 0
                    decTotal收入 = 0

                    sErr = ""
                    If mydt.Rows(k).Item("SValue") & "" = "V" Then
                        nRow += 1

                        ' The staging tables are dropped first because SELECT INTO fails when its
                        ' target already exists. Exec_Sql is passed False so a missing table does
                        ' not stop the batch.
                        sSql.Clear()
                        strSQL = " Drop Table " & Ft_TableTemp("TBB101Temp")
                        sSql.AppendLine(strSQL)
                        strSQL = " Drop Table " & Ft_TableTemp("TBB106Temp")
                        sSql.AppendLine(strSQL)
                        strSQL = " Drop Table " & Ft_TableTemp("TBB102Temp")
                        sSql.AppendLine(strSQL)
                        strSQL = " Drop Table " & Ft_TableTemp("TBB102UnTemp")
                        sSql.AppendLine(strSQL)
                        strSQL = " Drop Table " & Ft_TableTemp("TBB102DEPTTemp")
                        sSql.AppendLine(strSQL)
                        strSQL = " Drop Table " & Ft_TableTemp("TBB103Temp_201015")
                        sSql.AppendLine(strSQL)
                        strSQL = " Drop Table " & Ft_TableTemp("TBB013Temp")
                        sSql.AppendLine(strSQL)
                        strSQL = " Drop Table " & Ft_TableTemp("TBB013UnTemp")
                        sSql.AppendLine(strSQL)
                        Exec_Sql(AdoConn1, sSql, 0, False, "")

                        sSql.Clear()

                        ' Each "where 1=0" copy takes the column layout of its real table with no
                        ' rows. The later Insert...Select statements therefore match column for
                        ' column.
                        strSQL = " select * into " & Ft_Tb("TBB101Temp") & " from TBB101 where 1=0"
                        sSql.AppendLine(strSQL)
                        strSQL = " select * into " & Ft_Tb("TBB106Temp") & " from TBB106 where 1=0"
                        sSql.AppendLine(strSQL)
                        strSQL = " select * into " & Ft_Tb("TBB102Temp") & " from TBB102 where 1=0"
                        sSql.AppendLine(strSQL)
                        strSQL = " select * into " & Ft_Tb("TBB102UnTemp") & " from TBB102Un where 1=0"
                        sSql.AppendLine(strSQL)
                        strSQL = " select * into " & Ft_Tb("TBB013Temp") & " from TBB013 where 1=0"
                        sSql.AppendLine(strSQL)
                        strSQL = " select * into " & Ft_Tb("TBB013UnTemp") & " from TBB013 where 1=0"
                        sSql.AppendLine(strSQL)

                        strSQL = " select * into " & Ft_Tb("TBB102DEPTTemp") & " from TBB102DEPT where 1=0"
                        sSql.AppendLine(strSQL)

                        strSQL = " select * into " & Ft_Tb("TBB103Temp_201015") & " from TBB103 where 1=0"
                        sSql.AppendLine(strSQL)

                        ' TBB188Temp_230926 is created here but is not in the drop list above. It
                        ' is dropped only in the per-row Finally.
                        strSQL = " select * into " & Ft_Tb("TBB188Temp_230926") & " from TBB188 where 1=0"
                        sSql.AppendLine(strSQL)

                        Exec_SqlMSAC(AdoConn1, sSql, False, Nothing, Nothing)

                        '【取得C37應收帳款，C38已收貸款，C46付款方式】
                        sSql.Clear()
                        ' Reads the sales order's customer, receivable C37, received amount C38
                        ' (nulls become 0), location C43 and payment method C46.
                        sSql.AppendLine("select C04 as 顧客編號,")
                        sSql.AppendLine(Ft_IIF_Isnull("C37", "0") & " as 應收帳款,")
                        sSql.AppendLine(Ft_IIF_Isnull("C38", "0") & " as 已收貸款,")
                        sSql.AppendLine("C43 as 據點代號,C46 as 付款方式")
                        sSql.AppendLine("from TBB009")
                        sSql.AppendLine(String.Format("where A01={0}",
                                        SqlInsert(mydt.Rows(k).Item("EZ銷售單號"), False)))
                        mydtB009.Clear()
                        mydtB009.Reset()
                        mydtB009 = AdoConn1.GetDataTable(AdoConn1, sSql.ToString, Msg)
                        If Msg <> "" Then
                            Err.Description = Msg
                            Err.Raise(1)
                        End If
                        ' A missing order or a changed amount stops the whole batch. Example:
                        ' wallet amount 950 and receivable 1000 require 蝦皮費用 = -50, and any other
                        ' fee means the grid is stale.
                        If mydtB009.Rows.Count <= 0 Then
                            Err.Description = "資料發生不同步，請重新查詢!!"
                            Err.Raise(1)
                        Else
                            If CDBL_X(mydt.Rows(k).Item("錢包入帳金額")) - CDBL_X(mydtB009.Rows(0).Item("應收帳款")) <> CDBL_X(Me.mydt.Rows(k).Item("蝦皮費用") & "") Then
                                Err.Description = "資料發生不同步，請重新查詢!!"
                                Err.Raise(1)
                            End If
                        End If

                        ' A location chosen in ComboC63 wins. Otherwise the sales order's own C43
                        ' is used. str據點代號 is declared on the class, not in this method.
                        str據點代號 = Trim(Me.ComboC63.SelectedValue & "")
                        If str據點代號 = "" Then
                            str據點代號 = mydtB009.Rows(0).Item("據點代號") & ""
                        End If

                        sSql.Clear()
                        ' Rows with a non-numeric or non-positive 單據金額 are skipped with no
                        ' message.
                        If IsNumeric(mydt.Rows(k).Item("EZ單據金額")) _
                           AndAlso CDBL_X(mydt.Rows(k).Item("EZ單據金額")) > 0 Then
                            ' Only orders with nothing received yet are posted. Others get a line
                            ' in MsgNG.
                            If CDBL_X(mydtB009.Rows(0).Item("已收貸款")) = 0 Then
                                Try
                                    ' Everything up to Commit runs in this transaction. Any
                                    ' Err.Raise below is caught by the inner Catch, which rolls
                                    ' back this row alone and moves to the next one.
                                    AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction

                                    ' Payment method "00000" is refused, and the message sends the
                                    ' user to the normal receipt screen.
                                    If Trim(mydtB009.Rows(0).Item("付款方式")) = "00000" Then
                                        sErr = "銷售單收款方式，【多種支付】無法使用，蝦皮撥款入帳功能!!" &
                                               "請至收款作業內執行該筆收款。"
                                        Err.Description = sErr
                                        Err.Raise(1)
                                    End If

                                    ' The staged payment line gets a blank A01 here. The header
                                    ' number is filled in by the Update further down once it is
                                    ' known.
                                    strSQL = "Insert into " & Ft_TableTemp("TBB101Temp")
                                    strSQL += " Values("
                                    strSQL += String.Format("{0},", SqlInsert("", False))
                                    strSQL += String.Format("{0},", SqlInsert(k, True))
                                    strSQL += String.Format("{0},", SqlInsert(mydt.Rows(k).Item("EZ銷售單號"), False))
                                    strSQL += String.Format("{0},", SqlInsert(mydtB009.Rows(0).Item("顧客編號"), False))
                                    strSQL += String.Format("{0},", SqlInsert(mydt.Rows(k).Item("EZ單據金額"), True))
                                    strSQL += String.Format("{0},", SqlInsert(AdoConn1.puAllPay_InCode_銷貨收入, False))
                                    strSQL += String.Format("{0},", SqlInsert("", False))
                                    strSQL += String.Format("{0})", SqlInsert(mydtB009.Rows(0).Item("付款方式"), False))
                                    AdoConn1.objCmd.CommandText = strSQL
                                    AdoConn1.objCmd.ExecuteNonQuery()

                                    ' nRunno is set to 1 here and not changed, so the posting
                                    ' block below runs for every row that gets this far.
                                    Dim nRunno As Integer = 1

                                    ' sSql is passed in, so any statements these routines append
                                    ' run in the batch at the TBB100 insert, ahead of it. bol支出,
                                    ' decTotal支出, bol収入 and decTotal収入 are read afterwards.
                                    If pri_支出費用(bol支出, decTotal支出, sSql, Msg, mydt.Rows(k)) = False Then
                                        Err.Description = Msg
                                        Err.Raise(1)
                                    End If
                                    If pri_收入費用(bol收入, decTotal收入, sSql, Msg, mydt.Rows(k)) = False Then
                                        Err.Description = Msg
                                        Err.Raise(1)
                                    End If

                                    ' The closing-date check applies only when a fee entry will be
                                    ' posted.
                                    If bol支出 = True Or bol收入 = True Then
                                        If CheckCloseDate(PuWarehouse, str入帳日期, sErr, "") = False Then
                                            Err.Description = sErr
                                            Err.Raise(1)
                                        End If
                                    End If

                                    If nRunno <> 0 Then
                                        strMemo = "蝦皮錢包入帳 蝦皮單號:" & Trim(mydt.Rows(k).Item("蝦皮單號") & "")
                                        Dim dbl借方金額 As Double = 0
                                        Dim dbl貸方金額 As Double = 0
                                        ' The net amount goes on the credit side when PuC836 is
                                        ' "A" and on the debit side otherwise. Example: 單據金額 1000,
                                        ' 支出 50 and 收入 0 give 1000 - 50 + 0 = 950.
                                        If PuC836 = "A" Then
                                            dbl借方金額 = 0
                                            dbl貸方金額 = CDBL_X(Me.mydt.Rows(k).Item("EZ單據金額")) - decTotal支出 + decTotal收入
                                        Else
                                            dbl借方金額 = CDBL_X(Me.mydt.Rows(k).Item("EZ單據金額")) - decTotal支出 + decTotal收入
                                            dbl貸方金額 = 0
                                        End If

                                        'Create TBB100---------------------------------------------------
                                        tBB100 = NumberMY(AdoConn1, "TBB100", "A01", "", False)

                                        ' In this column list, C11 carries decTotal支出 and C15
                                        ' carries decTotal収入.
                                        cc = " A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15"
                                        strSQL = " Insert into TBB100 (" & cc & ") Values("
                                        strSQL += String.Format("{0},", SqlInsert(tBB100, False))
                                        strSQL += String.Format("{0},", SqlInsert(str入帳日期, False))
                                        strSQL += String.Format("{0},", SqlInsert(dbl借方金額.ToString, True))
                                        strSQL += String.Format("{0},", SqlInsert("", True))
                                        strSQL += String.Format("{0},", SqlInsert(dbl貸方金額.ToString, True))
                                        strSQL += String.Format("{0},", SqlInsert(ComboBank.SelectedValue & "", False))
                                        strSQL += String.Format("{0},", SqlInsert("", False))
                                        strSQL += String.Format("{0},", SqlInsert("", False))
                                        strSQL += String.Format("{0},", SqlInsert(str據點代號, False))
                                        strSQL += String.Format("{0},", SqlInsert(strMemo, False))
                                        strSQL += String.Format("{0},", SqlInsert(decTotal支出, True))
                                        strSQL += String.Format("{0},", SqlInsert("0", True))
                                        strSQL += String.Format("{0},", SqlInsert("0", True))
                                        strSQL += String.Format("{0},", SqlInsert("0", True))
                                        strSQL += String.Format("{0},", SqlInsert(decTotal收入, True))
                                        strSQL += String.Format("{0})", SqlInsert("0", True))
                                        sSql.AppendLine(strSQL)

                                        ' Stamps the new header number onto every staged detail
                                        ' row so they link to the TBB100 record when copied.
                                        strSQL = " Update " & Ft_TableTemp("TBB101Temp")
                                        strSQL += String.Format(" Set A01={0}", SqlInsert(tBB100, False))
                                        sSql.AppendLine(strSQL)

                                        strSQL = " Update " & Ft_TableTemp("TBB102Temp")
                                        strSQL += String.Format(" Set A01={0}", SqlInsert(tBB100, False))
                                        sSql.AppendLine(strSQL)

                                        ' Clears any TBB102Un rows already carrying this number
                                        ' before the staged ones are added.
                                        strSQL = " Delete from TBB102Un  "
                                        strSQL += String.Format(" where A01={0}", SqlInsert(tBB100, False))
                                        sSql.AppendLine(strSQL)

                                        strSQL = " Update " & Ft_TableTemp("TBB102UnTemp")
                                        strSQL += String.Format(" Set A01={0}", SqlInsert(tBB100, False))
                                        sSql.AppendLine(strSQL)

                                        strSQL = " Update " & Ft_TableTemp("TBB102DEPTTemp")
                                        strSQL += String.Format(" Set A01={0}", SqlInsert(tBB100, False))
                                        sSql.AppendLine(strSQL)

                                        strSQL = " Update " & Ft_TableTemp("TBB106Temp")
                                        strSQL += String.Format(" Set A01={0}", SqlInsert(tBB100, False))
                                        sSql.AppendLine(strSQL)

                                        strSQL = " Update " & Ft_Tb("TBB103Temp_201015")
                                        strSQL += String.Format(" Set A01={0}", SqlInsert(tBB100, False))
                                        sSql.AppendLine(strSQL)

                                        Exec_SqlMSAC(AdoConn1, sSql, False, Nothing, Nothing)

                                        If bol支出 = True Then
                                            ' NumberMY is given the receipt date, so the TBB012
                                            ' number depends on that date.
                                            cBB012 = NumberMY(AdoConn1, "TBB012", "A01", str入帳日期, False)

                                            cc = " A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15,C16,C17,C18,C19,C20,C21,C22,C23"
                                            strSQL = " insert into TBB012 (" & cc & ") values ("
                                            strSQL += String.Format("{0},", SqlInsert(cBB012, False))
                                            strSQL += String.Format("{0},", SqlInsert("A", False))
                                            strSQL += String.Format("{0},", SqlInsert(str入帳日期, False))
                                            ' C02 "0" marks the expense entry and "1" the income
                                            ' entry. C09 "X" and C10 = tBB100 tie each entry back
                                            ' to the receipt header.
                                            strSQL += String.Format("{0},", SqlInsert("0", False))
                                            strSQL += String.Format("{0},", SqlInsert(decTotal支出.ToString, True))
                                            strSQL += String.Format("{0},", SqlInsert(decTotal支出.ToString, True))
                                            strSQL += String.Format("{0},", SqlInsert("", False))
                                            strSQL += String.Format("{0},", SqlInsert("", False))
                                            strSQL += String.Format("{0},", SqlInsert("", False))
                                            strSQL += String.Format("{0},", SqlInsert(strUserName, False))
                                            strSQL += String.Format("{0},", SqlInsert("", False))
                                            strSQL += String.Format("{0},", SqlInsert("X", False))
                                            strSQL += String.Format("{0},", SqlInsert(tBB100, False))
                                            strSQL += String.Format("{0},", SqlInsert(Ctime, False))
                                            strSQL += String.Format("{0},", SqlInsert("", False))
                                            strSQL += String.Format("{0},", SqlInsert("", False))
                                            strSQL += String.Format("{0},", SqlInsert("", False))
                                            strSQL += String.Format("{0},", SqlInsert("", False))
                                            strSQL += String.Format("{0},", SqlInsert("0", True))
                                            strSQL += String.Format("{0},", SqlInsert("0", True))
                                            strSQL += String.Format("{0},", SqlInsert(str據點代號, False))
                                            strSQL += String.Format("{0},", SqlInsert(dayHms, False))
                                            strSQL += String.Format("{0},", SqlInsert(dayHms, False))
                                            strSQL += String.Format("{0},", SqlInsert(PubLoginID, False))
                                            strSQL += String.Format("{0})", SqlInsert(PubLoginID, False))
                                            sSql.AppendLine(strSQL)

                                            ' Expense details staged in TBB013Temp are linked to
                                            ' the expense entry. Income details in TBB013UnTemp
                                            ' are linked to the income entry below.
                                            strSQL = " Update " & Ft_TableTemp("TBB013Temp")
                                            strSQL += String.Format(" Set A01={0}", SqlInsert(cBB012, False))
                                            sSql.AppendLine(strSQL)

                                            Exec_SqlMSAC(AdoConn1, sSql, False, Nothing, Nothing)
                                        End If

                                        If bol收入 = True Then
                                            tBB012_2 = NumberMY(AdoConn1, "TBB012", "A01", str入帳日期, False)

                                            cc = " A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15,C16,C17,C18,C19,C20,C21,C22,C23"
                                            strSQL = " insert into TBB012 (" & cc & ") values ("
                                            strSQL += String.Format("{0},", SqlInsert(tBB012_2, False))
                                            strSQL += String.Format("{0},", SqlInsert("A", False))
                                            strSQL += String.Format("{0},", SqlInsert(str入帳日期, False))
                                            strSQL += String.Format("{0},", SqlInsert("1", False))
                                            strSQL += String.Format("{0},", SqlInsert(decTotal收入.ToString, True))
                                            strSQL += String.Format("{0},", SqlInsert(decTotal收入.ToString, True))
                                            strSQL += String.Format("{0},", SqlInsert("", False))
                                            strSQL += String.Format("{0},", SqlInsert("", False))
                                            strSQL += String.Format("{0},", SqlInsert("", False))
                                            strSQL += String.Format("{0},", SqlInsert(strUserName, False))
                                            strSQL += String.Format("{0},", SqlInsert("", False))
                                            strSQL += String.Format("{0},", SqlInsert("X", False))
                                            strSQL += String.Format("{0},", SqlInsert(tBB100, False))
                                            strSQL += String.Format("{0},", SqlInsert(Ctime, False))
                                            strSQL += String.Format("{0},", SqlInsert("", False))
                                            strSQL += String.Format("{0},", SqlInsert("", False))
                                            strSQL += String.Format("{0},", SqlInsert("", False))
                                            strSQL += String.Format("{0},", SqlInsert("", False))
                                            strSQL += String.Format("{0},", SqlInsert("0", True))
                                            strSQL += String.Format("{0},", SqlInsert("0", True))
                                            strSQL += String.Format("{0},", SqlInsert(str據點代號, False))
                                            strSQL += String.Format("{0},", SqlInsert(dayHms, False))
                                            strSQL += String.Format("{0},", SqlInsert(dayHms, False))
                                            strSQL += String.Format("{0},", SqlInsert(PubLoginID, False))
                                            strSQL += String.Format("{0})", SqlInsert(PubLoginID, False))
                                            sSql.AppendLine(strSQL)

                                            strSQL = " Update " & Ft_TableTemp("TBB013UnTemp")
                                            strSQL += String.Format(" Set A01={0}", SqlInsert(tBB012_2, False))
                                            sSql.AppendLine(strSQL)

                                            Exec_SqlMSAC(AdoConn1, sSql, False, Nothing, Nothing)
                                        End If
                                    End If

                                    'Create TBB101
                                    strSQL = " Insert into TBB101 (A01,A02,C01,C02,C03,C04,C05,C06)"
                                    ' The staging tables are copied into the real tables only
                                    ' after every link number is set. A rollback therefore leaves
                                    ' the real tables untouched.
                                    strSQL += " select A01,A02,C01,C02,C03,C04,C05,C06 From " & Ft_TableTemp("TBB101Temp")
                                    sSql.AppendLine(strSQL)
                                    'Create TBB106
                                    strSQL = " Insert into TBB106 (A01,A02,C01,C02,C03,C04,C05)"
                                    strSQL += " select A01,A02,C01,C02,C03,C04,C05 From " & Ft_TableTemp("TBB106Temp")
                                    sSql.AppendLine(strSQL)
                                    'Create TBB102
                                    strSQL = " Insert into TBB102 (A01,A02,C01,C02,C03,C04)"
                                    strSQL += " select A01,A02,C01,C02,C03,C04 From " & Ft_TableTemp("TBB102Temp")
                                    sSql.AppendLine(strSQL)
                                    strSQL = " Insert into TBB102Un (A01,A02,C01,C02,C03,C04)"
                                    strSQL += " select A01,A02,C01,C02,C03,C04 From " & Ft_TableTemp("TBB102UnTemp")
                                    sSql.AppendLine(strSQL)

                                    'Create TBB102DEPT
                                    strSQL = " Insert into TBB102DEPT (A01,A02,C01,C02,C03,C04)"
                                    strSQL += " select A01,A02,C01,C02,C03,C04 From " & Ft_TableTemp("TBB102DEPTTemp")
                                    sSql.AppendLine(strSQL)
                                    'Create TBB103
                                    strSQL = " Insert into TBB103 (A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10)"
                                    strSQL += " select A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10 From " & Ft_Tb("TBB103Temp_201015")
                                    sSql.AppendLine(strSQL)

                                    'Create TBB013
                                    strSQL = " Insert into TBB013 (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09)"
                                    strSQL += " select A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09 From " & Ft_TableTemp("TBB013Temp")
                                    sSql.AppendLine(strSQL)
                                    ' Both the expense and the income detail staging tables feed
                                    ' TBB013.
                                    strSQL = " Insert into TBB013 (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09)"
                                    strSQL += " select A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09 From " & Ft_TableTemp("TBB013UnTemp")
                                    sSql.AppendLine(strSQL)

                                    Exec_SqlMSAC(AdoConn1, sSql, False, Nothing, Nothing)

                                    sSql.Clear()
                                    '---------------------------------------------------------------------------------------------------
                                    If fun_應收整批沖帳(AdoConn1, "A", Me.mydt.Rows(k).Item("EZ單據金額"), Msg) = False Then
                                        Err.Description = Msg
                                        Err.Raise(1)
                                    End If

                                    '---------------------------------------------------------------------------------------------------
                                    Dim C27_values As String = ""
                                    ' Builds the receipt voucher from the header tBB100 and the
                                    ' location. A failure undoes the row, header included.
                                    If fun_傳票_收款_Add(AdoConn1, tBB100, str據點代號, C27_values, Msg) = False Then
                                        Err.Description = Msg
                                        Err.Raise(1)
                                    End If

                                    ' The commit is reached only when every step of this row
                                    ' succeeded.
                                    AdoConn1.objCmd.Transaction.Commit()

                                Catch ex As Exception
                                    ' The message comes from Err.Description, which Err.Raise set
                                    ' with the step's reason.
                                    AdoConn1.objCmd.Transaction.Rollback()
                                    MsgNG.AppendLine("銷售單號:" & mydt.Rows(k).Item("EZ銷售單號") & " " & Err.Description)
                                Finally
                                    ' Runs on success and on failure so the next row's SELECT INTO
                                    ' starts clean. This drop list includes TBB188Temp_230926.
                                    sSql.Clear()
                                    strSQL = " Drop Table " & Ft_TableTemp("TBB101Temp")
                                    sSql.AppendLine(strSQL)
                                    strSQL = " Drop Table " & Ft_TableTemp("TBB106Temp")
                                    sSql.AppendLine(strSQL)
                                    strSQL = " Drop Table " & Ft_TableTemp("TBB102Temp")
                                    sSql.AppendLine(strSQL)
                                    strSQL = " Drop Table " & Ft_TableTemp("TBB102UnTemp")
                                    sSql.AppendLine(strSQL)
                                    strSQL = " Drop Table " & Ft_TableTemp("TBB102DEPTTemp")
                                    sSql.AppendLine(strSQL)
                                    strSQL = " Drop Table " & Ft_TableTemp("TBB103Temp_201015")
                                    sSql.AppendLine(strSQL)
                                    strSQL = " Drop Table " & Ft_TableTemp("TBB013Temp")
                                    sSql.AppendLine(strSQL)
                                    strSQL = " Drop Table " & Ft_TableTemp("TBB013UnTemp")
                                    sSql.AppendLine(strSQL)
                                    strSQL = " Drop Table " & Ft_TableTemp("TBB188Temp_230926")
                                    sSql.AppendLine(strSQL)
                                    Exec_Sql(AdoConn1, sSql, 0, False, "")
                                    sSql.Clear()
                                End Try
                            Else

                                MsgNG.AppendLine("銷售單號:" & mydt.Rows(k).Item("EZ銷售單號") & " 有部分收款，或者已經收款完畢")

                            End If
                        End If
                    End If

                    ' Yielding to the UI on every other row keeps the progress label moving
                    ' without slowing each row.
                    AA03.Text = String.Format("處理沖帳中...請稍後 {0}/{1}", nRow, rCount)
                    If k Mod 2 = 0 Then
                        Application.DoEvents() 'Allows UI to redraw
                    End If
                Next

                ' This message appears even when every row failed. The failure list follows it
                ' only if MsgNG has lines.
                MsgBox_fw(fw("選取資料已收款完成。"), MsgBoxStyle.OkOnly, "")
                If MsgNG.Length > 0 Then
                    fun_sbTxtopen(fw("以下資料整批收款失敗!!"), MsgNG)
                End If

                Try
                    ' myleQuest is held True while the grid reloads. The Finally resets it even if
                    ' the reload fails.
                    myleQuest = True
                    DataGridView1.Visible = False
                    Application.DoEvents()
                    ' The reload shows the new state after posting, and pri_sum recalculates the
                    ' totals.
                    If ShowGrid(Msg, False) = False Then
                        Err.Description = Msg
                        Err.Raise(1)
                    End If
                    pri_sum()
                Catch ex As Exception
                    ' Raised again to the outer Catch, so a reload failure is reported through
                    ' ShowMsg.
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    pri_dg_type_btn(DataGridView1, True)
                    DataGridView1.Visible = True
                    Application.DoEvents()
                    myleQuest = False
                End Try

            End If

            ' Leaving here still runs the outer Finally, which restores the UI.
            Exit Sub
        Catch ex As Exception
            ' Every batch-stopping error, from the validations or the row checks outside the inner
            ' Try, is shown here.
            ShowMsg(Me, ex, Err, "", False)
        Finally
            AA03.Text = fw("請稍後...")
            AA03.Visible = False
            Application.DoEvents()
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            Cancel.Enabled = True
        End Try
    End Sub

End Class
