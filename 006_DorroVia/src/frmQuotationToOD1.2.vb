' Posts receipts for the grid rows in mydt whose "SValue" is "V", where each row pairs a wallet
' payout with a sales order in TBB009. Button1_Click first checks the whole selection: that
' something is chosen, an optional common receipt date, the bank, and the expense and income
' account codes. It then handles each selected row in its own transaction. Detail rows are built
' in temp tables with a blank document number, the TBB100 header is inserted and its number
' stamped into them, and TBB012 adjustment entries are added when the fee helpers report one.
' Everything is copied into the real tables before the write-off and voucher steps. A failing row
' is rolled back and listed while the loop continues, and the grid is reloaded at the end.
Partial Public Class frmQuotationToOD1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Every Err.Raise in the outer Try lands in the outer Catch and is shown through ShowMsg.
    ''' Errors raised inside the per-row inner Try are instead recorded in strErrSql, so one bad row
    ''' does not stop the others.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' mySql is reused as a batch buffer: statements are appended and then sent together
        ' through Exec_Sql or Exec_SqlMSAC.
        Dim mySql As New Text.StringBuilder
        Dim strErr As String = ""
        Dim ErrMsg As String = ""
        ' MyChek and MyChekR are reset for every row and then set by the two fee helpers. They
        ' decide whether the shortfall and overpayment TBB012 entries are written.
        Dim MyChek As Boolean = False
        Dim MyChekR As Boolean = False
        Dim iMoney As Decimal = 0, iMoneyR As Decimal = 0
        Dim sTempMemo As String = ""
        ' TBB100 holds the receipt number shared by the header, the temp detail rows and both
        ' TBB012 entries of the current row.
        Dim str錢包入帳日期 As String = "", TBB100 As String = "", TBB012 As String = ""
        Dim sGrpNo As String = "", TBB012R As String = ""

        Dim dt As New DataTable
        Dim strErrSql As New System.Text.StringBuilder

        Dim HasErrorL As Boolean = False
        Dim HasErrorR As Boolean = False

        ' The inputs stay disabled while the batch runs. The outer Finally enables them again on
        ' every path, including the Exit Sub when the date dialog is cancelled.
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        Cancel.Enabled = False

        Try
            '判斷資料
            If mydt.Rows.Count <= 0 Then
                Err.Description = "請先查詢!!" & vbCrLf2 & "需要處理的對帳單"
                Err.Raise(1)
            End If

            Dim bChk As Boolean = False
            ' Only the presence of at least one "V" row matters here. Counting for the progress
            ' text happens later.
            For i As Integer = 0 To mydt.Rows.Count - 1
                If Fun_App10.Trim(mydt.Rows(i)("SValue") & "") = "V" Then
                    bChk = True
                End If
            Next
            If bChk = False Then
                Err.Description = "請選擇!!" & vbCrLf2 & "需要收款的單據"
                Err.Raise(1)
            End If

            '--目的在於 是否有需要選擇 科目的單據
            For i As Integer = 0 To mydt.Rows.Count - 1
                If Fun_App10.Trim(mydt.Rows(i)("SValue") & "") = "V" Then
                    ' The thresholds are whole units. For example, a fee of -0.5 sets neither
                    ' flag, while -1 or less sets HasErrorL and 1 or more sets HasErrorR.
                    If Fun_App.CDBL_X(mydt.Rows(i)("蝦皮費用") & "") <= -1 Then HasErrorL = True '差額認列支出
                    If Fun_App.CDBL_X(mydt.Rows(i)("蝦皮費用") & "") >= 1 Then HasErrorR = True '溢收認列收入
                    ' Once both flags are set, scanning further rows cannot change anything, so
                    ' the loop stops early.
                    If HasErrorL And HasErrorR Then
                        Exit For
                    End If
                End If
            Next
            '--目的在於  有資料 的話，請輸入  填入 錢包收款日
            Dim MyDayCk As Boolean = False : Dim strDayMy As String = ""
            ' At most one prompt is shown, and it is based on the first selected row. If that row
            ' has no wallet date the loop exits without asking, and otherwise every path through
            ' the dialog leaves the loop.
            For i As Integer = 0 To mydt.Rows.Count - 1
                ' The "SValue" test here compares without trimming, unlike the earlier loops.
                If mydt.Rows(i)("SValue") & "" = "V" Then
                    If Fun_App10.Trim(mydt.Rows(i)("錢包入帳日期")) = "" Then
                        Exit For
                    End If
                    Dim f As New frmQuotationToOD1_sDay
                    strDayMy = Fun_App10.Trim(mydt.Rows(i)("錢包入帳日期"))
                    ' The dialog fills MyDayCk and strDayMy through gHelp. A False return means
                    ' the user backed out, and the whole handler ends before anything is written.
                    If f.gHelp(MyDayCk, strDayMy) = True Then
                        If MyDayCk = True Then Exit For
                        ' When the user declines to set a common date, strDayMy is cleared. A
                        ' non-empty strDayMy after this loop therefore always means MyDayCk is
                        ' True.
                        strDayMy = ""
                        Exit For
                    Else
                        strDayMy = ""
                        Exit Sub
                    End If
                End If
            Next
            If MyDayCk = True Then
                ' ChackDay returns an empty string for an acceptable date and a message otherwise.
                ' The message becomes the error shown to the user.
                strErr = ChackFun.ChackDay(strDayMy, "指定收款日", True)
                If strErr.Trim <> "" Then
                    Err.Description = strErr
                    Err.Raise(1)
                End If
            End If

            '-- 檢查  該單 【匯款】的話，【收款銀行=空白，則要提示使用者要選擇啊!!然，費用則標示【*】必填!!
            If puC836 <> "B" Then
                '最早版本
                If ComboBank.SelectedValue = "" Then
                    Err.Description = "【匯款】收款，【收款銀行】必須選擇"
                    Err.Raise(1)
                End If
            End If


            '-- 檢查完成，可以關始執行存檔工作
            '先 檢查科目是否有問題
            If HasErrorL = True Then
                If TxtSujectL.Text.Trim = "" Then
                    TxtSujectL.Text = Fun_App10.Trim(puC931)
                    ErrMsg = String.Format("select C01 from TBA140 where A01={0}", SqlInsert(puC931.Trim))
                    LabSujectLName.Text = AdoConn1.GetData(AdoConn1, ErrMsg)
                End If
            End If
            If HasErrorR = True Then
                If TxtSujectR.Text.Trim = "" Then
                    TxtSujectR.Text = Fun_App10.Trim(puC932)
                    ErrMsg = String.Format("select C01 from TBA140 where A01={0}", SqlInsert(puC932.Trim))
                    LabSujectRName.Text = AdoConn1.GetData(AdoConn1, ErrMsg)
                End If
            End If

            ' These checks only fail when both the box and its default were blank.
            If HasErrorL = True Then
                If TxtSujectL.Text.Trim = "" Then
                    Err.Description = "有收款不足，差額認列支出，請輸入支出科目"
                    Err.Raise(1)
                End If
            End If
            If HasErrorR = True Then
                If TxtSujectR.Text.Trim = "" Then
                    Err.Description = "有收款溢收，溢收認列收入，請輸入費用科目"
                    Err.Raise(1)
                End If
            End If

            ' With puC836 "A", the account codes are checked against TBA140. In the other mode
            ' they are checked against TBA012, and the looked-up name replaces the label text.
            If puC836 = "A" Then
                If HasErrorL = True Then
                    mySql.Clear()
                    mySql.AppendLine("select C01 from TBA140")
                    mySql.AppendLine(String.Format("where A01={0}", SqlInsert(TxtSujectL.Text)))
                    ErrMsg = AdoConn1.GetData(AdoConn1, mySql.ToString)
                    If ErrMsg = "" Then
                        Err.Description = "支出科目代號不存在"
                        Err.Raise(1)
                    Else
                        LabSujectLName.Text = ErrMsg
                    End If
                End If
                If HasErrorR = True Then
                    mySql.Clear()
                    mySql.AppendLine("select C01 from TBA140")
                    mySql.AppendLine(String.Format("where A01={0}", SqlInsert(TxtSujectR.Text)))
                    ErrMsg = AdoConn1.GetData(AdoConn1, mySql.ToString)
                    If ErrMsg = "" Then
                        Err.Description = "費用科目代號不存在"
                        Err.Raise(1)
                    Else
                        LabSujectRName.Text = ErrMsg
                    End If
                End If
            Else
                ' In this mode, an expense account missing from TBA012 is accepted only if it
                ' equals the default puC931. In that case it is added to TBA012 with the name
                ' taken from TBA140.
                If HasErrorL = True Then
                    mySql.Clear()
                    mySql.AppendLine("select C01 from TBA012")
                    mySql.AppendLine(String.Format("where A01={0}", SqlInsert(TxtSujectL.Text)))
                    ErrMsg = AdoConn1.GetData(AdoConn1, mySql.ToString)
                    If ErrMsg = "" Then
                        If TxtSujectL.Text.Trim = puC931.Trim Then
                            '檢查 自動將【差額認列支出】新增至「TBA060-雜項費用科目設定」
                            Dim strTBA001 As String = AdoConn1.GetData(AdoConn1, String.Format("select C01 from TBA140 where A01={0}", SqlInsert(puC931.Trim)))
                            ' This insert runs before any transaction in this handler begins. The
                            ' new TBA012 row therefore stays even if every selected row later
                            ' fails.
                            ErrMsg = " insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) "
                            ErrMsg += String.Format(" values ({0},{1},0,'B','B','Y','C','" & Fun_Days.Cdays & "','B')", SqlInsert(puC931), SqlInsert(strTBA001))
                            AdoConn1.objCmd.CommandText = ErrMsg
                            AdoConn1.objCmd.ExecuteNonQuery()
                        Else
                            Err.Description = "支出科目代號不存在"
                            Err.Raise(1)
                        End If
                    Else
                        LabSujectLName.Text = ErrMsg
                    End If
                End If
                If HasErrorR = True Then
                    mySql.Clear()
                    mySql.AppendLine("select C01 from TBA012")
                    mySql.AppendLine(String.Format("where A01={0}", SqlInsert(TxtSujectR.Text)))
                    ErrMsg = AdoConn1.GetData(AdoConn1, mySql.ToString)
                    If ErrMsg = "" Then
                        ' Same rule for the income side. A missing code is created only when it
                        ' matches the default puC932, and any other missing code stops the run.
                        If TxtSujectR.Text.Trim = puC932.Trim Then
                            Dim strTBA001 As String = AdoConn1.GetData(AdoConn1, String.Format("select C01 from TBA140 where A01={0}", SqlInsert(puC932.Trim)))
                            ErrMsg = " insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) "
                            ErrMsg += String.Format(" values ({0},{1},0,'B','B','Y','C','" & Fun_Days.Cdays & "','B')", SqlInsert(puC932), SqlInsert(strTBA001))
                            AdoConn1.objCmd.CommandText = ErrMsg
                            AdoConn1.objCmd.ExecuteNonQuery()
                        Else
                            Err.Description = "費用科目代號不存在"
                            Err.Raise(1)
                        End If
                    Else
                        LabSujectRName.Text = ErrMsg
                    End If
                End If
            End If


            ' At this point every check has passed. Nothing below stops the loop early; failures
            ' are collected per row instead.
            If mydt.Rows.Count > 0 Then
                ' iCT is the number of selected rows and serves as the denominator of the progress
                ' text. iTt counts the selected rows reached so far.
                Dim iCT As Integer = 0 : Dim iTt As Integer = 0
                For i As Integer = 0 To mydt.Rows.Count - 1
                    If mydt.Rows(i)("SValue") & "" = "V" Then
                        iCT += 1
                    End If
                Next
                AA03.Text = fw("處理沖帳中...請稍後")
                AA03.Visible = True
                Application.DoEvents()

                ' The loop walks every row, but only rows marked "V" do any work. Unselected rows
                ' just update the progress text.
                For i As Integer = 0 To mydt.Rows.Count - 1

                    ' 沖帳日期，是 錢包入帳日期
                    str錢包入帳日期 = Fun_App10.Trim(mydt.Rows(i)("錢包入帳日期"))
                    '--如果，有填指定收款日，則採用該日期，反之，沿用
                    If (strDayMy.Trim <> "") Then
                        str錢包入帳日期 = strDayMy
                    End If

                    ' Resetting these per row keeps one row's fee amounts from leaking into the
                    ' next row's header and adjustment entries.
                    MyChek = False : MyChekR = False
                    iMoney = 0 : iMoneyR = 0
                    sTempMemo = ""
                    '資料  要進行單據處理，並更新 對帳單 
                    If mydt.Rows(i)("SValue") & "" = "V" Then
                        iTt += 1
                        mySql.Clear()
                        ' Leftover temp tables from an earlier row or run are dropped first, so
                        ' the select-into below can create them fresh. This happens before the
                        ' row's transaction begins.
                        ErrMsg = " Drop Table " & Ft_TableTemp("TBB101Temp") : mySql.AppendLine(ErrMsg)
                        ErrMsg = " Drop Table " & Ft_TableTemp("TBB106Temp") : mySql.AppendLine(ErrMsg)
                        ErrMsg = " Drop Table " & Ft_TableTemp("TBB102Temp") : mySql.AppendLine(ErrMsg)
                        ErrMsg = " Drop Table " & Ft_TableTemp("TBB102UnTemp") : mySql.AppendLine(ErrMsg)
                        ErrMsg = " Drop Table " & Ft_TableTemp("TBB102DEPTTemp") : mySql.AppendLine(ErrMsg)
                        ErrMsg = " Drop Table " & Ft_TableTemp("TBB103Temp_201015") : mySql.AppendLine(ErrMsg)
                        ErrMsg = " Drop Table " & Ft_TableTemp("TBB013Temp") : mySql.AppendLine(ErrMsg)
                        ErrMsg = " Drop Table " & Ft_TableTemp("TBB013UnTemp") : mySql.AppendLine(ErrMsg)
                        ErrMsg = " Drop Table " & Ft_TableTemp("TBB188Temp_230926") : mySql.AppendLine(ErrMsg)
                        Exec_Sql(AdoConn1, mySql)

                        mySql.Clear()
                        ' "where 1=0" copies each table's column layout with no rows. TBB013UnTemp
                        ' is modelled on TBB013, and both of these temp tables are later copied
                        ' into TBB013.
                        ErrMsg = " select * into " & Ft_Tb("TBB101Temp") & " from TBB101 where 1=0" : mySql.AppendLine(ErrMsg)
                        ErrMsg = " select * into " & Ft_Tb("TBB106Temp") & " from TBB106 where 1=0" : mySql.AppendLine(ErrMsg)
                        ErrMsg = " select * into " & Ft_Tb("TBB102Temp") & " from TBB102 where 1=0" : mySql.AppendLine(ErrMsg)
                        ErrMsg = " select * into " & Ft_Tb("TBB102UnTemp") & " from TBB102Un where 1=0" : mySql.AppendLine(ErrMsg)
                        ErrMsg = " select * into " & Ft_Tb("TBB013Temp") & " from TBB013 where 1=0" : mySql.AppendLine(ErrMsg)
                        ErrMsg = " select * into " & Ft_Tb("TBB013UnTemp") & " from TBB013 where 1=0" : mySql.AppendLine(ErrMsg)
                        ErrMsg = " select * into " & Ft_Tb("TBB102DEPTTemp") & " from TBB102DEPT where 1=0" : mySql.AppendLine(ErrMsg)
                        ErrMsg = " select * into " & Ft_Tb("TBB103Temp_201015") & " from TBB103 where 1=0" : mySql.AppendLine(ErrMsg)
                        ErrMsg = " select * into " & Ft_Tb("TBB188Temp_230926") & " from TBB188 where 1=0" : mySql.AppendLine(ErrMsg)
                        Exec_SqlMSAC(AdoConn1, mySql)

                        '1.-依[蝦皮單號,EZ銷售單號,EZ單據金額]，檢查對帳單，做其他判斷
                        mySql.Clear()
                        ' Reads the sales order again to compare it with the grid, because the
                        ' data may have changed since the query.
                        mySql.AppendLine("select C04 as 顧客編號,")
                        mySql.AppendLine(Ft_IIF_Isnull("C37", "0") & " as 應收帳款,")
                        mySql.AppendLine(Ft_IIF_Isnull("C38", "0") & " as 已收貸款,")
                        mySql.AppendLine("C43 as 據點代號,C46 as 付款方式")
                        mySql.AppendLine("from TBB009")
                        mySql.AppendLine(String.Format("where A01={0}", SqlInsert(mydt.Rows(i)("EZ銷售單號"))))
                        ' dt is cleared and reset, and is then replaced by the new result table.
                        dt.Clear() : dt.Reset()
                        dt = AdoConn1.GetDataTable(AdoConn1, mySql.ToString, strErr)
                        '判斷
                        If strErr <> "" Then
                            Err.Description = strErr
                            Err.Raise(1)
                        End If
                        '判斷對照結果
                        If dt.Rows.Count <= 0 Then
                            Err.Description = "資料發生不同步，請重新查詢!!"
                            Err.Raise(1)
                        Else
                            ' The grid row must still satisfy wallet amount minus receivable
                            ' equals the fee column. For example, a payout of 950 against a
                            ' receivable of 1000 gives -50, so the fee column must be -50, or the
                            ' row raises and is reported as out of sync.
                            If CDBL_X(CDBL_X(mydt.Rows(i)("錢包入帳金額")) - CDBL_X(dt.Rows(0)("應收帳款"))) _
                                                  <> CDBL_X(mydt.Rows(i)("蝦皮費用") & "") Then
                                Err.Description = "資料發生不同步，請重新查詢!!"
                                Err.Raise(1)
                            End If
                        End If


                        ' str據點代號 is not a local: it keeps its value between rows. A branch chosen
                        ' in ComboC63 overrides the branch stored on the sales order (TBB009.C43).
                        str據點代號 = Fun_App10.Trim(ComboC63.SelectedValue & "")
                        If (str據點代號 = "") Then
                            str據點代號 = dt.Rows(0)("據點代號") & ""
                        End If

                        '執行儲存作業

                        mySql.Clear()
                        '判斷收款金額，是否大於0
                        If IsNumeric(mydt.Rows(i)("EZ單據金額")) Then
                            If CDBL_X(mydt.Rows(i)("EZ單據金額")) > 0 Then
                                If CDBL_X(dt.Rows(0)("已收貸款")) = 0 Then

                                    Dim StrMyChkCloseDate As String = ""
                                    Try
                                        '啟動 交易
                                        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction

                                        ' Raised inside the inner Try, this error is logged
                                        ' against the order and the loop moves on.
                                        If Fun_App10.Trim(dt.Rows(0)("付款方式")) = "00000" Then
                                            ErrMsg = "銷售單收款方式，【多種支付】無法使用，蝦皮撥款入帳功能!!請至收款作業內執行該筆收款。"
                                            Err.Description = ErrMsg
                                            Err.Raise(1)
                                        End If

                                        '新版本	處理方式
                                        'TBB101
                                        ErrMsg = "Insert into " & Ft_TableTemp("TBB101Temp")
                                        ErrMsg += " Values("
                                        ' A01 is left blank here and filled with the TBB100 number
                                        ' once that number exists. A02 takes the grid row index i,
                                        ' not the running count iTt.
                                        ErrMsg += String.Format("{0},", SqlInsert(""))  'A01 單號
                                        ErrMsg += String.Format("{0},", SqlInsert(i, True))  'A02 序號
                                        ErrMsg += String.Format("{0},", SqlInsert(mydt.Rows(i)("EZ銷售單號"), False)) 'C01
                                        ErrMsg += String.Format("{0},", SqlInsert(dt.Rows(0)("顧客編號"), False)) 'C02
                                        ErrMsg += String.Format("{0},", SqlInsert(mydt.Rows(i)("EZ單據金額"), True)) 'C03 金額
                                        ErrMsg += String.Format("{0},", SqlInsert(AdoConn1.puAllPay_InCode_銷貨收入, False)) 'C04 
                                        ErrMsg += String.Format("{0},", SqlInsert("", False)) 'C05
                                        ErrMsg += String.Format("{0})", SqlInsert(dt.Rows(0)("付款方式"), False)) 'C06
                                        AdoConn1.objCmd.CommandText = ErrMsg
                                        AdoConn1.objCmd.ExecuteNonQuery()

                                        '新版本	處理方式
                                        Dim bjRet As Boolean = False

                                        bjRet = pri_支出費用(MyChek, iMoney, mySql, strErr, mydt.Rows(i))
                                        If bjRet = False Then
                                            Err.Description = strErr
                                            Err.Raise(1)
                                        End If
                                        bjRet = pri_收入費用(MyChekR, iMoneyR, mySql, strErr, mydt.Rows(i))
                                        If bjRet = False Then
                                            Err.Description = strErr
                                            Err.Raise(1)
                                        End If


                                        ' The closing-date check applies only when a fee
                                        ' adjustment will be booked, and it is done against the
                                        ' posting date chosen above.
                                        If MyChek Or MyChekR Then
                                            If CheckCloseDate(puWarehouse, str錢包入帳日期, StrMyChkCloseDate) = False Then
                                                Err.Description = StrMyChkCloseDate
                                                Err.Raise(1)
                                            End If
                                        End If

                                        ' bjRet is always True when this line is reached, because
                                        ' a False from either helper has already raised.
                                        If bjRet = True Then
                                            sTempMemo = "蝦皮錢包入帳 蝦皮單號:" & Fun_App10.Trim(mydt.Rows(i)("蝦皮單號") & "")

                                            '-- 差異 當單只收50元，剩餘350代表尾款，
                                            '-- 則處理手續費時，是由蝦皮 多付 132.5元手續費，19%消費稅之費用
                                            Dim iMoneySum As Double = 0
                                            Dim iMoneyRSum As Double = 0

                                            ' The net amount goes into C04 when puC836 is "A" and
                                            ' into C02 otherwise, and the other column gets 0. For
                                            ' example, an amount of 1000 with iMoney 50 and
                                            ' iMoneyR 0 gives a net amount of 950.
                                            If puC836 = "A" Then
                                                '收款功能
                                                iMoneySum = 0
                                                iMoneyRSum = CDBL_X(mydt.Rows(i)("EZ單據金額")) - CDbl(iMoney) + CDbl(iMoneyR)
                                            Else
                                                '匯款功能
                                                iMoneySum = CDBL_X(mydt.Rows(i)("EZ單據金額")) - CDbl(iMoney) + CDbl(iMoneyR)
                                                iMoneyRSum = 0
                                            End If

                                            '處理 收款功能
                                            '新版本	處理方式
                                            'TBB100
                                            TBB100 = NumberMY(AdoConn1, "TBB100", "A01")

                                            sGrpNo = " A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15"
                                            ErrMsg = " Insert into TBB100 (" & sGrpNo & ") Values("
                                            ErrMsg += String.Format("{0},", SqlInsert(TBB100, False)) 'A01 單號
                                            ErrMsg += String.Format("{0},", SqlInsert(str錢包入帳日期, False)) 'C01
                                            ' C10 and C14 carry the fee amounts themselves, so the
                                            ' header records both the net receipt and the
                                            ' adjustments that explain it.
                                            ErrMsg += String.Format("{0},", SqlInsert(iMoneySum.ToString, True)) 'C02
                                            ErrMsg += String.Format("{0},", SqlInsert("", True)) 'C03
                                            ErrMsg += String.Format("{0},", SqlInsert(iMoneyRSum.ToString, True)) 'C04 
                                            ErrMsg += String.Format("{0},", SqlInsert(ComboBank.SelectedValue & "", False)) 'C05 
                                            ErrMsg += String.Format("{0},", SqlInsert("", False)) 'C06
                                            ErrMsg += String.Format("{0},", SqlInsert("", False)) 'C07
                                            ErrMsg += String.Format("{0},", SqlInsert(str據點代號, False)) 'C08	'新版本	處理方式
                                            ErrMsg += String.Format("{0},", SqlInsert(sTempMemo, False)) 'C09 備註	
                                            ErrMsg += String.Format("{0},", SqlInsert(iMoney, True)) 'C10 支出費用-蝦皮費用
                                            ErrMsg += String.Format("{0},", SqlInsert("0", True)) 'C11 支出費用-他轉費用
                                            ErrMsg += String.Format("{0},", SqlInsert("0", True)) 'C12 支出費用-平台費用	
                                            ErrMsg += String.Format("{0},", SqlInsert("0", True)) 'C13 收入費用-蝦皮費用
                                            ErrMsg += String.Format("{0},", SqlInsert(iMoneyR, True)) 'C14 收入費用-他轉費用
                                            ErrMsg += String.Format("{0})", SqlInsert("0", True)) 'C15 收入費用-平台費用
                                            mySql.AppendLine(ErrMsg)

                                            '接下來要補上 前面 新增時尚未上順序碼的資料
                                            'TBB101 TBB106 TBB102 TBB103 
                                            'insert - update 一起使用
                                            ErrMsg = " Update " & Ft_TableTemp("TBB101Temp")
                                            ErrMsg += String.Format(" Set A01={0}", SqlInsert(TBB100, False))
                                            mySql.AppendLine(ErrMsg)
                                            ErrMsg = " Update " & Ft_TableTemp("TBB102Temp")
                                            ErrMsg += String.Format(" Set A01={0}", SqlInsert(TBB100, False))
                                            mySql.AppendLine(ErrMsg)
                                            ' Rows already in TBB102Un under this receipt number
                                            ' are removed before the temp rows are copied in, so
                                            ' the copy does not add them a second time.
                                            ErrMsg = " Delete from TBB102Un  "
                                            ErrMsg += String.Format(" where A01={0}", SqlInsert(TBB100, False))
                                            mySql.AppendLine(ErrMsg)
                                            ErrMsg = " Update " & Ft_TableTemp("TBB102UnTemp")
                                            ErrMsg += String.Format(" Set A01={0}", SqlInsert(TBB100, False))
                                            mySql.AppendLine(ErrMsg)
                                            ErrMsg = " Update " & Ft_TableTemp("TBB102DEPTTemp")
                                            ErrMsg += String.Format(" Set A01={0}", SqlInsert(TBB100, False))
                                            mySql.AppendLine(ErrMsg)
                                            ErrMsg = " Update " & Ft_TableTemp("TBB106Temp")
                                            ErrMsg += String.Format(" Set A01={0}", SqlInsert(TBB100, False))
                                            mySql.AppendLine(ErrMsg)
                                            ErrMsg = " Update " & Ft_Tb("TBB103Temp_201015")
                                            ErrMsg += String.Format(" Set A01={0}", SqlInsert(TBB100, False))
                                            mySql.AppendLine(ErrMsg)
                                            Exec_SqlMSAC(AdoConn1, mySql)

                                            '處理 差額認列 功能
                                            If MyChek Then
                                                ' The shortfall entry gets its own TBB012 number,
                                                ' based on the posting date. C02 "0" marks it as the
                                                ' expense side, while the overpayment entry below
                                                ' uses "1". C13 links the entry back to the TBB100
                                                ' receipt.
                                                TBB012 = NumberMY(AdoConn1, "TBB012", "A01", str錢包入帳日期)
                                                sGrpNo = " A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15,C16,C17,C18,C19,C20,C21,C22,C23"
                                                ErrMsg = " insert into TBB012 (" & sGrpNo & ") values ("
                                                ErrMsg &= SqlInsert(TBB012, False) & ","
                                                ErrMsg &= SqlInsert("A", False) & ","
                                                ErrMsg &= SqlInsert(str錢包入帳日期, False) & ","
                                                ErrMsg &= SqlInsert("0", False) & ","
                                                ErrMsg &= SqlInsert(iMoney.ToString, True) & ","
                                                ErrMsg &= SqlInsert(iMoney.ToString, True) & ","
                                                ErrMsg &= SqlInsert("", False) & ","
                                                ErrMsg &= SqlInsert("", False) & ","
                                                ErrMsg &= SqlInsert("", False) & ","
                                                ErrMsg &= SqlInsert(Fun_Days.strUserName, False) & ","
                                                ErrMsg &= SqlInsert("", False) & ","
                                                ErrMsg &= SqlInsert("X", False) & ","
                                                ErrMsg &= SqlInsert(TBB100, False) & ","
                                                ErrMsg += String.Format("{0},", SqlInsert(Fun_Days.Ctime, False))
                                                ErrMsg += String.Format("{0},", SqlInsert("", False))
                                                ErrMsg += String.Format("{0},", SqlInsert("", False))
                                                ErrMsg += String.Format("{0},", SqlInsert("", False))
                                                ErrMsg += String.Format("{0},", SqlInsert("", False))
                                                '============================================================
                                                ErrMsg += String.Format("{0},", SqlInsert("0", True))
                                                ErrMsg += String.Format("{0},", SqlInsert("0", True))
                                                ErrMsg += String.Format("{0},", SqlInsert(str據點代號, False))	'新版本	處理方式
                                                ErrMsg += String.Format("{0},", SqlInsert(Fun_App10.dayHms, False))  '修改時間
                                                ErrMsg += String.Format("{0},", SqlInsert(Fun_App10.dayHms, False))  '建立時間
                                                ErrMsg += String.Format("{0},", SqlInsert(Fun_Days.PubLoginID, False))  '修改資料者
                                                ErrMsg += String.Format("{0})", SqlInsert(Fun_Days.PubLoginID, False))  '建立資料者
                                                mySql.AppendLine(ErrMsg)

                                                ' Rows in TBB013Temp belong to the shortfall entry
                                                ' and take its TBB012 number.
                                                ErrMsg = " Update " & Ft_TableTemp("TBB013Temp")
                                                ErrMsg += String.Format(" Set A01={0}", SqlInsert(TBB012, False))
                                                mySql.AppendLine(ErrMsg)
                                                Exec_SqlMSAC(AdoConn1, mySql)
                                            End If

                                            '處理 溢收認列  功能
                                            If MyChekR Then
                                                ' Same as the shortfall block, but it records
                                                ' iMoneyR. Its detail rows sit in TBB013UnTemp,
                                                ' stamped with TBB012R.
                                                TBB012R = NumberMY(AdoConn1, "TBB012", "A01", str錢包入帳日期)
                                                sGrpNo = " A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15,C16,C17,C18,C19,C20,C21,C22,C23"
                                                ErrMsg = " insert into TBB012 (" & sGrpNo & ") values ("
                                                ErrMsg &= SqlInsert(TBB012R, False) & ","
                                                ErrMsg &= SqlInsert("A", False) & ","
                                                ErrMsg &= SqlInsert(str錢包入帳日期, False) & ","
                                                ErrMsg &= SqlInsert("1", False) & ","
                                                ErrMsg &= SqlInsert(iMoneyR.ToString, True) & ","
                                                ErrMsg &= SqlInsert(iMoneyR.ToString, True) & ","
                                                ErrMsg &= SqlInsert("", False) & ","
                                                ErrMsg &= SqlInsert("", False) & ","
                                                ErrMsg &= SqlInsert("", False) & ","
                                                ErrMsg &= SqlInsert(Fun_Days.strUserName, False) & ","
                                                ErrMsg &= SqlInsert("", False) & ","
                                                ErrMsg &= SqlInsert("X", False) & ","
                                                ErrMsg &= SqlInsert(TBB100, False) & ","
                                                ErrMsg += String.Format("{0},", SqlInsert(Fun_Days.Ctime, False))
                                                ErrMsg += String.Format("{0},", SqlInsert("", False))
                                                ErrMsg += String.Format("{0},", SqlInsert("", False))
                                                ErrMsg += String.Format("{0},", SqlInsert("", False))
                                                ErrMsg += String.Format("{0},", SqlInsert("", False))
                                                '============================================================
                                                ErrMsg += String.Format("{0},", SqlInsert("0", True))
                                                ErrMsg += String.Format("{0},", SqlInsert("0", True))
                                                ErrMsg += String.Format("{0},", SqlInsert(str據點代號, False))	'新版本	處理方式
                                                ErrMsg += String.Format("{0},", SqlInsert(Fun_App10.dayHms, False))  '修改時間
                                                ErrMsg += String.Format("{0},", SqlInsert(Fun_App10.dayHms, False))  '建立時間
                                                ErrMsg += String.Format("{0},", SqlInsert(Fun_Days.PubLoginID, False))  '修改資料者
                                                ErrMsg += String.Format("{0})", SqlInsert(Fun_Days.PubLoginID, False))  '建立資料者
                                                mySql.AppendLine(ErrMsg)

                                                ErrMsg = " Update " & Ft_TableTemp("TBB013UnTemp")
                                                ErrMsg += String.Format(" Set A01={0}", SqlInsert(TBB012R, False))
                                                mySql.AppendLine(ErrMsg)
                                                Exec_SqlMSAC(AdoConn1, mySql)
                                            End If
                                        End If

                                        '存入主檔
                                        '新版本	處理方式
                                        ErrMsg = " Insert into TBB101 (A01,A02,C01,C02,C03,C04,C05,C06)"
                                        ErrMsg += " select A01,A02,C01,C02,C03,C04,C05,C06 From " & Ft_TableTemp("TBB101Temp")
                                        mySql.AppendLine(ErrMsg)
                                        ErrMsg = " Insert into TBB106 (A01,A02,C01,C02,C03,C04,C05)"
                                        ErrMsg += " select A01,A02,C01,C02,C03,C04,C05 From " & Ft_TableTemp("TBB106Temp")
                                        mySql.AppendLine(ErrMsg)
                                        ErrMsg = " Insert into TBB102 (A01,A02,C01,C02,C03,C04)"
                                        ErrMsg += " select A01,A02,C01,C02,C03,C04 From " & Ft_TableTemp("TBB102Temp")
                                        mySql.AppendLine(ErrMsg)
                                        ErrMsg = " Insert into TBB102Un (A01,A02,C01,C02,C03,C04)"
                                        ErrMsg += " select A01,A02,C01,C02,C03,C04 From " & Ft_TableTemp("TBB102UnTemp")
                                        mySql.AppendLine(ErrMsg)
                                        ErrMsg = " Insert into TBB102DEPT (A01,A02,C01,C02,C03,C04)"
                                        ErrMsg += " select A01,A02,C01,C02,C03,C04 From " & Ft_TableTemp("TBB102DEPTTemp")
                                        mySql.AppendLine(ErrMsg)
                                        ErrMsg = " Insert into TBB103 (A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10)"
                                        ErrMsg += " select A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10 From " & Ft_Tb("TBB103Temp_201015")
                                        mySql.AppendLine(ErrMsg)
                                        ErrMsg = " Insert into TBB013 (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09)"
                                        ErrMsg += " select A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09 From " & Ft_TableTemp("TBB013Temp")
                                        mySql.AppendLine(ErrMsg)
                                        ErrMsg = " Insert into TBB013 (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09)"
                                        ErrMsg += " select A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09 From " & Ft_TableTemp("TBB013UnTemp")
                                        mySql.AppendLine(ErrMsg)

                                        Exec_SqlMSAC(AdoConn1, mySql)

                                        mySql.Clear()
                                        ' 應收、收入
                                        If fun_應收整批沖帳(AdoConn1, "A", mydt.Rows(i)("EZ單據金額"), strErr) = False Then
                                            Err.Description = strErr
                                            Err.Raise(1)
                                        End If

                                        '增加傳票處理
                                        Dim strtAdd As String = ""
                                        ' The voucher is built from the TBB100 receipt that was
                                        ' just written, so it must run after the copy into the
                                        ' real tables.
                                        If Fun_Appdef.fun_傳票_收款_Add(AdoConn1, TBB100, str據點代號, strtAdd, strErr) = False Then
                                            Err.Description = strErr
                                            Err.Raise(1)
                                        End If

                                        'Update Data
                                        AdoConn1.objCmd.Transaction.Commit()

                                    Catch ex As Exception
                                        ' The failure is recorded with Err.Description, which
                                        ' holds the message set before each Err.Raise in this
                                        ' block.
                                        AdoConn1.objCmd.Transaction.Rollback()

                                        strErrSql.AppendLine("銷售單號:" & mydt.Rows(i)("EZ銷售單號") & " " & Err.Description)
                                    Finally
                                        ' The temp tables are dropped after every attempted row,
                                        ' whether it committed or rolled back. The drops run
                                        ' outside the finished transaction.
                                        mySql.Clear()
                                        ErrMsg = " Drop Table " & Ft_TableTemp("TBB101Temp") : mySql.AppendLine(ErrMsg)
                                        ErrMsg = " Drop Table " & Ft_TableTemp("TBB106Temp") : mySql.AppendLine(ErrMsg)
                                        ErrMsg = " Drop Table " & Ft_TableTemp("TBB102Temp") : mySql.AppendLine(ErrMsg)
                                        ErrMsg = " Drop Table " & Ft_TableTemp("TBB102UnTemp") : mySql.AppendLine(ErrMsg)
                                        ErrMsg = " Drop Table " & Ft_TableTemp("TBB102DEPTTemp") : mySql.AppendLine(ErrMsg)
                                        ErrMsg = " Drop Table " & Ft_TableTemp("TBB103Temp_201015") : mySql.AppendLine(ErrMsg)
                                        ErrMsg = " Drop Table " & Ft_TableTemp("TBB013Temp") : mySql.AppendLine(ErrMsg)
                                        ErrMsg = " Drop Table " & Ft_TableTemp("TBB013UnTemp") : mySql.AppendLine(ErrMsg)
                                        ErrMsg = " Drop Table " & Ft_TableTemp("TBB188Temp_230926") : mySql.AppendLine(ErrMsg)
                                        Exec_Sql(AdoConn1, mySql)
                                        mySql.Clear()
                                    End Try
                                Else
                                    strErrSql.AppendLine("銷售單號:" & mydt.Rows(i)("EZ銷售單號") & " 有部分收款，或者已經收款完畢")
                                End If
                            End If
                        End If
                    End If
                    ' The counter advances only on selected rows. DoEvents runs on even row
                    ' indexes so the label repaints without paying the cost on every row.
                    AA03.Text = String.Format("處理沖帳中...請稍後 {0}/{1}", iTt, iCT)
                    If i Mod 2 = 0 Then
                        Application.DoEvents()
                    End If
                Next

                ' The completion message appears even when some rows failed. The failure list from
                ' strErrSql follows in a separate text window.
                MsgBox_fw(fw("選取資料已收款完成。"))
                If strErrSql.Length > 0 Then
                    Fun_AppAPI.fun_sbTxtopen(fw("以下資料整批收款失敗!!"), strErrSql)
                End If

                Try
                    ' myleQuest stays True only while the grid reloads and totals are recomputed,
                    ' and the Finally resets it even if the reload fails.
                    myleQuest = True
                    If ShowGrid(strErr) = False Then
                        Err.Description = strErr
                        Err.Raise(1)
                    End If
                    pri_sum()

                Catch ex As Exception
                    ' Raising again passes the reload failure to the outer Catch, where ShowMsg
                    ' reports it.
                    Err.Description = Err.Description
                    Err.Raise(1)
                Finally
                    myleQuest = False
                End Try
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        Finally
            ' Runs on every exit path, including the cancelled date dialog. It hides the progress
            ' label and enables the inputs disabled at the start.
            AA03.Text = fw("請稍後...")
            AA03.Visible = False
            Application.DoEvents()

            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            Cancel.Enabled = True
        End Try
    End Sub

End Class
