' Saves a daily sales document from the form. cmdUpdate_Click first validates the header fields
' and totals. It then opens one database transaction on AdoConn1, reverses the stored effects of
' the document, and writes the TBB009 header: an insert for a new document, an update for an edit.
' After that it rewrites the detail and fee rows and reapplies the customer, stock, points,
' after-sales and voucher effects. For a new document it may run a card terminal through AlvoRa,
' EPayEDC or ZalveTo before the commit, so a declined card rolls back the whole save. Every
' rejection is raised with Err.Description set, rolled back if it happens inside the transaction,
' and shown by the outer handler; after a commit the list is reloaded and moved to the saved
' document.
Imports EZTSlogic.ClassDB
Imports System.Text
Imports AlvoRa '國泰世華信用卡機
Imports EPayEDC '安藍相關卡機
Imports ZalveTo '兆豐卡機
Partial Public Class frmDailySale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the update button is clicked and relies on form state shared with other members.
    ''' myDataFlag 1 means a new document and 2 an edited one, mydtAR is the table checked by
    ''' fun_PayARGridChack, and the Pu settings turn individual checks and hardware steps on or off.
    ''' Validation runs before the transaction begins, so a rejection there leaves the database
    ''' untouched.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        ' str3 goes to del_paydata in the batch branch; later it is reset and filled by
        ' PRO_MONEY1_營業收入, and fun_傳票_收款_Add then uses it. str4 serves as a scratch SQL string and
        ' as the output buffer of Pro_chackCash.
        Dim msg As String, str3 As String = ""
        ' ckPay10 holds the customer code stored on the document before this edit. ckPay1 is
        ' filled by ChackDataDelete, and a non-empty ckPay1 selects the batch branch inside the
        ' transaction.
        Dim str4 As String = "", ckPay10 As String = "", ckPay1 As String = ""
        Dim AC_tmp As String = ""
        Dim xTbA001 As String = ""
        Dim editMode As String = ""
        ' chgstrB4 is handed to DtillUpdate. AC_tmp is the buffer in which every called helper
        ' returns its failure text.
        Dim chgstrB4 As String = ""
        Dim sb As New StringBuilder
        Dim dtTMP2 As New DataTable
        Try
            Dim mdtt1 = Date.Now
            ' On Access only, the work tables named through Ft_Tb are dropped in one batch before
            ' anything else runs. The builder is then cleared so later code starts with an empty
            ' sb.
            If PubDBType = "ACCESS" Then
                sb.Clear()
                sb.AppendLine("Drop Table " & Ft_Tb("TBB009ARTemp"))
                sb.AppendLine("Drop Table " & Ft_Tb("TBB010Temp"))
                sb.AppendLine("Drop Table " & Ft_Tb("TBB011Temp"))
                sb.AppendLine("Drop Table " & Ft_Tb("TBB011GRTemp"))
                sb.AppendLine("Drop Table " & Ft_Tb("subInventoryQty"))
                sb.AppendLine("Drop Table " & Ft_Tb("subInventoryQtyTemp"))
                Exec_Sql(AdoConn1, sb, 0, False, "")
                sb.Clear()
            End If
            ' A new document shows a placeholder until NumberMY generates its real number inside
            ' the transaction. For an edit with PuC751 set to B, the customer currently saved on
            ' the document is read, so the customer type of a replaced customer can be refreshed
            ' after the save.
            If myDataFlag = 1 Then
                TxtA01.Text = "自動編號"
            Else
                If PuC751.Trim = "B" Then
                    str4 = "select C04 from TBB009 where A01=" & _
                       SqlInsert(TxtA01.Text, False)
                    ckPay10 = AdoConn1.GetData(AdoConn1, str4, False)
                End If
            End If
            LabelMSG.Visible = False
            sub_FormLoadMose(True)
            Dim AuotChcokSub As Boolean = False
            ' ChackDataDelete returns a message and fills ckPay1 and AuotChcokSub through its
            ' arguments; a non-empty message stops the save. Every rejection in this method sets
            ' Err.Description and then calls Err.Raise(1) without a description, which throws
            ' using the text already set.
            msg = ChackDataDelete(ckPay1, False, AuotChcokSub)
            If Trim(msg) <> "" Then Err.Description = msg : Err.Raise(1)
            '****检查锁单 start
            If Not CheckCloseDate(ComboC43.SelectedValue & "", TxtC01.Text, msg, "") Then
                ' Reached when CheckCloseDate rejects the location from ComboC43 together with the
                ' date in TxtC01; the message the helper left in msg becomes the error text.
                Err.Description = msg
                Err.Raise(1)
            End If

            ' Ending grid edits pushes any cell still being typed into its bound table, so the
            ' total checks and DtillUpdate see the last value entered.
            Me.DataGridView1.EndEdit()
            Me.DataGridView2.EndEdit()

            '1.資料檢查
            If Trim(ComboC05.SelectedValue) = "" Then
                ' A missing clerk blocks the save only when PuC757 is B; with any other setting an
                ' empty ComboC05 is accepted.
                If PuC757 = "B" Then
                    msg = "請選擇打單人員。"
                    Err.Description = msg
                    Err.Raise(1)
                End If
            End If

            ' The total discount in TxtC35 must be zero or negative: -50 passes and 50 is
            ' rejected. CDbl throws on text that is not a number, and that exception also ends in
            ' the outer handler.
            If CDbl(TxtC35.Text) > 0 Then
                msg = "總額折扣必須為負數"
                Err.Description = msg
                Err.Raise(1)
            End If
            '售後原因，設定為，全部追蹤檢查資料.
            If PuC777.Trim = "A" Then
                ' With PuC777 set to A and after-sales option A chosen, both the tracking days and
                ' a customer are required. The days must be a non-negative number: 7 passes, while
                ' -1 and abc are rejected.
                If Comboc54.SelectedValue = "A" Then
                    If TxtC62.Text.Trim = "" Then
                        msg = fw("售後，全部追蹤" & vbCrLf2 & "請輸入追蹤天數.")
                        Err.Description = msg
                        Err.Raise(1)
                    End If
                    If TxtC04.Text.Trim = "" Then
                        msg = fw("售後，全部追蹤" & vbCrLf2 & _
                                 "必須輸入顧客.")
                        Err.Description = msg
                        Err.Raise(1)
                    End If

                    If IsNumeric(TxtC62.Text) Then
                        If CDbl(TxtC62.Text) < 0 Then
                            msg = msg & fw("售後，全部追蹤" & vbCrLf2 & _
                                           "追蹤天數不可小於0")
                            Err.Description = msg
                            Err.Raise(1)
                        End If
                    Else
                        msg = msg & fw("售後，全部追蹤" & vbCrLf2 & _
                                       "追蹤天數不為數字")
                        Err.Description = msg
                        Err.Raise(1)
                    End If
                End If
            End If
            ' When LabelC46 holds 00002, TxtC12 is forced to the total in TxtC37 and TxtC13 to 0
            ' before the comparisons below run.
            If LabelC46.Text = "00002" Then
                TxtC12.Text = TxtC37.Text
                TxtC13.Text = "0"
            End If
            ' CheckBoxPAY1 follows Pub_PAY00002 whenever TxtC12 is non-zero, and it is cleared
            ' when the total is zero. When both conditions apply, the second line wins and the box
            ' ends unchecked.
            If CDBL_X(TxtC12.Text) <> 0 Then CheckBoxPAY1.Checked = Pub_PAY00002
            If CDBL_X(TxtC37.Text) = 0 Then CheckBoxPAY1.Checked = False
            ' TxtC12 must be either zero or exactly the total. With a total of 1000, the values 0
            ' and 1000 pass and 600 is rejected.
            If CDBL_X(TxtC12.Text) <> CDBL_X(TxtC37.Text) Then
                If CDBL_X(TxtC12.Text) <> 0 Then
                    msg = "信用卡結帳金額，必需相等於消費總額。"
                    Err.Description = msg
                    Err.Raise(1)
                End If
            End If

            '金額總計進行檢查.
            If Not CKB() Then Call SamMoney(True, True, True)
            ' CKB is tried once; if it fails, SamMoney recomputes the amounts and CKB is checked
            ' again. Only a second mismatch blocks the save.
            If Not CKB() Then
                Err.Description = "畫面右下方金額總計與各金流帳戶金額不符" & strNewLine & strNewLine & _
                    "請檢查是否有輸入金額錯誤。"
                Err.Raise(1)
            End If


            '應收帳款若小於 0 則 顯示為異常
            If IsNumeric(TxtC13.Text) Then
                ' From here to the ChackFun calls, a negative amount only appends a line to msg
                ' instead of raising. Every problem found is therefore reported together when msg
                ' is tested after the header checks.
                If CDbl(TxtC13.Text) < 0 Then
                    msg = msg & "錯誤!!應收帳款異常。" & strNewLine
                End If
            End If
            If IsNumeric(Txttax1.Text) Then
                If CDbl(Txttax1.Text) < 0 Then
                    msg = msg & "錯誤!!未稅額金額必須大於 0 " & strNewLine
                End If
            End If
            If IsNumeric(Txttax2.Text) Then
                If CDbl(Txttax2.Text) < 0 Then
                    msg = msg & "錯誤!!稅額金額必須大於 0 " & strNewLine
                End If
            End If

            If IsNumeric(TxtC36.Text) Then
                If CDbl(TxtC36.Text) < 0 Then
                    msg = msg & "錯誤!!運費必須大於 0 " & strNewLine
                End If
            End If
            '儲值抵扣
            If IsNumeric(TxtC25.Text) Then
                If CDbl(TxtC25.Text) < 0 Then
                    msg = msg & "錯誤!!儲值抵扣必須大於 0 " & strNewLine
                End If
            End If
            '儲值存入
            If IsNumeric(TxtC26.Text) Then
                If CDbl(TxtC26.Text) < 0 Then
                    msg = msg & "錯誤!!儲值存入必須大於 0 " & strNewLine
                End If
            Else
                ' A non-numeric stored-value deposit, stored-value bonus, spending bonus or points
                ' deduction is reset to 0, so the numeric checks and the SQL further down receive
                ' a number.
                TxtC26.Text = "0"
            End If
            '儲值回饋
            If IsNumeric(TxtC47.Text) Then
                If CDbl(TxtC47.Text) < 0 Then
                    msg = msg & "錯誤!!儲值回饋必須大於 0 " & strNewLine
                End If
            Else
                TxtC47.Text = "0"
            End If
            '消費回饋
            If IsNumeric(txtC49.Text) Then
                If CDbl(txtC49.Text) < 0 Then
                    msg = msg & "錯誤!!消費回饋必須大於 0 " & strNewLine
                End If
            Else
                txtC49.Text = "0"
            End If
            '積點抵扣
            If IsNumeric(txtC63.Text) Then
                If CDbl(txtC63.Text) < 0 Then
                    msg = msg & "錯誤!!積點抵扣必須大於 0 " & strNewLine
                End If
            Else
                txtC63.Text = "0"
            End If
            '人數
            If IsNumeric(txtC48.Text) Then
                ' The head count is kept between 1 and 100 by falling back to 1. For example, 0
                ' becomes 1, 150 becomes 1, 5 stays 5, and non-numeric text becomes 1.
                If CDBL_X(txtC48.Text) < 1 Then
                    txtC48.Text = "1"
                End If
                If CDBL_X(txtC48.Text) > 100 Then
                    txtC48.Text = "1"
                End If
            Else
                txtC48.Text = "1"
            End If

            '2006-06-15 增加回數抵扣 START
            '回數抵扣.
            If Not IsNumeric(TxtC14.Text) Then
                ' An empty or non-numeric TxtC14 or TxtC25 is set to 0, so the CDbl comparison
                ' below cannot throw.
                TxtC14.Text = "0"
            End If
            '儲值抵扣
            If Not IsNumeric(TxtC25.Text) Then
                TxtC25.Text = "0"
            End If
            ' A value above zero in both fields is rejected, for example 1 and 200; the pair
            ' passes as long as either field is zero.
            If CDbl(TxtC14.Text) > 0 And CDbl(TxtC25.Text) > 0 Then
                msg = msg & "錯誤!!回數券販售，不可與儲值抵扣，共同使用。" & strNewLine
            End If
            '2006-06-15 增加回數抵扣 END

            '檢查表頭資料
            '日期, 備註, 儲值抵扣, 儲值存入, 人數, 折扣金額, 日成交費用(運費)-->TxtC36
            msg = msg & ChackFun.ChackDay(TxtC01.Text, "日期", True)
            ' Each ChackFun call returns an empty string or a message, and takes the field label,
            ' the length or digit limit, and whether the field is required. The pieces join the
            ' earlier negative-amount messages in msg.
            msg = msg & ChackFun.ChackData(TxtC03.Text, "備註", 3000, False)
            msg = msg & ChackFun.ChackNumeric(TxtC25.Text, "儲值抵扣", 12, False)
            msg = msg & ChackFun.ChackNumeric(TxtC26.Text, "儲值存入", 12, False)
            msg = msg & ChackFun.ChackNumeric(TxtC47.Text, "儲值回饋", 12, False) '2008-04-02 add
            msg = msg & ChackFun.ChackNumeric(txtC48.Text, "人數", 12, False)
            msg = msg & ChackFun.ChackNumeric(txtC49.Text, "消費回饋", 12, False) '2007/04/05 增加繳費回饋
            msg = msg & ChackFun.ChackNumeric(TxtC35.Text, "折扣金額", 12, False)
            msg = msg & ChackFun.ChackNumeric(txtC70.Text, "抵扣積點", 12, False)
            msg = msg & ChackFun.ChackNumeric(TxtC36.Text, "運費", 12, False)
            msg = msg & ChackFun.ChackData(ComboC43.SelectedValue & "", "據點", 5, True)
            ' This is the first point where the accumulated msg is raised; an empty msg lets
            ' validation go on.
            If (msg <> "") Then Err.Description = msg : Err.Raise(1)

            '檢查抵扣積點, 獲得積點, 顧客為空.
            If Trim(TxtC04.Text) = "" Then
                ' Without a customer, any non-zero points deducted or earned in txtC63, txtC55 or
                ' txtC70 is rejected. With a customer, only negative values are rejected.
                If CDBL_X(txtC63.Text) <> 0 Then
                    msg = "抵扣積點，請先選擇顧客，才可抵扣積點"
                    Err.Description = msg
                    Err.Raise(1)
                End If
                If CDBL_X(txtC55.Text) <> 0 Then
                    msg = "獲得積點，請先選擇顧客，才可獲得積點"
                    Err.Description = msg
                    Err.Raise(1)
                End If
                If CDBL_X(txtC70.Text) <> 0 Then
                    msg = "抵扣積點，請先選擇顧客，才可抵扣積點"
                    Err.Description = msg
                    Err.Raise(1)
                End If
            Else
                If CDBL_X(txtC63.Text) < 0 Then
                    msg = "抵扣積點，不可輸入負數!!"
                    Err.Description = msg
                    Err.Raise(1)
                End If
                If CDBL_X(txtC55.Text) < 0 Then
                    msg = "獲得積點，不可輸入負數!!"
                    Err.Description = msg
                    Err.Raise(1)
                End If
                If CDBL_X(txtC70.Text) < 0 Then
                    msg = "抵扣積點，不可輸入負數!!"
                    Err.Description = msg
                    Err.Raise(1)
                End If
            End If
            ' The points deduction may not exceed the size of the total discount. With TxtC35 at
            ' -100, a deduction of 80 passes and 150 is rejected.
            If CDBL_X(txtC63.Text) > Math.Abs(CDBL_X(TxtC35.Text)) Then
                msg = "資料計算發生異常!!請關閉畫面再重新開啟一次。"
                Err.Description = msg
                Err.Raise(1)
            End If
            If True Then
                '2013-08-22 點數處理計算，不再依據毛利率計算，因為毛利率如果設定錯誤的話問題很大
                Dim dr5() As DataRow = mydt_折扣費用.Select("SC09='A'")
                ' Only the first fee row whose SC09 is A is compared, because both branches leave
                ' the loop; its SC02 must equal txtC63. When no such row exists, the check is
                ' skipped.
                For i As Integer = 0 To dr5.Length - 1
                    Dim dr As DataRow = dr5(i)

                    If CDBL_X(txtC63.Text) = CDBL_X(dr("SC02")) Then
                        Exit For
                    Else
                        Err.Description = "抵扣積點異常!!請重新點選一次【抵扣積點】" & vbCrLf2 & _
                                  "在執行一次。"
                        Err.Raise(1)
                        Exit For
                    End If
                Next


            End If
            '物流商檢查 TxtC39
            If Trim(TxtC39.Text) <> "" Then
                ' A logistics code in TxtC39 must exist in TBA104 together with the code in TxtC42
                ' as A02; an empty lookup result means the pair is not there.
                str4 = " Select A01 from TBA104 where A01={0} and " & _
                        "A02={1}"
                str4 = String.Format(str4, SqlInsert(TxtC39.Text, False), SqlInsert(TxtC42.Text, False))
                If Fun_GetData(AdoConn1, str4, False).Trim = "" Then
                    Err.Description = "物流商錯誤!!請重新點選。" & vbCrLf2 & _
                        "無此物流代碼" & TxtC39.Text
                    Err.Raise(1)
                End If
            Else
                ' Without a logistics code, a non-zero shipping expense in TxtC51 still requires
                ' TxtC42 to be filled.
                If IsNumeric(TxtC51.Text) Then
                    If Convert.ToDouble(TxtC51.Text) <> 0 Then
                        If TxtC42.Text.Trim = "" Then
                            Err.Description = "運費支出,有金額." & vbCrLf2 &
                              "請選擇物流代碼."
                            Err.Raise(1)
                        End If
                    End If
                End If
            End If
            '手動增加刪除的商品, 後寫進行檢查物品 增加 ===========
            If (myDataFlag = 1) Then
                ' For a new document, Ck_odr_stack checks the detail rows in mydt3 for location
                ' dx_house. When it returns rows in dt_x, frmItemList5 shows dt2, and the save
                ' continues only if tmp_Cost_ck comes back as Y.
                Dim tmpmsg As String = ""
                Dim dt_x As New DataTable
                Dim dt2 As New DataTable
                Dim tmp_Cost_ck As String = ""
                If Ck_odr_stack(AdoConn1, dx_house, mydt3, dt_x, dt2, tmpmsg, "1") Then
                    If dt_x.Rows.Count > 0 Then
                        Dim fromx As New frmItemList5
                        fromx.Owner = Me
                        fromx.gHelp(dt2, tmp_Cost_ck)
                        If tmp_Cost_ck <> "Y" Then
                            Err.Description = "取消更新"
                            Err.Raise(1)
                        End If
                    End If
                End If
            End If
            '假如(儲值餘額)有值,單據為零元和零元以上則判斷繳故其他項回去執行
            If CDBL_X(TxtC12.Text) = 0 And CDBL_X(TxtC13.Text) = 0 And _
                    CDBL_X(TxtC37.Text) = 0 And CDBL_X(TxtC25.Text) <> 0 Then
                ' Example: card 0, receivable 0, total 0 and a stored-value deduction of 200 set
                ' LabelC46 to 00004, and it stays 00004 because the total is zero.
                LabelC46.Text = "00004"
            End If
            ' A LabelC46 of 00004 meeting a non-zero total turns into 00003. Any other value turns
            ' into 00003 when card, receivable and total are all zero, and otherwise stays
            ' unchanged.
            If LabelC46.Text = "00004" Then
                If CDBL_X(TxtC37.Text) <> 0 Then LabelC46.Text = "00003"
            Else
                If CDBL_X(TxtC12.Text) = 0 And CDBL_X(TxtC13.Text) = 0 And CDBL_X(TxtC37.Text) = 0 Then
                    LabelC46.Text = "00003"
                End If
            End If
            prisub_Multiplepayment()

            ' When fun_PayARGridChack finds that mydtAR does not fit the total in TxtC37,
            ' frmDailySaleRec opens on mydtAR so the split can be corrected. The save then
            ' continues without checking again.
            If Not fun_PayARGridChack(mydtAR, TxtC37.Text) Then
                Dim fom4 As New frmDailySaleRec
                fom4.Owner = Me
                fom4.gHelp(mydtAR, False, TxtC37.Text, False, "", True)
            End If

            '檢查帳戶自動增加
            str4 = ""
            ' Pro_chackCash checks the customer's account figures and returns a value through
            ' str4, which is stored in TxtC24 and written to C24. open_cus is passed in here and
            ' read by the outer handler to decide whether to open the customer form.
            If Not Pro_chackCash(AdoConn1, TxtC04.Text, TxtC14.Text, str4, TxtC25.Text, TxtC26.Text, TxtC47.Text, txtC49.Text, msg, False, open_cus) Then
                Err.Description = msg
                Err.Raise(1)
            End If
            TxtC24.Text = str4
            '刪除顧客帳戶重新新增
            If (myDataFlag = 1) Then editMode = "A"
            str4 = ""
            ' The grid flags stay off for the whole transaction and are set back in the inner
            ' Finally, whatever the outcome.
            leDaBiCo_dg2 = False
            leDBBiCo_dg2_Scroll = False
            Try
                ' All direct writes below go through AdoConn1.objCmd, so attaching the transaction
                ' here makes them commit or roll back together. The helpers receive AdoConn1 as
                ' well.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
                ' A non-empty ckPay1 takes the batch branch: the document's payment rows and its
                ' batch voucher are removed first.
                If ckPay1 <> "" Then '代表為整批修改.
                    '刪除PAY檔資料
                    Call del_paydata(AdoConn1, str3, ckPay1)
                    '當為整批修改時,則繼續更新
                    If Not fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_整批收款, ckPay1, AC_tmp) Then
                        Err.Description = AC_tmp
                        Err.Raise(1)
                    End If
                Else
                    If CheckBoxPAY1.Checked Then
                        ' With the paid checkbox on and a non-zero total, C38 of the document is
                        ' reset to 0 when TBB101 has no row with C04 set to A for this document
                        ' number.
                        If CDBL_X(TxtC37.Text) <> 0 Then

                            str4 = " select A01 from TBB101 where C04='A' and " & _
                                "C01=" & SqlInsert(TxtA01.Text, False)

                            Dim dtCheck91 As New DataTable


                            If Fun_GetData(AdoConn1, str4, dtCheck91, False) Then
                                If dtCheck91.Rows.Count = 0 Then
                                    str4 = "update TBB009 Set C38=0 Where A01=" & SqlInsert(TxtA01.Text, False)
                                    Exec_Sql(AdoConn1, str4, 0, True, "")
                                End If
                            End If
                        End If
                    End If
                End If

                ' This starts the reversal phase. Consumption is taken back with -1, the card data
                ' helpers run with False, and the stock and cost rows, lot adjustments, TBB150 to
                ' TBB153 entries, points and sales voucher are removed. Consumption, card data,
                ' the TBB150 to TBB153 entries and points are written again after the header with
                ' the new values, so the order reverse, write, reapply must hold.
                If Not fun_customerConsumption(AdoConn1, "TBB009", TxtA01.Text, ComboA02.SelectedValue, -1, AC_tmp) Then
                    Err.Description = AC_tmp
                    Err.Raise(1)
                End If
                ' The four CardCustor calls run here with False and again after the header write
                ' with True; the second time their order is Add, Days, EDIT, EditMaxDay.
                Call CardCustorEditMaxDay(AdoConn1, False, TxtA01.Text, ComboA02.SelectedValue)
                Call CardCustorEDIT(AdoConn1, False, TxtA01.Text, ComboA02.SelectedValue)
                Call CardCustorAdd(AdoConn1, False, TxtA01.Text, ComboA02.SelectedValue)
                Call CardCustorDays(AdoConn1, False, TxtA01.Text, ComboA02.SelectedValue)
                '更新銷售成本 inventory
                If Not fun_whstock(AdoConn1, "TBB011", "TBB011", True, 1, TxtA01.Text, ComboA02.SelectedValue, AC_tmp) Then
                    Err.Description = AC_tmp
                    Err.Raise(1)
                End If
                '更新銷售成本 金流獨立庫存 Start
                If Not fun_whstock_GS(AdoConn1, "TBB011GS", "TBB011GS", TxtC01.Text, 1, TxtA01.Text, AC_tmp) Then
                    Err.Description = AC_tmp
                    Err.Raise(1)
                End If
                '更新銷售成本 金流獨立庫存 End
                '刪除 Lotnumber
                If Not fun_Del批號調整單(AdoConn1, "B", TxtA01.Text, TxtC01.Text, AC_tmp) Then
                    Err.Description = AC_tmp
                    Err.Raise(1)
                End If
                sb.Length = 0
                Dim tmptmpIbBql102cInpack As Decimal = 0
                If Not fun_customerCardChange(AdoConn1, "TBB009", TxtA01.Text, ComboA02.SelectedValue, 1, False, tmptmpIbBql102cInpack, AC_tmp) Then
                    Err.Description = AC_tmp
                    Err.Raise(1)
                End If
                ' The TBB150 to TBB153 helpers are called with amount 0 and True to clear this
                ' document's entries; the later calls pass the real amounts and False. Only the
                ' TBB153 helper reports failure through AC_tmp.
                fun_AD_TBB150(AdoConn1, TxtA01.Text, TxtC01.Text, TxtC04.Text, "0", True)
                fun_ADEDDD_TBB151(AdoConn1, TxtA01.Text, TxtC01.Text, TxtC04.Text, "0", True)
                fun_AD_TBB152(AdoConn1, TxtA01.Text, TxtC01.Text, TxtC04.Text, "0", pub_TBB152_來源_銷售, True)
                If Not fun_ADEDDD_TBB153(AdoConn1, TxtA01.Text, TxtC01.Text, TxtC04.Text, "0", pub_TBB152_來源_銷售, True, AC_tmp) Then
                    Err.Description = AC_tmp
                    Err.Raise(1)
                End If

                '刪除點數檔
                If Not fun_cust_Points_addEdit(AdoConn1, "TBB009", TxtA01.Text, -1, AC_tmp) Then
                    Err.Description = AC_tmp
                    Err.Raise(1)
                End If
                '刪除傳票資料
                If Not fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_銷售, TxtA01.Text, AC_tmp) Then
                    Err.Description = AC_tmp
                    Err.Raise(1)
                End If
                '刪除零用金資料
                '請款單,零用金
                If AuotChcokSub Then '先強制更新資料
                    ' Runs only when ChackDataDelete set AuotChcokSub; the records handled by
                    ' fun_auto_請款單_刪除 and fun_auto_零用金_刪除 for this document are deleted before
                    ' rewriting.
                    If Not fun_auto_請款單_刪除(AdoConn1, TxtA01.Text, "", AC_tmp) Then
                        Err.Description = AC_tmp
                        Err.Raise(1)
                    End If
                    If Not fun_auto_零用金_刪除(AdoConn1, TxtA01.Text, "", AC_tmp) Then
                        Err.Description = AC_tmp
                        Err.Raise(1)
                    End If
                End If
                '寫入銷售單
                If myDataFlag = 1 Then '新增資料 start(1)
                    Dim XtbA002 As String = ""
                    ' NumberMY produces the next TBB009 number from the document date. With PuC701
                    ' set to A, a number already present in TBB009L is replaced by one generated
                    ' against TBB009L.
                    xTbA001 = NumberMY(AdoConn1, "TBB009", "A01", TxtC01.Text, False)
                    XtbA002 = xTbA001
                    '取得單號
                    If PuC701 = "A" Then
                        Dim sql33 As String = ""

                        sql33 = "select A01 from TBB009L where A01 =" & SqlInsert(XtbA002, False)

                        If Fun_GetData(AdoConn1, sql33, False).Trim <> "" Then
                            xTbA001 = NumberMY(AdoConn1, "TBB009L", "A01", TxtC01.Text, False)
                        End If

                    End If
                    TxtA01.Text = xTbA001

                    '2008-04-23 start
                    '先取出原值
                    Dim tmp1 As String = TxtC01.Text
                    ' The time is taken as HH:mm, for example 14:05. fun_Cast_交接班檢查 receives the
                    ' date and the time. Only the date left in tmp1 is copied back to TxtC01; the
                    ' time goes straight into the insert.
                    Dim tmp2 As String = Format(TimeOfDay, "HH:mm")
                    '檢查交接班
                    fun_Cast_交接班檢查(AdoConn1, ComboC43.SelectedValue & "", tmp1, tmp2)
                    TxtC01.Text = tmp1
                    '2008-04-23 end
                    '重新更新銷售單
                    str4 = " insert into TBB009 values ("
                    ' The insert lists values by position without column names, so their order and
                    ' count must match the TBB009 column layout exactly. The literal A in second
                    ' position and the literal zeros and empty strings fill columns this form does
                    ' not take from controls.
                    str4 = str4 & SqlInsert(xTbA001, False) & ","
                    str4 = str4 & SqlInsert("A", False) & ","
                    str4 = str4 & SqlInsert(TxtC01.Text, False) & ","
                    str4 = str4 & SqlInsert(tmp2, False) & ","
                    str4 = str4 & SqlInsert(TxtC03.Text, False) & ","
                    str4 = str4 & SqlInsert(TxtC04.Text, False) & ","
                    str4 = str4 & SqlInsert(ComboC05.SelectedValue, False) & ","
                    ' True is passed to SqlInsert for amounts and False for text throughout both
                    ' the insert and the update.
                    str4 = str4 & SqlInsert(0, True) & ","
                    str4 = str4 & SqlInsert(0, True) & ","
                    str4 = str4 & SqlInsert(TxtC12.Text, True) & ","
                    str4 = str4 & SqlInsert(TxtC13.Text, True) & ","
                    str4 = str4 & SqlInsert(0, True) & ","
                    str4 = str4 & SqlInsert(0, True) & ","
                    str4 = str4 & SqlInsert(strUserName, False) & ","
                    str4 = str4 & SqlInsert(TxtC24.Text, False) & ","
                    str4 = str4 & SqlInsert(TxtC25.Text, True) & ","
                    str4 = str4 & SqlInsert(TxtC26.Text, True) & ","
                    str4 = str4 & SqlInsert("", False) & ","
                    str4 = str4 & SqlInsert(0, True) & ","
                    str4 = str4 & SqlInsert(Txttax1.Text, True) & ","
                    str4 = str4 & SqlInsert(Txttax2.Text, True) & ","
                    str4 = str4 & SqlInsert("", False) & ","
                    str4 = str4 & SqlInsert("", False) & ","
                    str4 = str4 & SqlInsert(TxtC35.Text, True) & ","
                    str4 = str4 & SqlInsert(TxtC36.Text, True) & ","
                    str4 = str4 & SqlInsert(TxtC37.Text, True) & ","
                    str4 = str4 & SqlInsert("0", True) & ","
                    str4 = str4 & String.Format("{0},", SqlInsert(TxtC39.Text, False))
                    str4 = str4 & String.Format("{0},", SqlInsert(TxtC40.Text, False))
                    str4 = str4 & String.Format("{0},", SqlInsert("0", True))   'TxtC41.Text
                    str4 = str4 & String.Format("{0},", SqlInsert(TxtC42.Text, False))
                    str4 = str4 & String.Format("{0},", SqlInsert(ComboC43.SelectedValue & "", False))
                    str4 = str4 & String.Format("{0},", SqlInsert(TxtC44.Text, False))
                    str4 = str4 & String.Format("{0},", SqlInsert("", False))  'LabelC45.Text
                    str4 = str4 & String.Format("{0},", SqlInsert(LabelC46.Text, False))
                    str4 = str4 & String.Format("{0},", SqlInsert(TxtC47.Text, True))
                    str4 = str4 & String.Format("{0},", SqlInsert(txtC48.Text, True))
                    str4 = str4 & String.Format("{0},", SqlInsert(txtC49.Text, True))
                    str4 = str4 & String.Format("{0},", SqlInsert("", False))         'txtC50.Text
                    str4 = str4 & String.Format("{0},", SqlInsert(TxtC51.Text, True))
                    ' myExcel selects the value written to the print-status column: 2 when set, 0
                    ' otherwise.
                    If Not myExcel Then
                        str4 = str4 & String.Format("{0},", SqlInsert("0", True)) '檢查是否已列印出
                    Else
                        str4 = str4 & String.Format("{0},", SqlInsert("2", True)) '檢查是否已列印出
                    End If
                    str4 = str4 & String.Format("{0},", SqlInsert(TxtC53.Text, False))
                    str4 = str4 & String.Format("{0},", SqlInsert(Comboc54.SelectedValue & "", False))
                    str4 = str4 & String.Format("{0},", SqlInsert(txtC55.Text, True))
                    str4 = str4 & String.Format("{0},", SqlInsert("", False))
                    str4 = str4 & String.Format("{0},", SqlInsert("", False))
                    str4 = str4 & String.Format("{0},", SqlInsert("", False))
                    str4 = str4 & String.Format("{0},", SqlInsert("", False))
                    str4 = str4 & String.Format("{0},", SqlInsert("0", True))
                    str4 = str4 & String.Format("{0},", SqlInsert("0", True))
                    ' Tracking days are stored only for after-sales option A; any other option
                    ' writes 0, and the update branch does the same.
                    If Comboc54.SelectedValue = "A" Then
                        str4 = str4 & String.Format("{0},", SqlInsert(TxtC62.Text, True))
                    Else
                        str4 = str4 & String.Format("{0},", SqlInsert("0", True))
                    End If
                    ' From here on, each value carries its own leading comma, because txtC63 was
                    ' appended without a trailing one.
                    str4 = str4 & String.Format("{0}", SqlInsert(txtC63.Text, True))  'txtC63
                    '再增
                    str4 = str4 & String.Format(",{0}", SqlInsert("", False))           'txtC64
                    str4 = str4 & String.Format(",{0}", SqlInsert("", False))           'txtC65
                    str4 = str4 & String.Format(",{0}", SqlInsert("", False))           'txtC66
                    str4 = str4 & String.Format(",{0}", SqlInsert("", False))           'txtC67
                    str4 = str4 & String.Format(",{0}", SqlInsert("", False))           'txtC68
                    str4 = str4 & String.Format(",{0}", SqlInsert("", False))           'txtC69
                    str4 = str4 & String.Format(",{0}", SqlInsert(txtC70.Text, True))           'txtC70 抵扣積點
                    str4 = str4 & String.Format(",{0}", SqlInsert("0", True))
                    str4 = str4 & String.Format(",{0}", SqlInsert("0", True))
                    str4 = str4 & String.Format(",{0}", SqlInsert("0", True))
                    str4 = str4 & String.Format(",{0}", SqlInsert("0", True))
                    str4 = str4 & String.Format(",{0}", SqlInsert("0", True))
                    str4 = str4 & String.Format(",{0}", SqlInsert("0", True))
                    str4 = str4 & String.Format(",{0}", SqlInsert("", False))
                    str4 = str4 & String.Format(",{0}", SqlInsert("", False))
                    str4 = str4 & String.Format(",{0}", SqlInsert("", False))
                    str4 = str4 & String.Format(",{0}", SqlInsert("", False))
                    str4 = str4 & ")"
                    ' The insert runs on objCmd, so it is part of the open transaction.
                    AdoConn1.objCmd.CommandText = str4
                    AdoConn1.objCmd.ExecuteNonQuery()
                End If  '新增資料 end(1)
                ' An edit updates the header by A01 and A02. P_logCH keeps the full SQL text so
                ' the log written under PuC41 can record it.
                If myDataFlag = 2 Then
                    editMode = "E"
                    str4 = " Update TBB009 set C03=" & SqlInsert(TxtC03.Text, False) & ","
                    str4 = str4 & "A02=" & SqlInsert(ComboA02.SelectedValue, False) & ","
                    str4 = str4 & "C01=" & SqlInsert(TxtC01.Text, False) & ","
                    str4 = str4 & "C04=" & SqlInsert(TxtC04.Text, False) & ","
                    str4 = str4 & "C05=" & SqlInsert(ComboC05.SelectedValue, False) & ","
                    str4 = str4 & "C12=" & SqlInsert(TxtC12.Text, True) & ","
                    str4 = str4 & "C13=" & SqlInsert(TxtC13.Text, True) & ","
                    str4 = str4 & "C23=" & SqlInsert(strUserName, False) & ","
                    str4 = str4 & "C24=" & SqlInsert(TxtC24.Text, False) & ","
                    str4 = str4 & "C25=" & SqlInsert(TxtC25.Text, True) & ","
                    str4 = str4 & "C26=" & SqlInsert(TxtC26.Text, True) & ","
                    str4 = str4 & "C31=" & SqlInsert(Txttax1.Text, True) & ","
                    str4 = str4 & "C32=" & SqlInsert(Txttax2.Text, True) & ","
                    str4 = str4 & "C35=" & SqlInsert(TxtC35.Text, True) & ","
                    str4 = str4 & String.Format("C36={0},", SqlInsert(TxtC36.Text, True))
                    str4 = str4 & String.Format("C37={0},", SqlInsert(TxtC37.Text, True))
                    str4 = str4 & String.Format("C39={0},", SqlInsert(TxtC39.Text, False))
                    str4 = str4 & String.Format("C40={0},", SqlInsert(TxtC40.Text, False))
                    str4 = str4 & String.Format("C42={0},", SqlInsert(TxtC42.Text, False))
                    str4 = str4 & String.Format("C43={0},", SqlInsert(ComboC43.SelectedValue & "", False))
                    str4 = str4 & String.Format("C46={0},", SqlInsert(LabelC46.Text, False))
                    str4 = str4 & String.Format("C47={0},", SqlInsert(TxtC47.Text, True))
                    str4 = str4 & String.Format("C48={0},", SqlInsert(txtC48.Text, True))
                    str4 = str4 & String.Format("C49={0},", SqlInsert(txtC49.Text, True))
                    str4 = str4 & String.Format("C51={0},", SqlInsert(TxtC51.Text, True))
                    str4 = str4 & String.Format("C53={0},", SqlInsert(TxtC53.Text, False))
                    str4 = str4 & String.Format("C54={0},", SqlInsert(Comboc54.SelectedValue & "", False))
                    str4 = str4 & String.Format("C55={0},", SqlInsert(txtC55.Text, True))
                    str4 = str4 & String.Format("C60={0},", SqlInsert("0", True))
                    str4 = str4 & String.Format("C61={0},", SqlInsert("0", True))
                    If Comboc54.SelectedValue = "A" Then
                        str4 = str4 & String.Format("C62={0},", SqlInsert(TxtC62.Text, True))
                    Else
                        str4 = str4 & String.Format("C62={0},", SqlInsert("0", True))
                    End If
                    str4 = str4 & String.Format("C63={0},", SqlInsert(txtC63.Text, True))
                    ' C65 is cleared on every edit. Columns missing from this list, C44 among
                    ' them, keep their stored values.
                    str4 = str4 & String.Format("C65={0},", SqlInsert("", False))
                    str4 = str4 & String.Format("C70={0}", SqlInsert(txtC70.Text, True))
                    str4 = str4 & " Where A01=" & SqlInsert(TxtA01.Text, False) & " and A02=" & SqlInsert(ComboA02.SelectedValue, False)
                    AdoConn1.objCmd.CommandText = str4
                    AdoConn1.objCmd.ExecuteNonQuery()
                    P_logCH = str4
                End If  '修改資料 end
                Dim mdyss = Date.Now
                ' DtillUpdate writes the detail rows after the header exists; chgstrB4 is passed
                ' along, and any failure text comes back in AC_tmp.
                If Not DtillUpdate(AdoConn1, chgstrB4, AC_tmp) Then
                    Err.Description = AC_tmp
                    Err.Raise(1)
                End If
                'insert, delete, update
                Dim mdyss9 = Date.Now

                ' The discount fee rows are handled after the detail write, on the same connection
                ' and transaction.
                If Not pri_總額折扣_費用檔異動(AdoConn1, AC_tmp) Then
                    Err.Description = AC_tmp
                    Err.Raise(1)
                End If
                '更新顧客帳戶與存入.
                '因為是修改且之前有輸入顧客所以先加值..
                If Trim(TxtC04.Text) <> "" Then
                    Call CardCustorAdd(AdoConn1, True, TxtA01.Text, ComboA02.SelectedValue)
                    Call CardCustorDays(AdoConn1, True, TxtA01.Text, ComboA02.SelectedValue)
                    Call CardCustorEDIT(AdoConn1, True, TxtA01.Text, ComboA02.SelectedValue)
                    Call CardCustorEditMaxDay(AdoConn1, True, TxtA01.Text, ComboA02.SelectedValue)
                    If Not fun_customerConsumption(AdoConn1, "TBB009", TxtA01.Text, ComboA02.SelectedValue, _
                            1, AC_tmp) Then
                        Err.Description = AC_tmp
                        Err.Raise(1)
                    End If
                End If

                '更新顧客客戶營業額 銷售
                Pub_CustomerTypeEdit(AdoConn1, TxtC04.Text, "TBB009", "")
                If (ckPay10.Trim.ToLower <> TxtC04.Text.Trim.ToLower) AndAlso (ckPay10.Trim <> "") Then
                    Pub_CustomerTypeEdit(AdoConn1, ckPay10, "TBB009", "")
                End If
                ' The entries are reapplied with the real amounts: spending bonus txtC49 to
                ' TBB150, stored-value deduction TxtC25 to TBB151, points earned txtC55 to TBB152
                ' and points deducted txtC70 to TBB153.
                fun_AD_TBB150(AdoConn1, TxtA01.Text, TxtC01.Text, TxtC04.Text, txtC49.Text, False)
                fun_ADEDDD_TBB151(AdoConn1, TxtA01.Text, TxtC01.Text, TxtC04.Text, TxtC25.Text, False)
                fun_AD_TBB152(AdoConn1, TxtA01.Text, TxtC01.Text, TxtC04.Text, txtC55.Text, pub_TBB152_來源_銷售, False)
                If Not fun_ADEDDD_TBB153(AdoConn1, TxtA01.Text, TxtC01.Text, TxtC04.Text, txtC70.Text, pub_TBB152_來源_銷售, False, AC_tmp) Then
                    Err.Description = AC_tmp
                    Err.Raise(1)
                End If
                'add points
                If Not fun_cust_Points_addEdit(AdoConn1, "TBB009", TxtA01.Text, 1, AC_tmp) Then
                    Err.Description = AC_tmp
                    Err.Raise(1)
                End If

                ' A sale from a location other than dx_house calls fun_SalesToAllocation, but only
                ' for a new document; edits do not repeat it.
                If Trim(ComboC43.SelectedValue) <> Trim(dx_house) Then
                    If myDataFlag = 1 Then '新增單身資料時才作據點間調撥
                        Dim tmp1 As String = ""
                        Dim str5 As String = ""
                        If Not fun_SalesToAllocation(AdoConn1, TxtA01.Text, dx_house, str5, tmp1) Then
                            Err.Description = "調撥異常，銷單無法執行" & vbCrLf2 & tmp1
                            Err.Raise(1)
                        End If
                    End If
                End If
                '=============================================================================
                'call 批號銷售單調整單.
                '進行判斷如果為換貨時.則調整單會作調整动做.不進行批號調整單.
                '判斷C50.
                str4 = " select C50 from TBB009 "
                str4 = str4 & String.Format(" where A01={0}", SqlInsert(TxtA01.Text, False))
                ' C50 is read back from the stored header. fun_批號_銷售單_調整單 runs only when it is
                ' empty, so documents with C50 set skip the lot adjustment.
                If AdoConn1.GetData(AdoConn1, str4, False).Trim = "" Then
                    If Not fun_批號_銷售單_調整單(AdoConn1, TxtA01.Text, TxtC01.Text, "", AC_tmp) Then Err.Description = AC_tmp : Err.Raise(1)
                End If

                'call 扣打印單數
                Dim SubStrX9 As String = ""
                ' With PuC24 set to B, CkStack checks the document, and a non-empty SubStrX9
                ' aborts the save. SubStrX9 is reused later as the error buffer of
                ' PRO_MONEY1_營業收入.
                If (PuC24 = "B") Then
                    If CkStack(AdoConn1, "TBB009", TxtA01.Text.Trim, SubStrX9, False, "出貨據點:") Then
                        If SubStrX9 <> "" Then
                            Err.Description = SubStrX9
                            Err.Raise(1)
                        End If
                    End If
                End If
                '20140110
                Call CostAvg1(AdoConn1, "TBB009", TxtA01.Text.Trim, "5", editMode, False)
                '==================================================
                '第一次計算毛利時寫入這個欄位
                If Not fun_up_Sales_cost(TxtA01.Text, TxtC01.Text, AC_tmp) Then Err.Description = AC_tmp : Err.Raise(1)

                If Not fun_平台費用(AdoConn1, AC_tmp, TxtA01.Text) Then Err.Description = AC_tmp : Err.Raise(1)
                '售價與員工檢查
                msg = ""
                ' When fun_售價_員工價_chack fails, PuC879 D or E shows the listed lines and asks for
                ' confirmation: D uses the employee-price wording and E the average-cost wording.
                ' Any other setting rejects the save with the helper's message.
                If Not fun_售價_員工價_chack(AdoConn1, TxtA01.Text, "TBB009", msg) Then
                    Select Case PuC879
                        Case "D", "E"
                            Dim sb_1 As New StringBuilder
                            sb_1.Append(msg)
                            fun_sbTxtopen(fw("以下資料請查看!!"), sb_1)

                            If PuC879 = "A" Or PuC879 = "D" Then
                                msg = "有單位售價低於,員工價請查看後!!"
                            Else
                                msg = "有單位售價低於,平均成本請查看後!!"
                            End If

                            msg = msg & vbCrLf & "確定繼續交易!!"
                            Dim XI As Boolean = False
                            Dim fomt As New frmMessage6
                            fomt.gHelp("", msg, XI)
                            ' The save goes on only when XI is True after the dialog; otherwise it
                            ' is cancelled and rolled back.
                            If XI = False Then Err.Description = "取消交易" : Err.Raise(1)
                        Case Else
                            Err.Description = msg
                            Err.Raise(1)
                    End Select
                End If
                ' After-sales option B uses fun_售後服務異動2. Any other option uses fun_售後服務異動1 with
                ' the tracking days as text for A, for example 7 from an entry of 7.0, and an
                ' empty string otherwise.
                If Comboc54.SelectedValue = "B" Then
                    If Not fun_售後服務異動2(AdoConn1, TxtA01.Text, AC_tmp, "") Then
                        Err.Description = AC_tmp
                        Err.Raise(1)
                    End If
                Else
                    Dim mstrx As String = ""
                    If Comboc54.SelectedValue = "A" Then
                        mstrx = CStr(CDBL_X(TxtC62.Text))
                    Else
                        mstrx = ""
                    End If
                    If Not fun_售後服務異動1(AdoConn1, TxtA01.Text, AC_tmp, mstrx) Then
                        Err.Description = AC_tmp
                        Err.Raise(1)
                    End If

                End If

                str3 = ""
                '寫入傳票厙.
                Dim XB As Boolean = False
                ' XB decides whether a cash receipt is booked. A visible, checked CheckBoxPAY1
                ' sets it directly; otherwise any mydtAR row with C01 above 0 and C02 equal to Y
                ' sets it. For example, rows (300, N) and (500, Y) give True, while a single row
                ' (0, Y) gives False.
                If CheckBoxPAY1.Visible = True Then
                    If CheckBoxPAY1.Checked Then XB = True
                End If
                If XB = False Then 'Else 表示有入帳.
                    For rs As Integer = 0 To mydtAR.Rows.Count - 1
                        If CDBL_X(mydtAR.Rows(rs)("C01")) > 0 Then
                            If mydtAR.Rows(rs)("C02") = "Y" Then
                                XB = True
                                Exit For
                            End If
                        End If
                    Next
                End If

                '2010 新增傳票檔 TBENT 20130227 Add
                Dim tx_001x As String = ""
                ' The revenue voucher is added on every save, whatever the value of XB.
                If Not fun_傳票_營業收入_Add(AdoConn1, TxtA01.Text, tx_001x, AC_tmp) Then Err.Description = AC_tmp : Err.Raise(1)


                '支付貨運行 C51
                '2009.09.21 新增支付貨運行寫入傳票主檔顆寫入一筆.分錄2 30100204
                '傳票分錄
                If CDBL_X(TxtC51.Text) <> 0 Then
                    If Not fun_支付貨運行_銷售(AdoConn1, TxtA01.Text, AC_tmp) Then Err.Description = AC_tmp : Err.Raise(1)
                End If



                '現金收款.
                If XB = True Then
                    ' PRO_MONEY1_營業收入 books the receipt for the total and fills str3, which
                    ' fun_傳票_收款_Add then uses for the location's receipt voucher.
                    If Not PRO_MONEY1_營業收入(AdoConn1, TxtA01.Text.Trim, str3, TxtC01.Text, TxtC37.Text, fw("銷售單據﹕") & TxtA01.Text.Trim & _
                           fw(" 現金收款﹕"), SubStrX9) Then '現金收款
                        Err.Description = SubStrX9
                        Err.Raise(1)
                    End If
                    Dim msg1 As String = ""
                    If Not fun_傳票_收款_Add(AdoConn1, str3, ComboC43.SelectedValue & "", msg1, AC_tmp) Then Err.Description = AC_tmp : Err.Raise(1)
                End If

                '整批銷售單
                If PuC41 = "Y" Then
                    ' With PuC41 set to Y, a log entry is written: A| for new documents, and E|
                    ' with the editor flag, pub_od and P_logCH for edits. Qx1 is the absolute day
                    ' difference between the document date and today; above 2 the text notes it,
                    ' so 5 days gives Qx1 = 5 and a note of 4 days.
                    Dim Msg_99 As String = "", Qx1 As Integer = 0
                    Qx1 = Math.Abs(DateDiff(DateInterval.Day, Convert.ToDateTime(TxtC01.Text), Date.Today))
                    If Qx1 > 2 Then
                        Msg_99 = fw(" 入帳日:") & TxtC01.Text
                        Msg_99 = Msg_99 & fw(" 距今超過") & (Qx1 - 1).ToString & fw("日")
                    Else
                        Msg_99 = ""
                    End If
                    Dim lCFun_O1 As String = ""
                    If myDataFlag = 1 Then
                        If Msg_99 <> "" Then
                            lCFun_O1 = "A|" & TxtC04L.Text.Trim & fw(" 金額:") & FormatRound(TxtC15.Text.Trim, False, False) & Msg_99
                            If funLog("5", TxtA01.Text, 0, 0, lCFun_O1, CStr(ComboC43.SelectedValue), "", "", "", Nothing, "") Then
                                '失敗無寫資料
                            End If
                        Else
                            lCFun_O1 = "A|" & TxtC04L.Text.Trim & fw(" 金額:") & FormatRound(TxtC15.Text.Trim, False, False)
                            If funLog("5", TxtA01.Text, 0, 0, lCFun_O1, CStr(ComboC43.SelectedValue), "", "", "", Nothing, "") Then
                                '失敗無寫資料
                            End If
                        End If
                    Else
                        Dim IP_string As String = ""
                        get_EditFlag(IP_string)
                        lCFun_O1 = "E|" & TxtC04L.Text.Trim & fw(" 金額:") & FormatRound(TxtC15.Text.Trim, False, False) & Msg_99
                        funLog("5", TxtA01.Text, 0, 0, lCFun_O1, CStr(ComboC43.SelectedValue), pub_od, IP_string, P_logCH, Nothing, "")
                    End If
                End If
                '自動列印折價券
                If PuC752 = "A" Then
                    Dim sx_gift As String = ""
                    Dim strPRNtick As String = ""
                    Dim tickDt As New DataTable
                    Dim msgTICK As Boolean = False
                    Dim Tdt_TICK As Boolean = False
                    ' msgTICK1 is the sum of TxtC10 and TxtC11 as text, and it is handed to both
                    ' coupon helpers.
                    Dim msgTICK1 As String = Convert.ToString(CDbl(TxtC10.Text) + CDbl(TxtC11.Text))
                    If fun_CouponInAllPrn(AdoConn1, tickDt, TxtA01.Text, TxtC01.Text, msgTICK1) Then
                        ' Each returned coupon adds its aRMsg plus a separator to strPRNtick. A
                        ' coupon is printed only when aRNumeric is non-empty, le結帳開立 is Y and
                        ' le已列印 is not Y.
                        For i9 As Integer = 0 To tickDt.Rows.Count - 1
                            sx_gift = tickDt(i9)("aRNumeric")
                            strPRNtick = strPRNtick & tickDt(i9)("aRMsg") & "、"

                            If tickDt(i9)("le結帳開立") = "Y" Then
                                msgTICK = True
                            Else
                                msgTICK = False
                            End If

                            If tickDt(i9)("le已列印") = "Y" Then
                                Tdt_TICK = True
                            Else
                                Tdt_TICK = False
                            End If
                            If sx_gift.Trim <> "" Then
                                If msgTICK = True And Tdt_TICK = False Then
                                    Try
                                        Dim PRN_tick As New frmCostFeedbackPrn
                                        PRN_tick.Owner = Me
                                        PRN_tick.gHelp(sx_gift, False)
                                        '2010/07/29 回寫TBB112 C05='Y'
                                        str4 = "Update TBB112 Set C05='Y'"
                                        str4 = str4 & String.Format(" where A01={0}", SqlInsert(sx_gift, False))
                                        str4 = str4 & String.Format(" and A02={0}", SqlInsert(TxtA01.Text, False))
                                        AdoConn1.objCmd.CommandText = str4
                                        AdoConn1.objCmd.ExecuteNonQuery()
                                        PRN_tick.Close()
                                        PRN_tick.Dispose()
                                    Catch ex8 As Exception
                                        Err.Description = Err.Description
                                        Err.Raise(1)
                                    End Try
                                End If
                            End If
                        Next
                        ' The trailing separator is cut off: two coupons X and Y build X、Y、, and
                        ' the label shows X、Y. TimerTICK is set to 5000 ms while the label is
                        ' visible.
                        If strPRNtick.Replace("、", "") <> "" Then
                            strPRNtick = Microsoft.VisualBasic.Left(strPRNtick, Len(strPRNtick) - 1)
                            LabelTICK.Text = fw("贈送折價券，") & strPRNtick & ""
                            LabelTICK.Visible = True
                            TimerTICK.Interval = 5000
                            TimerTICK.Enabled = True
                        End If
                    End If
                    ' Clear drops the rows and Reset drops the schema, leaving tickDt empty before
                    ' fun_CoupTBB009UpDate runs for the document.
                    tickDt.Clear()
                    tickDt.Reset()
                    If Not fun_CoupTBB009UpDate(AdoConn1, TxtA01.Text, TxtC53.Text, TxtC01.Text, msgTICK1, mydt2, mydt3, AC_tmp) Then
                        Err.Description = AC_tmp
                        Err.Raise(1)
                    End If
                End If
                Call Pub_Free_Sellp(AdoConn1)
                '2016/12/19 將平台支付銀行信用卡刷卡功能加入現有硬體設備相同功能，多一個付款方式改為支付銀行
                If myDataFlag = 1 Then
                    Dim ccard_price As String = "0"
                    ' ccard_price is the total when LabelC46 is 00002. When it is 00000, the price
                    ' is C01 of the first mydtAR row whose A03 is 00002: rows 00001 at 300 and
                    ' 00002 at 700 give 700. Any other value leaves 0 and skips the terminal.
                    If LabelC46.Text = "00002" Or LabelC46.Text = "00000" Then
                        If LabelC46.Text = "00000" Then
                            For k As Integer = 0 To mydtAR.Rows.Count - 1
                                If mydtAR.Rows(k)("A03") = "00002" Then
                                    ccard_price = mydtAR.Rows(k)("C01").ToString
                                    Exit For
                                End If
                            Next
                        Else
                            ccard_price = TxtC37.Text
                        End If
                    End If
                    ' The terminal runs when the amount is positive and PuC263 is A. PuC305 is the
                    ' port passed to each EDC constructor, and it must be set.
                    If (CDBL_X(ccard_price) > 0) AndAlso (PuC263 = "A") Then
                        If PuC305.Trim = "" Then
                            Err.Description = "未設定信用卡機接孔，無法結帳" & vbCrLf2 & "請至【設定】【列印、硬體設備】【硬體設備】設定信用卡機接孔，" & vbCrLf2 & "或將信用卡機設為不使用。"
                            Err.Raise(1)
                        End If
                        ' PuC314 "B" selects AlvoRa. Otherwise PuC315 "A" selects EPayEDC, and
                        ' anything else selects ZalveTo.
                        If PuC314 = "B" Then
                            Dim EDC As New AlvoRa.EDC(PuC305)
                            Try
                                ' The installment picker appears on this branch and on the ZalveTo
                                ' branch when PuC315 is B and PuC322 is A. A result that splits
                                ' into exactly two parts on |_|, such as 6|_|6期, sets ctype1_count
                                ' to its first part. ctype1_count is form state, so without such a
                                ' result it keeps its earlier value.
                                If (PuC315 = "B") And (PuC322 = "A") Then
                                    Dim tmp3 As String = "", sql3 As String = _
                                        " select '1','不分期' from TBA001 union all " & _
                                        "select '3','3期' from TBA001  union all " & _
                                        "select '6','6期' from TBA001 union all " & _
                                        "select '12','12期' from TBA001 union all " & _
                                        "select '24','24期' from TBA001"
                                    Dim fromx As New frmPosEmp
                                    If fromx.gHelp(tmp3, sql3, "信用卡分期 快速選取", False) Then
                                        If tmp3.Trim <> "" Then
                                            Dim ary_test5 As String() = Split(tmp3, "|_|")
                                            If ary_test5.Length = 2 Then
                                                ctype1_count = ary_test5(0)
                                            End If
                                        End If
                                    End If
                                End If
                                LabelCCmsg.Text = fw("請操作刷卡機")
                                LabelCCmsg.Width = 200
                                LabelCCmsg.Height = 120
                                LabelCCmsg.BackColor = UnLockColor
                                ' The prompt is centred on the form: for a form 800 wide, Left is
                                ' 400 - 100 = 300. DoEvents lets the prompt paint, and TimerCCARD
                                ' is started before the terminal call.
                                LabelCCmsg.Left = (Me.Width / 2) - (LabelCCmsg.Width / 2)
                                LabelCCmsg.Top = (Me.Height / 2) - (LabelCCmsg.Height / 2)
                                LabelCCmsg.Visible = True
                                Application.DoEvents()
                                TimerCCARD.Enabled = True
                                ' A count of 1 sends a single-payment sale. Any other value is
                                ' converted with Convert.ToInt32 and sent as the installment
                                ' count; non-numeric text throws and lands in the Catch.
                                If ctype1_count = "1" Then
                                    EDC.銷售一段式連線(RoundS(CDBL_X(ccard_price), 0), AddressOf Callback)
                                Else
                                    EDC.分期銷售二段式連線(RoundS(CDBL_X(ccard_price), 0), AddressOf Callback, , , , , Convert.ToInt32(ctype1_count))
                                End If
                                ' ECRResponseCode is read after the terminal call; 0 means
                                ' success. The listed codes map to CCARD_ERR texts, and an unknown
                                ' code keeps the raw code in the text.
                                If ECRResponseCode = "0" Then
                                Else
                                    Select Case ECRResponseCode
                                        Case "1"
                                            CCARD_ERR = "拒絕刷卡，請重試"
                                        Case "2"
                                            CCARD_ERR = "無法刷卡，請查詢銀行"
                                        Case "3"
                                            CCARD_ERR = "無法刷卡，連線逾時"
                                        Case Else
                                            CCARD_ERR = "無法刷卡，ERRCODE:" & ECRResponseCode
                                    End Select
                                End If
                                LabelCCmsg.Visible = False
                                Application.DoEvents()

                            Catch ex As Exception
                                ' A caught exception whose description contains the given text
                                ' maps to code 4, and anything else to 5. Both are non-zero, so
                                ' the outcome check below raises CCARD_ERR and the save rolls
                                ' back.
                                If InStr(Err.Description, "必須指定有效的資訊") Then
                                    ECRResponseCode = "4"
                                    CCARD_ERR = "使用者未刷卡，取消交易。"
                                Else
                                    ECRResponseCode = "5"
                                    CCARD_ERR = "系統錯誤，取消交易。訊息: " & Err.Description
                                End If
                                LabelCCmsg.Visible = False
                                Application.DoEvents()
                            End Try
                            'call 國泰刷卡機介面
                        ElseIf PuC315 = "A" Then
                            Dim llapEDC As New EPayEDC.EDC(PuC305)
                            Try
                                LabelCCmsg.Text = fw("請操作刷卡機")
                                LabelCCmsg.Width = 200
                                LabelCCmsg.Height = 120
                                LabelCCmsg.BackColor = UnLockColor
                                LabelCCmsg.Left = (Me.Width / 2) - (LabelCCmsg.Width / 2)
                                LabelCCmsg.Top = (Me.Height / 2) - (LabelCCmsg.Height / 2)
                                LabelCCmsg.Visible = True
                                Application.DoEvents()
                                TimerCCARD.Enabled = True
                                llapEDC.銷售一段式連線(RoundS(CDBL_X(ccard_price), 0), AddressOf Callback)
                                ' This terminal's codes are accepted both zero-padded and plain;
                                ' for example, 0003 and 3 give the same message.
                                If ECRResponseCode = "0" Then
                                Else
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
                            Catch ex2 As Exception
                                ' This Catch leaves ECRResponseCode as it was, so the outcome
                                ' check below uses whatever code it already held.
                                CCARD_ERR = "系統錯誤，取消交易。" & strNewLine2 & "錯誤碼:" & ECRResponseCode & "訊息: " & Err.Description
                                LabelCCmsg.Visible = False
                                Application.DoEvents()
                            End Try
                            '兆豐銀行之sdk
                        Else
                            Dim EDC As New ZalveTo.EDC(PuC305)
                            Try
                                If (PuC315 = "B") And (PuC322 = "A") Then
                                    Dim tmp3 As String = "", sql3 As String = _
                                        " select '1','不分期' from TBA001 union all " & _
                                        "select '3','3期' from TBA001  union all " & _
                                        "select '6','6期' from TBA001 union all " & _
                                        "select '12','12期' from TBA001 union all " & _
                                        "select '24','24期' from TBA001"
                                    Dim fromx As New frmPosEmp
                                    If fromx.gHelp(tmp3, sql3, "信用卡分期 快速選取", False) Then
                                        If tmp3.Trim <> "" Then
                                            Dim ary_test5 As String() = Split(tmp3, "|_|")
                                            If ary_test5.Length = 2 Then
                                                ctype1_count = ary_test5(0)
                                            End If
                                        End If
                                    End If
                                End If
                                LabelCCmsg.Text = fw("請操作刷卡機")
                                LabelCCmsg.Width = 200
                                LabelCCmsg.Height = 120
                                LabelCCmsg.BackColor = UnLockColor
                                LabelCCmsg.Left = (Me.Width / 2) - (LabelCCmsg.Width / 2)
                                LabelCCmsg.Top = (Me.Height / 2) - (LabelCCmsg.Height / 2)
                                LabelCCmsg.Visible = True
                                Application.DoEvents()
                                TimerCCARD.Enabled = True
                                If ctype1_count = "1" Then
                                    EDC.銷售一段式連線(RoundS(CDBL_X(ccard_price), 0), AddressOf Callback)
                                Else
                                    ' The ZalveTo installment call takes the count before the
                                    ' callback. The AlvoRa branch instead uses a two-stage call
                                    ' with the count after optional arguments.
                                    EDC.分期銷售一段式連線(RoundS(CDBL_X(ccard_price), 0), Convert.ToInt32(ctype1_count), AddressOf Callback)
                                End If
                                If ECRResponseCode = "0" Then
                                Else
                                    Select Case ECRResponseCode
                                        Case "1"
                                            CCARD_ERR = "拒絕刷卡，請重試"
                                        Case "2"
                                            CCARD_ERR = "無法刷卡，請查詢銀行"
                                        Case "3"
                                            CCARD_ERR = "無法刷卡，連線逾時"
                                        Case "6"
                                            CCARD_ERR = "無法刷卡，使用者取消"
                                        Case "7"
                                            CCARD_ERR = "無法刷卡，資料長度錯誤"
                                        Case "11"
                                            CCARD_ERR = "無法刷卡，Fallback，請改刷卡"
                                        Case Else
                                            CCARD_ERR = "無法刷卡，ERRCODE:" & ECRResponseCode
                                    End Select
                                End If
                                LabelCCmsg.Visible = False
                                Application.DoEvents()
                            Catch ex As Exception
                                CCARD_ERR = "系統錯誤，取消交易。" & strNewLine2 & "錯誤碼:" & ECRResponseCode & "訊息: " & Err.Description
                                LabelCCmsg.Visible = False
                                Application.DoEvents()
                            End Try

                        End If
                        ' On code 0, CCARD_STR is stored in TxtC44. Any other code raises
                        ' CCARD_ERR, or a generic retry text when CCARD_ERR is empty, and an empty
                        ' code raises the generic text. CLS_CCARD runs on each of these paths
                        ' before any raise.
                        If ECRResponseCode <> "" Then
                            If ECRResponseCode = "0" Then
                                TxtC44.Text = CCARD_STR
                                CLS_CCARD()
                            Else
                                TxtC44.Text = ""
                                If CCARD_ERR <> "" Then
                                    Err.Description = CCARD_ERR
                                    CLS_CCARD()
                                    Err.Raise(1)
                                Else
                                    Err.Description = fw("刷卡失敗，請再刷一次") & strNewLine & "ERRCODE:" & ECRResponseCode
                                    CLS_CCARD()
                                    Err.Raise(1)
                                End If
                            End If
                        Else
                            TxtC44.Text = ""
                            Err.Description = fw("刷卡失敗，請再刷一次")
                            CLS_CCARD()
                            Err.Raise(1)
                        End If
                    End If
                    ' door_pay runs for every new document, whether or not a card was charged.
                    ' CKmsgB1 starts as True, and a False result aborts with errpay1.
                    Dim CKmsgB1 As Boolean = True
                    Dim errpay1 As String = ""
                    door_pay(CKmsgB1, errpay1)
                    If CKmsgB1 = False Then
                        Err.Description = errpay1
                        CLS_CCARD()
                        Err.Raise(1)
                    End If
                    ' C44 is written again here because the insert ran before the terminal
                    ' returned its data.
                    str4 = "update TBB009 set C44 =" & SqlInsert(TxtC44.Text, False) & " Where A01=" & SqlInsert(TxtA01.Text, False)
                    AdoConn1.objCmd.CommandText = str4
                    AdoConn1.objCmd.ExecuteNonQuery()
                End If
                ' The commit is reached only after every step above succeeded; SavePicBox runs
                ' only after a successful commit.
                AdoConn1.objCmd.Transaction.Commit()
                SavePicBox()
            Catch ex As Exception
                ' Any failure inside the transaction rolls back every write, then is raised again
                ' with its description so the outer Catch shows it.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            Finally
                leDBBiCo_dg2_Scroll = True
                leDaBiCo_dg2 = True
            End Try
            Dim mdtt2 As DateTime = DateTime.Now
            Dim mdtt3 As DateTime = DateTime.Now
            ' The list is reloaded. For a new document, fun_FormSQL_formLoad rebuilds the query so
            ' the new number appears, while an edit reuses mycnStr. myDataFlag goes back to 0
            ' before the fill, which ends the edit state.
            mydt1.Clear()
            If myDataFlag <> 2 Then '20070222 資料異動後可立即查詢到.
                mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            End If
            myDataFlag = 0
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            ' The binding then moves to the saved row found by A01 and A02 through Rows.Find,
            ' which needs a primary key on those columns in mydt1.
            myRS.ResetBindings(False)
            '當點的位置為目前所顯示的資料時則不call click事件.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text, ComboA02.SelectedValue}))
            ' The selected clerk is saved to the ini file and to pubPreEmp only when it changed.
            ' ComboC05 is then refilled for the current location.
            If ComboC05.SelectedValue IsNot Nothing Then
                If pubPreEmp.Trim <> ComboC05.SelectedValue.ToString.Trim() Then
                    ini_rw("fang", "sPreEmp", ComboC05.SelectedValue.ToString.Trim(), True, True)
                    pubPreEmp = ComboC05.SelectedValue.ToString.Trim()
                End If
            End If
            ComboLists(ComboC05, funEmpSql("A", ComboC43, True, "", 0), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            subShowData(True, False)
            Locks()
            SetButtons2(True, True, False, False)
            Dim mdt1 = Date.Now
        Catch ex As Exception
            ' Every raised error ends up here. For myDataFlag 1 or 9, the description is also
            ' appended to err_msg1 after the remark text and counted in err_count1.
            ShowMsg(Me, ex, Err, "", False)
            If myDataFlag = 1 Or myDataFlag = 9 Then err_msg1 = err_msg1 & TxtC03.Text & _
                Err.Description & strNewLine2 & strNewLine : err_count1 = err_count1 + 1
            ' When open_cus is set, the customer form opens on the code in TxtC04 and focus
            ' returns to that field.
            If open_cus Then
                Dim fom As New frmCusomer
                fom.Owner = Me
                fom.gHelp("select A01 from TBA037 where A01=" & SqlInsert(TxtC04.Text, False) & "", "")
                TxtC04.Focus()
            End If
        Finally
            ' Runs whether or not the save succeeded: the flag is set, the busy state is cleared,
            ' and the customer display shows the closing messages padded with spaces on both
            ' sides.
            PrileByDailySaleOK = True
            sub_FormLoadMose(False)
            dtTMP2.Dispose()
            lcd1 = Space(9) + fw("( 結帳完成 )") + Space(9)
            lcd2 = Space(8) + fw("歡迎您再度光臨") + Space(8)
            show_lcd()
        End Try
    End Sub


End Class
