' Validates the current point-of-sale order, then saves it as one sales document inside a single
' database transaction, with a card-terminal charge just before the commit. Validation reads the
' grid tables mydt2 and mydt3, the payment table mydtAR and many form text boxes. Each failed
' check calls Err.Raise, which becomes an exception caught by the outer Catch. Once validated, the
' method opens a transaction, inserts the TBB009 header row and runs a fixed chain of helpers in
' order: detail rows, customer accounts, points, allocation, costs, vouchers, coupons and the card
' charge. All of these share AdoConn1.objCmd and its transaction. Any failure rolls everything
' back and shows a message prefixed with the progress code s1; success sets the ByRef flag re1 to
' True.
Imports DorroVia.EZTDBClass
Imports System.Text
Imports EZTSlogic
Partial Public Class frmDailySalePOSEZ
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' re1 is the only result: it is False when there is nothing to save or any step fails, and
    ''' True only after the commit and the clearing of mydt2 and mydt3 at the end.
    ''' </summary>
    Private Sub salein(ByRef re1 As Boolean)
        Dim blCash As Boolean
        ' s1 is a progress marker that is reassigned before each stage. The outer Catch puts it in
        ' front of the error text, so the user's message shows which stage failed; "201" covers
        ' the first validation block.
        Dim s1 As String = "201"
        ' Runs before any total is read, so every check below sees whatever values SamMoney leaves
        ' in the form's text boxes.
        SamMoney(False, False, True, True)
        lblItem.Text = ""
        ' First empty-order exit: both tables have no rows and TxtC26 is zero. re1 becomes False
        ' with no message, and the form has not been disabled yet.
        If mydt3.Rows.Count <= 0 And mydt2.Rows.Count <= 0 And CDBL_X(TxtC26.Text) = 0 Then
            re1 = False
            Exit Sub
        End If
        ' Second empty-order exit: both tables have rows, but the C01 of row 0 is blank in each
        ' and TxtC26 is zero. Only the first row of each table is inspected.
        If mydt3.Rows.Count > 0 And mydt2.Rows.Count > 0 AndAlso (Fun_App10.Trim(mydt3.Rows(0)!C01 & "") = "" And Fun_App10.Trim(mydt2.Rows(0)!C01 & "") = "" And CDBL_X(TxtC26.Text) = 0) Then
            re1 = False
            Exit Sub
        End If

        Dim mystr As String = ""
        Dim mystr1 As String
        Dim tbbstring As String
        Dim tbcstring As String = ""
        Dim pcount As String = ""
        Dim sb As New StringBuilder
        Dim sw As String = ""
        Dim dt2 As New DataTable
        ' The form stays disabled until the Finally block re-enables it and refocuses TxtIn, so
        ' every exit after this line restores the UI, including error exits.
        Me.Enabled = False
        Try

            ' Placeholder shown until the real document number is assigned inside the transaction
            ' further down.
            TxtA01.Text = "自動編號"
            ' Ends any in-progress cell edit in both grids before their tables are read, so a
            ' value still being typed is included.
            DataGridView1.EndEdit()
            DataGridView2.EndEdit()
            ' The checks that raise at once here skip the accumulated-message path used further
            ' down and go straight to the outer Catch with s1 still "201".
            If TxtC35.Text > 0 Then
                mystr = "總額折扣必須為負數"
                Err.Description = mystr
                Err.Raise(1)
            End If
            ' A nonzero TxtC12 sets CheckBoxPAY1 from Pub_PAY00002. That checkbox later decides
            ' blCash, which controls whether the cash-receipt entries are written.
            If CDBL_X(TxtC12.Text) <> 0 Then
                CheckBoxPAY1.Checked = Pub_PAY00002
            End If
            ' A nonzero TxtC12 must equal TxtC37 exactly. For example, 500 against 480 is
            ' rejected, while 0 skips the rule.
            If CDBL_X(TxtC12.Text) <> CDBL_X(TxtC37.Text) AndAlso CDBL_X(TxtC12.Text) <> 0 Then
                mystr = "信用卡結帳金額，必需相等於消費總額。"
                Err.Description = mystr
                Err.Raise(1)
            End If
            ' From here, problems are appended to mystr, each ending with strNewLine, and raised
            ' together further down, so the user sees every failing field at once. mystr is still
            ' empty here because each earlier check raises immediately.
            If IsNumeric(TxtC13.Text) AndAlso CDbl(TxtC13.Text) < 0 Then
                mystr = mystr & "錯誤!!應收帳款異常。" & strNewLine
            End If
            If IsNumeric(Txttax1.Text) AndAlso CDbl(Txttax1.Text) < 0 Then
                mystr = mystr & "錯誤!!未稅額金額必須大於 0 " & strNewLine
            End If
            If IsNumeric(Txttax2.Text) AndAlso CDbl(Txttax2.Text) < 0 Then
                mystr = mystr & "錯誤!!稅額金額必須大於 0 " & strNewLine
            End If
            If IsNumeric(TxtC36.Text) AndAlso CDbl(TxtC36.Text) < 0 Then
                mystr = mystr & "錯誤!!運費必須大於 0 " & strNewLine
            End If
            If IsNumeric(TxtC25.Text) AndAlso CDbl(TxtC25.Text) < 0 Then
                mystr = mystr & "錯誤!!儲值抵扣必須大於 0 " & strNewLine
            End If

            If IsNumeric(TxtC26.Text) AndAlso CDbl(TxtC26.Text) < 0 Then
                mystr = mystr & "錯誤!!儲值存入必須大於 0 " & strNewLine
            End If

            ' A non-numeric TxtC47 or txtC49 is replaced with "0" instead of being rejected, so
            ' later numeric checks and the insert see a number.
            If IsNumeric(TxtC47.Text) Then
                If CDbl(TxtC47.Text) < 0 Then
                    mystr = mystr & "錯誤!!儲值回饋必須大於 0 " & strNewLine
                End If
            Else
                TxtC47.Text = "0"
            End If
            If IsNumeric(txtC49.Text) Then
                If CDbl(txtC49.Text) < 0 Then
                    mystr = mystr & "錯誤!!消費回饋必須大於 0 " & strNewLine
                End If
            Else
                txtC49.Text = "0"
            End If

            ' A ticket-sale amount and a stored-value deduction cannot both be positive in one
            ' sale.
            If CDbl(TxtC14.Text) > 0 And CDbl(TxtC25.Text) > 0 Then
                mystr = mystr & "錯誤!!回數券販售，不可與儲值抵扣，共同使用。" & strNewLine
            End If
            Dim TBC源string As String
            TBC源string = ""
            Dim dt10 As New DataTable
            Dim dt11 As New DataTable
            Dim sr As String = ""
            ' Stage 202: if Ck_odr_stack returns True and fills dt10 with rows, frmItemList5 shows
            ' dt11. Any answer other than sr = "Y" adds a cancel message, which aborts the save at
            ' the combined raise below.
            s1 = "202"
            If Ck_odr_stack(AdoConn1, dx_house, mydt3, dt10, dt11, TBC源string, "1") Then
                If dt10.Rows.Count > 0 Then
                    Dim fr As New frmItemList5
                    fr.Owner = Me
                    fr.gHelp(dt11, sr)
                    If sr <> "Y" Then
                        mystr = mystr & "取消結帳" & strNewLine
                    End If
                End If
            End If
            ' The date is always taken from Cdays and overwrites whatever the box held, then
            ' validated like the other fields. Each Chack helper's text is appended to mystr, and
            ' any non-empty result aborts the save.
            TxtC01.Text = Cdays()
            mystr = mystr & ChackDay(TxtC01.Text, "日期", True)
            mystr = mystr & ChackData(txtC03.Text, "備註", 3000, False)
            mystr = mystr & ChackNumeric(TxtC25.Text, "儲值抵扣", 12, False)
            mystr = mystr & ChackNumeric(TxtC26.Text, "儲值存入", 12, False)
            mystr = mystr & ChackNumeric(TxtC47.Text, "儲值回饋", 9, False)
            mystr = mystr & ChackNumeric(txtC49.Text, "消費回饋", 9, False)
            mystr = mystr & ChackNumeric(TxtC35.Text, "折扣金額", 12, False)
            mystr = mystr & ChackNumeric(TxtC36.Text, "運費", 12, False)
            ' A PuWarehouse value that fails the check is not an error here; it is replaced with
            ' "10010" and the sale continues.
            If ChackData(PuWarehouse & "", "據點", 5, True) <> "" Then
                PuWarehouse = "10010"
            End If
            ' Raises every collected validation message in one exception.
            If mystr <> "" Then
                Err.Description = mystr
                Err.Raise(1)
            End If
            ' Point fields need a customer. With TxtC04 blank, any nonzero txtC63, txtC55 or
            ' txtC70 aborts. With a customer, only negative values abort, so positive points are
            ' allowed only when a customer is chosen.
            If Fun_App10.Trim(TxtC04.Text) = "" Then
                If CDBL_X(txtC63.Text) <> 0 Then
                    mystr = "抵扣積點，請先選擇顧客，才可抵扣積點"
                    Err.Description = mystr
                    Err.Raise(1)
                End If
                If CDBL_X(txtC55.Text) <> 0 Then
                    mystr = "獲得積點，請先選擇顧客，才可獲得積點"
                    Err.Description = mystr
                    Err.Raise(1)
                End If
                If CDBL_X(txtC70.Text) <> 0 Then
                    mystr = "抵扣積點，請先選擇顧客，才可抵扣積點"
                    Err.Description = mystr
                    Err.Raise(1)
                End If
            Else
                If CDBL_X(txtC63.Text) < 0 Then
                    mystr = "抵扣積點，不可輸入負數!!"
                    Err.Description = mystr
                    Err.Raise(1)
                End If
                If CDBL_X(txtC55.Text) < 0 Then
                    mystr = "獲得積點，不可輸入負數!!"
                    Err.Description = mystr
                    Err.Raise(1)
                End If
                If CDBL_X(txtC70.Text) < 0 Then
                    mystr = "抵扣積點，不可輸入負數!!"
                    Err.Description = mystr
                    Err.Raise(1)
                End If
            End If
            ' The points deduction cannot exceed the size of the total discount. For example,
            ' TxtC35 = -100 with txtC63 = 120 aborts, while txtC63 = 80 passes.
            If CDBL_X(txtC63.Text) > Math.Abs(CDBL_X(TxtC35.Text)) Then
                mystr = "資料計算發生異常!!請關閉畫面再重新開啟一次。"
                Err.Description = mystr
                Err.Raise(1)
            End If

            ' Only the first row of mydt_折扣費用 with SC09 = 'A' is compared: a matching SC02 exits
            ' the loop and a different one aborts. When no row has SC09 = 'A', the check is
            ' skipped.
            Dim my_r() = mydt_折扣費用.Select("SC09='A'")
            For Each r In my_r
                If CDBL_X(txtC63.Text) = CDBL_X(r("SC02")) Then
                    Exit For
                Else
                    Err.Description = "抵扣積點異常!!請重新點選一次【抵扣積點】" & vbCrLf2 & "在執行一次。"
                    Err.Raise(1)
                    Exit For
                End If
            Next

            ' Stage 203: whatever Pro_chackCash leaves in tbbstring is copied into TxtC24 and
            ' written into the header row. A False result aborts with the text it puts into mystr.
            tbbstring = ""
            s1 = "203"
            If Pro_chackCash(AdoConn1, TxtC04.Text, TxtC14.Text, tbbstring, TxtC25.Text,
                             TxtC26.Text, TxtC47.Text, txtC49.Text, mystr, False, False) = False Then
                Err.Description = mystr
                Err.Raise(1)
            End If


            TxtC24.Text = tbbstring
            ' txtC48 is forced to "1" when it is non-numeric, below 1 or above 100. For example,
            ' 150 becomes 1, not 100, and 0 becomes 1.
            If IsNumeric(txtC48.Text) Then
                If CDBL_X(txtC48.Text) < 1 Then
                    txtC48.Text = "1"
                End If
                If CDBL_X(txtC48.Text) > 100 Then
                    txtC48.Text = "1"
                End If
            Else
                txtC48.Text = "1"
            End If
            ' pcount is "A" only when myDataFlag is 1, otherwise "". It is passed to CostAvg1 in
            ' the cost stage.
            If myDataFlag = 1 Then
                pcount = "A"

            End If

            If CDBL_X(TxtReturn.Text) < 0 Then
                Err.Description = "找零不得為負數"
                Err.Raise(1)
            End If

            ' Derives the payment code in LabelC46. With cash, receivable and total all zero but
            ' TxtC25 = 50, the code becomes "00004". If the code is "00004" but TxtC37 is nonzero,
            ' it becomes "00003". Otherwise all three zero gives "00003". Any other combination
            ' keeps the existing code, and each reassignment clears CheckBoxPAY1.
            If CDBL_X(TxtC12.Text) = 0 And CDBL_X(TxtC13.Text) = 0 And CDBL_X(TxtC37.Text) = 0 _
                    And CDBL_X(TxtC25.Text) <> 0 Then
                LabelC46.Text = "00004"
                CheckBoxPAY1.Checked = False
            End If
            If LabelC46.Text = "00004" Then
                If CDBL_X(TxtC37.Text) <> 0 Then
                    LabelC46.Text = "00003"
                    CheckBoxPAY1.Checked = False
                End If
            Else
                If CDBL_X(TxtC12.Text) = 0 And CDBL_X(TxtC13.Text) = 0 And CDBL_X(TxtC37.Text) = 0 Then
                    LabelC46.Text = "00003"
                    CheckBoxPAY1.Checked = False
                End If
            End If
            s1 = "204"
            ' Stages 204 and 205 run before the transaction. If fun_PayARGridChack rejects mydtAR
            ' against the total, frmDailySaleRec is opened on mydtAR, and the save then continues
            ' without re-checking.
            Call prisub_Multiplepayment()
            s1 = "205"
            If fun_PayARGridChack(mydtAR, TxtC37.Text) = False Then
                Dim fr As New frmDailySaleRec
                fr.Owner = Me
                fr.gHelp(mydtAR, False, TxtC37.Text, True, "", True)

            End If

            mystr1 = ""
            s1 = "207"
            ' Every database write from BeginTransaction to the Commit below runs on
            ' AdoConn1.objCmd under one transaction. Any raise in this block rolls all of it back
            ' in the inner Catch.
            Try
                Dim myErrStr As String = ""
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
                s1 = "208"
                ' Table bookkeeping runs only when LabelTBID holds an id. When pu_lu is "B", the
                ' table is also ended and both pu_lu and LabelTBID are cleared, so the next sale
                ' starts without a table.
                If LabelTBID.Text.Trim <> "" Then
                    del_tbid(AdoConn1, LabelTBID.Text, sw)
                    opentable(AdoConn1, "", LabelTBID.Text)
                    Call table_time(AdoConn1, TxtTime.Text, LabelTBID.Text)
                    If pu_lu = "B" Then
                        Call endtable(LabelTBID.Text, sw)
                        pu_lu = ""
                        LabelTBID.Text = ""
                    End If
                End If
                s1 = "209"
                Dim a01s As String = ""
                ' Stage 209: the number comes from NumberMY on TBB009 for the sale date. When
                ' PuC701 is "A" and that number already exists in TBB009L, a number is taken from
                ' the TBB009L sequence instead. Quotes are doubled because the value is placed in
                ' the SQL text.
                tbbstring = NumberMY(AdoConn1, "TBB009", "A01", TxtC01.Text, False)
                a01s = tbbstring
                s1 = "210"
                If PuC701 = "A" Then
                    Dim tbbstring3 As String = ""
                    tbbstring3 = "select A01 from TBB009L where A01 ='" & a01s.Replace("'", "''") & "'"
                    If Fun_GetData(AdoConn1, tbbstring3, False).Trim <> "" Then
                        tbbstring = NumberMY(AdoConn1, "TBB009L", "A01", TxtC01.Text, False)
                    End If
                End If
                TxtA01.Text = tbbstring
                Dim c01s As String = TxtC01.Text
                ' tm101 is the current time as HH:mm, for example "14:05". It is passed with the
                ' date to the shift check, and the date left in c01s is copied back into TxtC01
                ' and written to the row.
                Dim tm101 As String = Format(TimeOfDay(), "HH:mm")
                s1 = "211"
                fun_Cast_交接班檢查(AdoConn1, PuWarehouse, c01s, tm101)
                s1 = "212"
                TxtC01.Text = c01s
                ' The insert has no column list, so the values must follow TBB009's column order
                ' exactly; adding or removing one SqlInsert shifts every later column. In this
                ' list, SqlInsert's second argument is True for amounts and counts and False for
                ' text.
                mystr1 = " insert into TBB009 values ("
                mystr1 = mystr1 & SqlInsert(TxtA01.Text, False) & ","
                mystr1 = mystr1 & SqlInsert("A", False) & ","
                mystr1 = mystr1 & SqlInsert(TxtC01.Text, False) & "," '日期
                mystr1 = mystr1 & SqlInsert(tm101, False) & ","

                ' The remark column takes txtC03 only when the first two characters of ButtonNO
                ' equal fw("自訂"); otherwise the button's own caption is stored as the remark.
                If ButtonNO.Text.Substring(0, 2) = fw("自訂") Then
                    mystr1 = mystr1 & SqlInsert(Fun_App10.Trim(txtC03.Text), False) & "," '備註
                Else
                    mystr1 = mystr1 & SqlInsert(Fun_App10.Trim(ButtonNO.Text), False) & "," '備註

                End If

                mystr1 = mystr1 & SqlInsert(TxtC04.Text, False) & "," '顧客


                mystr1 = mystr1 & SqlInsert(ComboC05.SelectedValue, False) & "," '業務員
                mystr1 = mystr1 & SqlInsert(TxtC10.Text, True) & "," '本幣銷售額
                mystr1 = mystr1 & SqlInsert(TxtC11.Text, True) & "," '本幣稅額
                mystr1 = mystr1 & SqlInsert(TxtC12.Text, True) & "," '現金
                mystr1 = mystr1 & SqlInsert(TxtC13.Text, True) & "," '應收帳款
                mystr1 = mystr1 & SqlInsert(TxtC14.Text, True) & "," '回數券
                mystr1 = mystr1 & SqlInsert(TxtC15.Text, True) & "," 'PPS餘額
                mystr1 = mystr1 & SqlInsert(strUserName, False) & ","
                mystr1 = mystr1 & SqlInsert(TxtC24.Text, False) & "," '顧客現有餘額
                mystr1 = mystr1 & SqlInsert(TxtC25.Text, True) & "," 'PPS餘額
                mystr1 = mystr1 & SqlInsert(TxtC26.Text, True) & "," '預收帳款
                mystr1 = mystr1 & SqlInsert("", False) & ","
                mystr1 = mystr1 & SqlInsert(0, True) & ","
                mystr1 = mystr1 & SqlInsert(Txttax1.Text, True) & "," 'C32   2017/01/23
                mystr1 = mystr1 & SqlInsert(Txttax2.Text, True) & "," 'C33   2017/01/23
                mystr1 = mystr1 & SqlInsert("", False) & "," 'C34   2017/01/23
                mystr1 = mystr1 & SqlInsert("", False) & ","
                mystr1 = mystr1 & SqlInsert(TxtC35.Text, True) & ","
                mystr1 = mystr1 & SqlInsert(TxtC36.Text, True) & ","
                ' The total is passed through CDBL_X first, unlike the neighbouring amounts, which
                ' pass the raw box text.
                mystr1 = mystr1 & SqlInsert(CDBL_X(TxtC37.Text), True) & "," '總金額 2017/06/13
                mystr1 = mystr1 & SqlInsert("0", True) & "," '是否顯示在列表中  

                '2018/01/23
                mystr1 = mystr1 & String.Format("{0},", SqlInsert("", False))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert("", False))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert("0", True))

                mystr1 = mystr1 & String.Format("{0},", SqlInsert("", False))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert(PuWarehouse, False))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert(TxtC44.Text, False))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert(TxtC45.Text, False))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert(LabelC46.Text, False))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert(TxtC47.Text, True))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert(txtC48.Text, True))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert(txtC49.Text, True))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert("", False))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert("0", True))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert("1", True))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert(TxtC53.Text, False))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert("", False))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert(txtC55.Text, True))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert("", False))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert("", False))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert("", False))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert("", False))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert("0", True))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert("0", True))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert("0", True))
                mystr1 = mystr1 & String.Format("{0},", SqlInsert(txtC63.Text, True))
                ' When PuC251 is "A", one column holds the start and end labels joined by "|", for
                ' example "10:00|12:00"; otherwise it is empty.
                If PuC251 = "A" Then
                    mystr1 = mystr1 & String.Format("{0},", SqlInsert(LabelT20TIME.Text.Trim & "|" & LabelT20TIMEend.Text.Trim, False))
                Else
                    mystr1 = mystr1 & String.Format("{0},", SqlInsert("", False))
                End If
                ' The separator moves in front of each value from here on. The value before this
                ' line already ends with a comma, so the list has no doubled or missing
                ' separators.
                mystr1 = mystr1 & String.Format("{0}", SqlInsert("", False))
                mystr1 = mystr1 & String.Format(",{0}", SqlInsert("", False))
                mystr1 = mystr1 & String.Format(",{0}", SqlInsert("", False))
                mystr1 = mystr1 & String.Format(",{0}", SqlInsert("", False))
                mystr1 = mystr1 & String.Format(",{0}", SqlInsert("", False))
                mystr1 = mystr1 & String.Format(",{0}", SqlInsert(txtC70.Text, True))

                mystr1 = mystr1 & String.Format(",{0}", SqlInsert("0", True))
                mystr1 = mystr1 & String.Format(",{0}", SqlInsert("0", True))
                mystr1 = mystr1 & String.Format(",{0}", SqlInsert("0", True))
                mystr1 = mystr1 & String.Format(",{0}", SqlInsert("0", True))
                mystr1 = mystr1 & String.Format(",{0}", SqlInsert("0", True))
                mystr1 = mystr1 & String.Format(",{0}", SqlInsert("0", True))

                mystr1 = mystr1 & String.Format(",{0}", SqlInsert("", False))
                mystr1 = mystr1 & String.Format(",{0}", SqlInsert("", False))
                mystr1 = mystr1 & String.Format(",{0}", SqlInsert("", False))
                mystr1 = mystr1 & String.Format(",{0}", SqlInsert("", False))


                ' Closes the value list; the statement runs on the shared command, inside the
                ' transaction.
                mystr1 = mystr1 & ")"
                AdoConn1.objCmd.CommandText = mystr1
                AdoConn1.objCmd.ExecuteNonQuery()
                s1 = "213"
                ' Stage 213 refreshes dx_house and its name for PuWarehouse before the detail
                ' update and the allocation check below. A False from DtillUpdate aborts with its
                ' myErrStr.
                get_出貨倉庫與名稱(AdoConn1, PuWarehouse, PuWarehouse_Name, dx_house, dx_house_name, False)
                If DtillUpdate(AdoConn1, tbcstring, myErrStr, s1) = False Then
                    Err.Description = myErrStr
                    Err.Raise(1)
                End If
                s1 = "214"
                ' The account helpers run only for a named customer, in this fixed order, all
                ' keyed by the new TxtA01 number with "A". Only fun_customerConsumption's result
                ' is checked.
                If Fun_App10.Trim(TxtC04.Text) <> "" Then
                    '計算帳款
                    Call CardCustorEditMaxDay(AdoConn1, True, TxtA01.Text, "A")
                    Call CardCustorAdd(AdoConn1, True, TxtA01.Text, "A")
                    Call CardCustorDays(AdoConn1, True, TxtA01.Text, "A")
                    Call CardCustorEDIT(AdoConn1, True, TxtA01.Text, "A")
                    If fun_customerConsumption(AdoConn1, "TBB009", TxtA01.Text, "A", 1, myErrStr) = False Then
                        Err.Description = myErrStr
                        Err.Raise(1)
                    End If
                End If
                s1 = "215"
                ' Runs for every sale, even when TxtC04 is blank.
                Call Pub_CustomerTypeEdit(AdoConn1, TxtC04.Text, "TBB009", "")

                s1 = "216"
                ' Stages 216 and 217 record txtC49, TxtC25, txtC55 and txtC70 through the TBB150
                ' to TBB153 helpers. Only the TBB153 call's result can abort the sale; the other
                ' three results are not read.
                fun_AD_TBB150(AdoConn1, TxtA01.Text, TxtC01.Text, TxtC04.Text, txtC49.Text, False)
                s1 = "217"
                fun_ADEDDD_TBB151(AdoConn1, TxtA01.Text, TxtC01.Text, TxtC04.Text, TxtC25.Text, False)
                fun_AD_TBB152(AdoConn1, TxtA01.Text, TxtC01.Text, TxtC04.Text, txtC55.Text, pub_TBB152_來源_銷售, False)
                If fun_ADEDDD_TBB153(AdoConn1, TxtA01.Text, TxtC01.Text, TxtC04.Text, txtC70.Text, pub_TBB152_來源_銷售, False, myErrStr) = False Then
                    Err.Description = myErrStr
                    Err.Raise(1)
                End If

                '更新客戶點數
                If fun_cust_Points_addEdit(AdoConn1, "TBB009", TxtA01.Text, 1, myErrStr) = False Then
                    Err.Description = myErrStr
                    Err.Raise(1)
                End If

                s1 = "218"
                ' Stage 218: allocation runs only when the selling warehouse PuWarehouse differs
                ' from dx_house, as refreshed above. A failure aborts with sr appended to the
                ' fixed message.
                If PuWarehouse.Trim <> dx_house.Trim Then
                    sr = ""
                    Dim iu As String = ""
                    If fun_SalesToAllocation(AdoConn1, TxtA01.Text, dx_house, iu, sr) = False Then
                        Err.Description = "調撥異常，銷單無法出貨" & strNewLine2 & sr
                        Err.Raise(1)
                    End If
                End If

                ' Reads C50 of the row just inserted (written as an empty value in the insert).
                ' When it is blank, the batch-number helper runs, and its failure aborts the sale.
                mystr1 = " select C50 from TBB009 "
                mystr1 = mystr1 & String.Format(" where A01={0}", SqlInsert(TxtA01.Text, False))
                If AdoConn1.GetData(AdoConn1, mystr1, False).Trim = "" Then
                    If fun_批號_銷售單_調整單(AdoConn1, TxtA01.Text, TxtC01.Text, "", myErrStr) = False Then
                        Err.Description = myErrStr
                        Err.Raise(1)
                    End If
                End If

                s1 = "219"
                ' Stage 219: with PuC24 = "B", the stock check aborts only when CkStack returns
                ' True and also leaves a non-empty message in sw.
                If PuC24 = "B" Then
                    If CkStack(AdoConn1, "TBB009", TxtA01.Text.Trim, sw, False, "出貨據點:") = True Then
                        If sw <> "" Then
                            Err.Description = sw
                            Err.Raise(1)
                        End If
                    End If
                End If
                s1 = "220"
                ' Stage 220 updates the sales cost first, then the margin; stage 221 then runs the
                ' platform fee step. Each of these runs in the same transaction as the insert.
                Call CostAvg1(AdoConn1, "TBB009", TxtA01.Text.Trim, "5", pcount, False) '更新銷售成本
                '更新毛利
                If fun_up_Sales_cost(TxtA01.Text, TxtC01.Text, myErrStr) = False Then
                    Err.Description = myErrStr
                    Err.Raise(1)
                End If
                s1 = "221"
                '更新平台費用
                If fun_平台費用(AdoConn1, myErrStr, TxtA01.Text) = False Then
                    Err.Description = myErrStr
                    Err.Raise(1)
                End If

                s1 = "222"
                Dim myPub_C879 As String
                mystr = ""
                ' Stage 222: when the price check fails, settings "D" and "E" show the details and
                ' ask for confirmation. "D" uses the employee-price wording and "E" the
                ' average-cost wording, and a refusal cancels. Any other PuC879 value aborts at
                ' once with the check's text.
                If fun_售價_員工價_chack(AdoConn1, TxtA01.Text, "TBB009", mystr) = False Then
                    myPub_C879 = PuC879
                    If myPub_C879 = "D" OrElse myPub_C879 = "E" Then
                        Dim sbx As New StringBuilder
                        sbx.Append(mystr)
                        fun_sbTxtopen(fw("以下資料請查看!!"), sbx)
                        If PuC879 = "A" Or PuC879 = "D" Then
                            mystr = "有單位售價低於,員工價請查看後!!"
                        Else
                            mystr = "有單位售價低於,平均成本請查看後!!"
                        End If
                        mystr = mystr & vbCrLf & "確定繼續交易!!"
                        Dim fr As New frmMessage6
                        Dim vmsg As Boolean
                        fr.gHelp("", mystr, vmsg)
                        If vmsg = False Then
                            Err.Description = "取消交易"
                            Err.Raise(1)
                        End If
                    Else
                        Err.Description = mystr
                        Err.Raise(1)
                    End If
                End If
                Dim TBD保留string As String
                TBD保留string = ""
                ' blCash is True when CheckBoxPAY1 is ticked. Otherwise it is True when the first
                ' mydtAR row with C01 > 0 and C02 = "Y" is found; for example, a row with C01 =
                ' 300 and C02 = "Y" makes it True.
                If CheckBoxPAY1.Checked = True Then
                    blCash = True
                End If
                If blCash = False Then
                    For i = 0 To mydtAR.Rows.Count - 1
                        If CDbl(mydtAR.Rows(i)("C01")) > 0 Then

                            If mydtAR.Rows(i)("C02") = "Y" Then
                                blCash = True
                                Exit For
                            End If
                        End If
                    Next
                End If

                s1 = "223"
                '寫入傳票記錄
                Dim myerrstr0 As String
                myerrstr0 = ""
                ' The revenue voucher is written for every sale; the cash-collection entries below
                ' are written only when blCash is True.
                If fun_傳票_營業收入_Add(AdoConn1, TxtA01.Text, myerrstr0, myErrStr) = False Then
                    Err.Description = myErrStr
                    Err.Raise(1)
                End If

                s1 = "224"

                s1 = "225"

                If blCash = True Then
                    ' The same TBD保留string variable, starting empty, is passed first to
                    ' PRO_MONEY1_營業收入 and then to the receipt voucher call, so the second call
                    ' works from what the first one produced.
                    If PRO_MONEY1_營業收入(AdoConn1, TxtA01.Text.Trim, TBD保留string, TxtC01.Text,
                                       TxtC37.Text, "銷售單據﹕" & TxtA01.Text.Trim & " 現金收款﹕", sw) = False Then
                        Err.Description = sw
                        Err.Raise(1)
                    End If
                    Dim myerrstr1 As String = ""
                    If fun_傳票_收款_Add(AdoConn1, TBD保留string, PuWarehouse, myerrstr1, myErrStr) = False Then
                        Err.Description = myErrStr
                        Err.Raise(1)
                    End If
                End If
                s1 = "226"
                ' Stage 226: logging runs only when PuC41 is "Y". A myDataFlag of 1 logs an "A|"
                ' entry, and anything else logs an "E|" entry that includes pub_od. funLog's
                ' result does not stop the sale.
                If PuC41 = "Y" Then
                    Dim oldstr As String
                    Dim dt11ew As DataTable
                    If myDataFlag = 1 Then
                        oldstr = ""
                        oldstr = "A|" & TxtC04L.Text.Trim & fw(" 金額:") & FormatRound(TxtC15.Text.Trim, False, False)
                        If funLog("5", TxtA01.Text, 0, 0, oldstr, PuWarehouse, "", "", "", dt11ew, "") Then

                        End If

                    Else
                        funLog("5", TxtA01.Text, 0, 0, "E|" & TxtC04L.Text.Trim & " 金額:" & FormatRound(TxtC15.Text.Trim, False, False), PuWarehouse, pub_od, "", "", dt11ew, "")

                    End If
                End If
                s1 = "227"

                '寫入優待卷記錄
                '2017/04/07 增加如果館別設定--優待卷用餐後發送，就不要寫入優待卷
                '                                     2017/04/12 優待卷用餐後發送，改為優待卷發生
                If PuC752 = "A" Then 'om040 館別開啟優惠卷
                    Dim tbt1bm12008 As String = ""
                    Dim tbt1bm12008Msg As String = ""
                    Dim dtAddData3 As New DataTable
                    Dim blAddTickPrn As Boolean = False
                    Dim blAddTick As Boolean = False

                    Dim i1068 As String

                    i1068 = Convert.ToString(CDbl(TxtC10.Text) + CDbl(TxtC11.Text))
                    If fun_CouponInAllPrn(AdoConn1, dtAddData3, TxtA01.Text, TxtC01.Text, i1068) = True Then

                        ' Every row's message is collected, but a coupon is printed only when its
                        ' number is non-blank, le結帳開立 is "Y" and le已列印 is not "Y". After printing,
                        ' TBB112 C05 is set to 'Y' for that coupon and this sale, inside the
                        ' transaction.
                        For j = 0 To dtAddData3.Rows.Count - 1
                            tbt1bm12008 = dtAddData3(j)!aRNumeric
                            tbt1bm12008Msg = tbt1bm12008Msg & dtAddData3(j)!aRMsg & "、"
                            If dtAddData3(j)!le結帳開立 = "Y" Then
                                blAddTick = True
                            Else
                                blAddTick = False
                            End If
                            If dtAddData3(j)!le已列印 = "Y" Then
                                blAddTickPrn = True
                            Else
                                blAddTickPrn = False
                            End If

                            If tbt1bm12008.Trim <> "" AndAlso (blAddTick = True And blAddTickPrn = False) Then
                                Try
                                    Dim fr As New frmCostFeedbackPrn
                                    fr.Owner = Me
                                    fr.gHelp(tbt1bm12008, False)
                                    mystr1 = "Update TBB112 Set C05='Y'"
                                    mystr1 = mystr1 & String.Format(" where A01={0}", SqlInsert(tbt1bm12008, False))
                                    mystr1 = mystr1 & String.Format(" and A02={0}", SqlInsert(TxtA01.Text, False))
                                    AdoConn1.objCmd.CommandText = mystr1
                                    AdoConn1.objCmd.ExecuteNonQuery()
                                    fr.Close()
                                    fr.Dispose()
                                Catch ex As Exception
                                    Err.Description = Err.Description
                                    Err.Raise(1)
                                End Try


                            End If

                        Next
                        ' Removes the trailing "、"; for example, "A、B、" becomes "A、B". The label
                        ' is then shown, and TimerTICK is armed for 5000 ms.
                        If tbt1bm12008Msg.Replace("、", "") <> "" Then
                            tbt1bm12008Msg = Strings.Left(tbt1bm12008Msg, Len(tbt1bm12008Msg) - 1)
                            LabelTICK.Text = fw("贈送折價券，" & tbt1bm12008Msg & "")
                            LabelTICK.Visible = True
                            TimerTICK.Interval = 5000
                            TimerTICK.Enabled = True
                        End If

                    End If
                    ' Stage 228: the coupon table is emptied and reset before the TBB009 coupon
                    ' update, whose failure aborts the sale.
                    dtAddData3.Clear()
                    dtAddData3.Reset()
                    s1 = "228"
                    If fun_CoupTBB009UpDate(AdoConn1, TxtA01.Text, TxtC53.Text, TxtC01.Text, i1068, mydt2, mydt3, myErrStr) = False Then
                        Err.Description = myErrStr
                        Err.Raise(1)
                    End If
                End If

                ' Writes the current TxtC44 text into the saved row's C44 column.
                mystr1 = "update TBB009 set C44 ='" & TxtC44.Text.Replace("'", "''") & "'" & " Where A01='" & TxtA01.Text.Replace("'", "''") & "'"
                AdoConn1.objCmd.CommandText = mystr1
                AdoConn1.objCmd.ExecuteNonQuery()
                '2017/04/20
                Dim Cd1 As String = "0"
                If LabelC46.Text = "00002" Or LabelC46.Text = "00000" Then
                    If LabelC46.Text = "00000" Then
                        For i = 0 To mydtAR.Rows.Count - 1
                            If mydtAR.Rows(i)("A03") = "00002" Then
                                Cd1 = mydtAR.Rows(i)!C01.ToString
                                Exit For
                            End If
                        Next
                    Else
                        Cd1 = TxtC37.Text
                    End If


                End If

                s1 = "229"
                ' Stage 229: the terminal is used only when Cd1 > 0 and PuC263 is "A", and a blank
                ' PuC305 aborts before any device object is created.
                If CDBL_X(Cd1) > 0 Then
                    If PuC263 = "A" Then
                        '檢查刷卡機接孔
                        If PuC305.Trim = "" Then
                            Err.Description = "未設定信用卡機接孔，無法結帳" & strNewLine2 & "請至【設定】【列印、硬體設備】【硬體設備】設定信用卡機接孔。"
                            Err.Raise(1)
                        End If
                        ' PuC314 = "B" selects AlvoRa. Otherwise PuC315 = "A" selects EPayEDC,
                        ' and any other setting selects ZalveTo.
                        If PuC314 = "B" Then
                            ' Each terminal branch centres LabelCCmsg on the form (for example,
                            ' width 800 gives Left = 400 - 100 = 300), repaints with DoEvents and
                            ' enables TimerCCARD. It then calls the device with Cd1 passed through
                            ' RoundS with 0 and the Callback delegate.
                            Dim cathayClass As New AlvoRa.EDC(PuC305)
                            Try
                                LabelCCmsg.Text = fw("請操作刷卡機")
                                LabelCCmsg.Width = 200
                                LabelCCmsg.Height = 120
                                LabelCCmsg.BackColor = UnLockColor
                                LabelCCmsg.Left = Me.Width / 2 - LabelCCmsg.Width / 2
                                LabelCCmsg.Top = Me.Height / 2 - LabelCCmsg.Height / 2
                                LabelCCmsg.Visible = True
                                System.Windows.Forms.Application.DoEvents()
                                TimerCCARD.Enabled = True
                                ' ctype1_count "1" makes a single-payment sale; any other value is
                                ' converted to an integer and used as the instalment count, so it
                                ' must be numeric.
                                If ctype1_count = "1" Then
                                    cathayClass.銷售一段式連線(RoundS(CDBL_X(Cd1), 0), New AlvoRa.EDC.Response(AddressOf Callback), Nothing)
                                Else
                                    '使用自行輸入分期數交易
                                    cathayClass.分期銷售二段式連線(RoundS(CDBL_X(Cd1), 0), New AlvoRa.EDC.Response(AddressOf Callback), Nothing, , , , Convert.ToInt32(ctype1_count))

                                End If
                                ' ECRResponseCode and CCARD_ERR are read right after the device
                                ' call. This method assigns them only in its Catch blocks, so
                                ' their values otherwise come from outside this method.
                                If ECRResponseCode <> "0" Then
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
                                ' An exception whose description contains the given text is
                                ' treated as no card presented and given code "4"; any other
                                ' exception gets code "5".
                                If InStr(Err.Description, "必須指定有效的資訊") <> 0 Then
                                    ECRResponseCode = "4"
                                    CCARD_ERR = "使用者未刷卡，取消交易。"
                                Else
                                    ECRResponseCode = "5"
                                    CCARD_ERR = "系統錯誤，取消交易。訊息: " & Err.Description
                                End If
                                LabelCCmsg.Visible = False
                                Application.DoEvents()
                            End Try
                        Else
                            If PuC315 = "A" Then

                                Dim epayClass As New EPayEDC.EDC(PuC305)
                                Try
                                    LabelCCmsg.Text = fw("請操作刷卡機")
                                    LabelCCmsg.Width = 200
                                    LabelCCmsg.Height = 120
                                    LabelCCmsg.BackColor = UnLockColor
                                    LabelCCmsg.Left = Me.Width / 2 - LabelCCmsg.Width / 2
                                    LabelCCmsg.Top = Me.Height / 2 - LabelCCmsg.Height / 2
                                    LabelCCmsg.Visible = True
                                    System.Windows.Forms.Application.DoEvents()
                                    TimerCCARD.Enabled = True
                                    epayClass.銷售一段式連線(RoundS(CDBL_X(Cd1), 0), New EPayEDC.EDC.Response(AddressOf Callback))

                                    ' This device path treats both "0" and "0000" as success, and
                                    ' each failure code is matched in both its short and its
                                    ' four-digit form.
                                    If ECRResponseCode <> "0000" And ECRResponseCode <> "0" Then
                                        Select Case ECRResponseCode
                                            Case "1", "0001"
                                                CCARD_ERR = "刷卡錯誤，請重試"
                                            Case "2", "0002"
                                                CCARD_ERR = "無法刷卡，請查詢銀行"
                                            Case "3", "0003"
                                                CCARD_ERR = "無法刷卡，連線逾時"
                                            Case "6", "0006"
                                                CCARD_ERR = "無法刷卡，使用者取消"
                                            Case "7", "0007"
                                                CCARD_ERR = "無法刷卡，資料長度錯誤"
                                            Case "11", "0011"
                                                CCARD_ERR = "無法刷卡，Fallback，請改刷卡"
                                            Case "12", "0012"
                                                CCARD_ERR = "無法刷卡，插卡失敗"
                                            Case "13", "0013"
                                                CCARD_ERR = "無法刷卡，刷卡失敗"
                                            Case "14", "0014"
                                                CCARD_ERR = "無法刷卡，感應失敗"
                                            Case "15", "0015"
                                                CCARD_ERR = "無法刷卡，手機信用卡 two tap 的交易。 自助機建議請顯示【請看手機指示操作】，當持卡人確定繼續交易時，只自助機只需要重新在發動交易，如持卡人不繼續，則終止 交易。"
                                            Case "16", "0016"
                                                CCARD_ERR = "無法刷卡，請改插晶片卡"
                                            Case "17", "0017"
                                                CCARD_ERR = "無法刷卡，晶片卡還在刷卡機晶片卡槽"
                                            Case "18", "0018"
                                                CCARD_ERR = "無法刷卡，線路不良，請重試"
                                            Case "19", "0019"
                                                CCARD_ERR = "無法刷卡，讀卡失敗，請重試"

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
                            Else
                                Dim a1EDC As New ZalveTo.EDC(PuC305)
                                Try
                                    LabelCCmsg.Text = fw("請操作刷卡機")
                                    LabelCCmsg.Width = 200
                                    LabelCCmsg.Height = 120
                                    LabelCCmsg.BackColor = UnLockColor
                                    LabelCCmsg.Left = Me.Width / 2 - LabelCCmsg.Width / 2
                                    LabelCCmsg.Top = Me.Height / 2 - LabelCCmsg.Height / 2
                                    LabelCCmsg.Visible = True
                                    System.Windows.Forms.Application.DoEvents()
                                    TimerCCARD.Enabled = True
                                    If ctype1_count = "1" Then
                                        a1EDC.銷售一段式連線(RoundS(CDBL_X(Cd1), 0), New ZalveTo.EDC.Response(AddressOf Callback))
                                    Else
                                        a1EDC.分期銷售一段式連線(RoundS(CDBL_X(Cd1), 0), Convert.ToInt32(ctype1_count), New ZalveTo.EDC.Response(AddressOf Callback))

                                    End If

                                    ' Unlisted codes fall through to a message that shows the raw
                                    ' code.
                                    If ECRResponseCode <> "0" Then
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

                            ' This outcome check is inside the Else of the PuC314 test, so it runs
                            ' after the EPayEDC or ZalveTo branch. An empty code is reported as a
                            ' timeout. "0" or "0000" copies CCARD_STR into TxtC44; any other code
                            ' raises CCARD_ERR, or a generic message when that is empty.
                            If ECRResponseCode <> "" Then
                                If ECRResponseCode = "0" Or ECRResponseCode = "0000" Then
                                    TxtC44.Text = CCARD_STR
                                    CLS_CCARD()

                                Else
                                    TxtC44.Text = ""
                                    If CCARD_ERR <> "" Then
                                        Err.Description = CCARD_ERR
                                        CLS_CCARD()
                                        Err.Raise(1)
                                    Else
                                        ' AscW gives the character code of the first character of
                                        ' the code; for example, a code of "9" shows as
                                        ' "ERRCODE:9-57".
                                        Err.Description = fw("刷卡失敗，請再刷一次") & strNewLine & "ERRCODE:" & ECRResponseCode & "-" & AscW(ECRResponseCode)
                                        CLS_CCARD()
                                        Err.Raise(1)
                                    End If
                                End If
                            Else
                                TxtC44.Text = ""
                                Err.Description = fw("刷卡失敗") & strNewLine & fw("可能為超過等待時間。")
                                CLS_CCARD()
                                Err.Raise(1)
                            End If
                        End If

                    End If
                End If
                Dim vbln As Boolean = True
                Dim vstr As String = ""
                ' door_pay is the last step before the commit. A False result clears the card
                ' state and rolls back the whole sale.
                Call door_pay(vbln, vstr)
                If vbln = False Then
                    Err.Description = vstr
                    CLS_CCARD()
                    Err.Raise(1)
                End If
                ' Commit happens only after every stage above has succeeded.
                AdoConn1.objCmd.Transaction.Commit()
                '2019/05/15 更新備存檔業務員
                If ComboC05.SelectedValue IsNot Nothing Then
                    If pubPreEmp.Trim <> ComboC05.SelectedValue.Trim Then
                        ini_rw("fang", "sPreEmp", ComboC05.SelectedValue.ToString.Trim, True, True)
                        pubPreEmp = ComboC05.SelectedValue.Trim
                    End If
                End If
                lblItem.Text = ""
                lblItem.Refresh()
                LabelCOK.Visible = True
                LabelCOK.Refresh()
                Timer2.Enabled = True
            Catch ex As Exception
                ' Rolls back every write in the transaction, then raises again so that the outer
                ' Catch shows the message with the current s1 code.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            End Try
            ' Runs after the commit, outside the transaction's Try, so nothing from here on can
            ' roll the sale back.
            SavePicBox()

            mydt2.Clear()
            mydt3.Clear()
            re1 = True
        Catch ex As Exception
            ' The message starts with the stage code; for example, a failure in the stock check
            ' shows "(219)" in front of the ErrStr text.
            MsgBox1.funMsgbox("(" & s1 & ")" & ErrStr(ex, Err(), False), "Ok", "", "", "", True, False)
            re1 = False
        Finally
            ' Runs on every path once the form has been disabled, so the POS screen is always
            ' re-enabled and input returns to TxtIn.
            Me.Enabled = True
            TxtIn.Focus()
        End Try
    End Sub

End Class
