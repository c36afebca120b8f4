' Handles saving a quotation: the handler validates the form, builds one header row and passes it
' with the detail tables to a save routine inside a database transaction, then reloads the list
' and moves to the saved record. Validation runs first and either stops at once or collects
' messages in strErr, so nothing is written until every check has passed. myDataFlag decides
' whether the key gets the auto-number placeholder, whether the stock check runs and how the
' reload query is built, and it is reset to 0 after the save. Every failure is raised through
' Err.Raise and shown by the outer Catch.
Partial Public Class frmQuotation
    Inherits System.Windows.Forms.Form

#Region "存檔"
    ''' <summary>
    ''' Each error raised here, at any depth, ends in the outer Catch, which shows Err.Description
    ''' in a message box; the Finally always calls sub_FormLoadMose(False) to undo the True call
    ''' made at the start, whether or not the save succeeded.
    ''' </summary>
    Private Sub cmdUpdate_Click(sender As System.Object, e As System.EventArgs) Handles cmdUpdate.Click
        Try
            ' With myDataFlag 1 the key box gets the auto-numbering placeholder text, and that
            ' text is what goes to the save routine; TxtA01 is replaced later by the number
            ' returned in indeb.
            If myDataFlag = 1 Then TxtA01.Text = "自動編號"
            LabelMSG.Visible = False
            Call sub_FormLoadMose(True)
            ' A non-blank result stops the save here; only a blank or whitespace value gets past,
            ' and that value seeds strErr for the checks below.
            Dim strErr As String = ChackDataDelete()
            If Trim(strErr) <> "" Then
                Err.Description = strErr
                Err.Raise(1)
            End If
            ' EndEdit pushes any cell still being edited in either grid to its data source, so the
            ' rows read below include the last value typed.
            DataGridView1.EndEdit()
            DataGridView2.EndEdit()

            If CheckEmailTXT(txtC42.Text) = False Then
                Err.Description = fw("email格式錯誤")
                Err.Raise(1)
            End If

            ' The salesperson choice is mandatory only when PuC757 is "B"; with any other value a
            ' blank selection is accepted.
            If Trim(ComboC05.SelectedValue) = "" Then
                If PuC757 = "B" Then
                    Err.Description = fw("請選擇報價人員。")
                    Err.Raise(1)
                End If
            End If

            ' The negative-amount checks only add messages, and only when the text parses as a
            ' number: "-5" adds a line, while "abc" adds nothing here and is left to ChackNumeric
            ' below.
            If IsNumeric(TxtC13.Text) Then
                If CDbl(TxtC13.Text) < 0 Then
                    strErr = strErr & fw("錯誤!!現金金額必須大於 0 ") & strNewLine
                End If
            End If
            If IsNumeric(Txttax1.Text) Then
                If CDbl(Txttax1.Text) < 0 Then
                    strErr = strErr & fw("錯誤!!未稅額金額必須大於 0 ") & strNewLine
                End If
            End If
            If IsNumeric(Txttax2.Text) Then
                If CDbl(Txttax2.Text) < 0 Then
                    strErr = strErr & fw("錯誤!!稅額金額必須大於 0 ") & strNewLine
                End If
            End If
            If IsNumeric(txtC46.Text) Then
                If CDbl(txtC46.Text) < 0 Then
                    strErr = strErr & fw("錯誤!!訂金必須大於 0 ") & strNewLine
                End If
            End If
            ' Unlike the checks around it, the discount check raises at once and replaces strErr,
            ' so messages collected so far are not shown; zero passes, and any positive value such
            ' as 10 stops the save.
            If CDbl(TxtC35.Text) > 0 Then
                strErr = fw("總額折扣必須為負數")
                Err.Description = strErr
                Err.Raise(1)
            End If
            If IsNumeric(TxtC36.Text) Then
                If CDbl(TxtC36.Text) < 0 Then
                    strErr = strErr & fw("錯誤!!運費必須大於 0 ") & strNewLine
                End If
            End If

            ' Each ChackFun call returns text to append, which is blank when the field passes; it
            ' takes the value, a label, a length or digit limit and a flag that is True only for
            ' the date, ordering person and location.
            strErr = strErr & ChackFun.ChackDay(TxtC53.Text, "日期", True)
            strErr = strErr & ChackFun.ChackData(TxtC03.Text, "備註", 3000, False)
            strErr = strErr & ChackFun.ChackData(TxtC37.Text, "收件人", 60, False)
            strErr = strErr & ChackFun.ChackData(TxtC38.Text, "收件郵遞區號", ItemCol有效日, False)
            strErr = strErr & ChackFun.ChackData(TxtC39.Text, "收件地址", 200, False)
            strErr = strErr & ChackFun.ChackData(TxtC40.Text, "收件人手機", 20, False)
            strErr = strErr & ChackFun.ChackData(TxtC41.Text, "收件人電話", 20, False)
            strErr = strErr & ChackFun.ChackData(txtC42.Text, "收件人email", 100, False)
            strErr = strErr & ChackFun.ChackData(TxtC49.Text, "訂購人", 60, True)
            strErr = strErr & ChackFun.ChackData(TxtC50.Text, "訂購人手機", 20, False)
            strErr = strErr & ChackFun.ChackData(TxtC51.Text, "訂購人電話", 20, False)
            strErr = strErr & ChackFun.ChackData(txtC66.Text, "訂購人傳真", 20, False)
            strErr = strErr & ChackFun.ChackNumeric(txtC46.Text, "訂金", 12, False)
            strErr = strErr & ChackFun.ChackNumeric(TxtC35.Text, "折扣", 12, False) '負數
            strErr = strErr & ChackFun.ChackNumeric(TxtC36.Text, "運費", 12, False)
            strErr = strErr & ChackFun.ChackData(TxtC55.Text, "統一編號", 20, False)
            strErr = strErr & ChackFun.ChackData(TxtC56.Text, "發票抬頭", 100, False)
            strErr = strErr & ChackFun.ChackData(TxtC57.Text, "付款方式", 100, False)
            strErr = strErr & ChackFun.ChackNumeric(TxtC58.Text, "幾日後到期", 3, False)
            strErr = strErr & ChackFun.ChackData(ComboC63.SelectedValue & "", "據點", 5, True)

            ' A deposit of 500 against a total of 400 in TxtC15 adds this message; equal amounts
            ' pass.
            If IsNumeric(txtC46.Text) Then
                If CDbl(txtC46.Text) > CDbl(TxtC15.Text) Then
                    strErr = strErr & fw("錯誤!!訂金不得超過總額。")
                End If
            End If

            Dim mySQL As String

            ' An entered customer code must exist as A01 in TBA037; an empty lookup result counts
            ' as missing.
            If Trim(TxtC04.Text) <> "" Then
                mySQL = " select A01 From TBA037 Where A01=" & SqlInsert(TxtC04.Text, False) & ""
                If Fun_Days.Fun_GetData(AdoConn1, mySQL, False) = "" Then
                    strErr = strErr & fw("錯誤!!顧客代碼不存在!!" & strNewLine)
                End If
            End If

            ' One of the two ordering-person phone fields must be filled; the test compares the
            ' raw text, so a field holding only spaces counts as filled.
            If TxtC50.Text = "" And TxtC51.Text = "" Then
                strErr = strErr & fw("錯誤!!訂購人手機,或者訂購人電話,必須輸入任何一個!!" & strNewLine)
            End If

            ' Only when myDataFlag is 1, Ck_odr_stack fills mydt3x and mydt34 from mydt3; if it
            ' returns True and mydt3x has rows, frmItemList5 shows mydt34 and the save continues
            ' only when strRE3 comes back "Y". This prompt comes before the collected errors are
            ' raised, so a confirmed save can still stop on them.
            If myDataFlag = 1 Then
                Dim strMsg As String = ""
                Dim mydt3x As New DataTable
                Dim mydt34 As New DataTable
                Dim strRE3 As String = ""
                Dim bolC As Boolean = fun_App.Ck_odr_stack(AdoConn1, dx_house, mydt3, mydt3x, mydt34, strMsg, "1")
                If bolC = True Then
                    If mydt3x.Rows.Count > 0 Then
                        Dim bol3 As New frmItemList5
                        bol3.Owner = Me
                        bol3.gHelp(mydt34, strRE3)
                        If strRE3 <> "Y" Then
                            Err.Description = "取消更新"
                            Err.Raise(1)
                        End If
                    End If
                End If
            End If

            ' All collected messages are shown together here, one per line wherever strNewLine was
            ' appended.
            If strErr <> "" Then
                Err.Description = strErr
                Err.Raise(1)
            End If

            ' When TxtC59 holds a logistics code, the pair TxtC59/TxtC62 must exist as A01/A02 in
            ' TBA104; when it is blank, a non-zero amount in TxtC77 requires TxtC62 to be filled.
            If TxtC59.Text.Trim <> "" Then
                mySQL = " Select A01 from TBA104 where A01={0} and A02={1}"
                mySQL = String.Format(mySQL, SqlInsert(TxtC59.Text, False), SqlInsert(TxtC62.Text, False))
                If Fun_Days.Fun_GetData(AdoConn1, mySQL, False).Trim = "" Then
                    Err.Description = fw("物流商錯誤!!請重新點選。" & vbCrLf & vbCrLf & "無此物流代碼" & TxtC59.Text)
                    Err.Raise(1)
                End If
            Else
                If IsNumeric(TxtC77.Text) Then
                    If Convert.ToDouble(TxtC77.Text) <> 0 And TxtC62.Text.Trim = "" Then
                        Err.Description = fw("運費支出,有金額." & vbCrLf & vbCrLf & "請選擇物流代碼.")
                        Err.Raise(1)
                    End If
                End If
            End If

            Try
                ' Everything from here to Commit shares one transaction on AdoConn1's command; any
                ' error raised inside lands in the inner Catch, which rolls back and raises again
                ' with the same description for the outer Catch.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
                '非明細 ROW

                Dim dt1 = New DataTable
                ' The 1=0 condition returns no rows, so the query supplies only the TBB009L column
                ' schema for building the single header row; txtPS and txtPS1 are added on top of
                ' that schema to carry the two note boxes to the save routine.
                mySQL = "select * from TBB009L where C01='" & Cdays() & "' and 1=0"
                dt1 = AdoConn1.GetDataTable(AdoConn1, mySQL, strErr)
                If strErr.Trim <> "" Then
                    Err.Description = strErr
                    Err.Raise(1)
                Else
                    dt1.Columns.Add("txtPS", GetType(String))
                    dt1.Columns.Add("txtPS1", GetType(String))
                End If

                Dim myRow As DataRow
                myRow = dt1.NewRow()

                myRow.Item("A01") = TxtA01.Text
                myRow.Item("A02") = "A"
                myRow.Item("C01") = ""
                myRow.Item("C02") = ""
                myRow.Item("C03") = TxtC03.Text
                myRow.Item("C04") = TxtC04.Text
                myRow.Item("C05") = ComboC05.SelectedValue & ""
                ' Quantity, amount totals and received amounts are written as 0 rather than copied
                ' from the form's total boxes.
                myRow.Item("C10") = 0 '總數量
                myRow.Item("C11") = 0 '總未稅額
                myRow.Item("C12") = 0
                myRow.Item("C13") = 0 '現金總計
                myRow.Item("C14") = 0 '連貨總計
                myRow.Item("C15") = 0 '整筆總計
                myRow.Item("C23") = strUserName '業務
                myRow.Item("C24") = TxtC24.Text '摘要
                myRow.Item("C25") = 0 '已收金額
                myRow.Item("C26") = 0 '已收折讓
                myRow.Item("C27") = ""        '月份
                myRow.Item("C30") = 0
                myRow.Item("C31") = Txttax1.Text
                myRow.Item("C32") = Txttax2.Text
                myRow.Item("C33") = "" '外幣別
                myRow.Item("C34") = "" '匯率
                myRow.Item("C35") = TxtC35.Text
                myRow.Item("C36") = TxtC36.Text
                myRow.Item("C37") = TxtC37.Text
                myRow.Item("C38") = TxtC38.Text
                myRow.Item("C39") = TxtC39.Text
                myRow.Item("C40") = TxtC40.Text
                myRow.Item("C41") = TxtC41.Text
                myRow.Item("C42") = txtC42.Text
                myRow.Item("C43") = ""
                myRow.Item("C44") = 0
                myRow.Item("C45") = 0
                myRow.Item("C46") = txtC46.Text '訂金
                ' A blank payment-method box falls back to the fixed code "00003".
                If txtC47.Text.Trim = "" Then
                    myRow.Item("C47") = "00003"
                Else
                    myRow.Item("C47") = txtC47.Text '付款方式
                End If
                myRow.Item("C48") = "Y"
                myRow.Item("C49") = TxtC49.Text
                myRow.Item("C50") = TxtC50.Text
                myRow.Item("C51") = TxtC51.Text
                myRow.Item("C52") = ComboC52.SelectedValue
                myRow.Item("C53") = TxtC53.Text
                ' C54 takes the current time of day as hours and minutes, while the pairs C81/C82
                ' and C83/C84 each get the same value, dayHms and PubLoginID.
                myRow.Item("C54") = Format(TimeOfDay, "HH:mm")
                myRow.Item("C55") = TxtC55.Text
                myRow.Item("C56") = TxtC56.Text
                myRow.Item("C57") = TxtC57.Text
                myRow.Item("C58") = TxtC58.Text
                myRow.Item("C59") = TxtC59.Text
                myRow.Item("C60") = TxtC60.Text
                myRow.Item("C61") = 0
                myRow.Item("C62") = TxtC62.Text
                myRow.Item("C63") = ComboC63.SelectedValue & ""
                myRow.Item("C64") = ""
                myRow.Item("C65") = ""
                myRow.Item("C66") = txtC66.Text
                myRow.Item("C67") = ""
                myRow.Item("C68") = ""
                myRow.Item("C69") = ""
                myRow.Item("C70") = ""
                myRow.Item("C71") = 0
                myRow.Item("C72") = ""
                myRow.Item("C73") = ""
                myRow.Item("C74") = ""
                myRow.Item("C75") = ""
                myRow.Item("C76") = "Y" '查訂
                myRow.Item("C77") = TxtC77.Text
                myRow.Item("C78") = ""
                myRow.Item("C79") = 0
                myRow.Item("C80") = 0
                myRow.Item("C81") = dayHms
                myRow.Item("C82") = dayHms
                myRow.Item("C83") = PubLoginID
                myRow.Item("C84") = PubLoginID
                myRow.Item("C85") = 0
                myRow.Item("C86") = ""
                myRow.Item("C87") = ""
                myRow.Item("C88") = ""
                myRow.Item("C89") = ""
                myRow.Item("C90") = TxtC90.Text
                myRow.Item("C91") = ""
                myRow.Item("C92") = 0
                myRow.Item("C93") = 0
                myRow.Item("txtPS") = txtPS.Text
                myRow.Item("txtPS1") = txtPS1.Text

                dt1.Rows.Add(myRow)

                Dim indeb As String = ""
                Dim errmsg As String = ""
                ' The header table goes to fun_save_報價單 together with mydt2, mydt3, mydt4 and
                ' myDataFlag; on success indeb holds the document number, which replaces the
                ' placeholder and keys the price check and the reload below.
                If fun_save_報價單(AdoConn1, Me.Name, myDataFlag, dt1, mydt2, mydt3, mydt4, indeb, errmsg) = False Then
                    Err.Description = errmsg
                    Err.Raise(1)
                Else
                    TxtA01.Text = indeb
                End If

                strErr = ""
                ' The price check runs after the save but inside the transaction, so a refusal
                ' still rolls everything back. When PuC879 is "D" or "E" the user sees the list
                ' and may confirm, with "D" giving the staff-price wording and "E" the
                ' average-cost wording; any other value aborts with the check's message.
                If fun_售價_員工價_chack(AdoConn1, TxtA01.Text, "TBB009L", strErr) = False Then
                    If PuC879 = "D" Or PuC879 = "E" Then
                        Dim msg As New System.Text.StringBuilder
                        msg.Append(strErr)
                        fun_sbTxtopen(fw("以下資料請查看!!"), msg)
                        If PuC879 = "A" Or PuC879 = "D" Then
                            strErr = "有單位售價低於,員工價請查看後!!"
                        Else
                            strErr = "有單位售價低於,平均成本請查看後!!"
                        End If
                        strErr = strErr + vbCrLf & "確定繼續交易!!"
                        Dim n As New frmMessage6
                        Dim bolMsg4 As Boolean = False
                        n.gHelp("", strErr, bolMsg4)
                        ' A False bolMsg4 after the dialog raises "取消交易", so the inner Catch rolls
                        ' back the saved rows.
                        If bolMsg4 = False Then
                            Err.Description = "取消交易"
                            Err.Raise(1)
                        End If
                    Else
                        Err.Description = strErr
                        Err.Raise(1)
                    End If
                End If

                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            End Try

            ' The list table is emptied and refilled with a fresh query so the bound grid shows
            ' the saved document.
            mydt1.Clear()

            ' With myDataFlag 2, the FROM, WHERE and ORDER parts of the previous query are reused
            ' and " or (a.A01=...)" is appended, so the saved document is listed even when it
            ' falls outside the earlier filter; any other flag rebuilds the form's default load
            ' query.
            If myDataFlag = 2 Then
                Dim strFrom, strWhere, strOrder As String
                strFrom = Pub_SetWhereStr_from(mycnStr)
                strWhere = Pub_SetWhereStr_where(mycnStr)
                strOrder = Pub_SetWhereStr_order(mycnStr)
                mycnStr = " select " & fun_FromTSQL.fun_FormColHand(Me.Name, False) & " " & strFrom & " " & strWhere & " "
                mycnStr &= String.Format(" or (a.A01={0})", SqlInsert(TxtA01.Text, False))
                mycnStr &= " " & strOrder
            Else
                mycnStr = fun_FromTSQL.fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            End If
            myDataFlag = 0

            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)

            ' The binding moves to the saved row, found through the table's key pair formed by
            ' TxtA01 and the ComboA02 selection.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text, ComboA02.SelectedValue}))

            Dim strPre As String
            ' The salesperson and the due-day count are written to the ini file only when they
            ' differ from the cached pubPreEmp and Pub_TBB009Q_day, and the caches are updated so
            ' the next save skips unchanged values.
            If ComboC05.SelectedValue IsNot Nothing Then
                strPre = ComboC05.SelectedValue.ToString
                If pubPreEmp.Trim <> strPre.Trim Then
                    ini_rw("fang", "sPreEmp", strPre.Trim, True, True)
                    pubPreEmp = strPre.Trim
                End If
            End If

            Dim strday As String
            If TxtC58.Text.Trim <> "" Then
                strday = TxtC58.Text
                If Pub_TBB009Q_day.Trim <> strday.Trim Then
                    ini_rw("fang", "TBB009Q_day", strday.Trim, True, True)
                    Pub_TBB009Q_day = strday.Trim
                End If
            End If

            ' The salesperson list is reloaded for the location in ComboC63 before the record is
            ' redisplayed, editing is locked and the buttons are reset.
            Call ComboLists(ComboC05, funEmpSql("A", ComboC63, True, "", 0), "",
                            Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            subShowData(True, False)
            Locks()
            SetButtons2(True, True, False, False)
        Catch ex As Exception
            Call MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, PuMsgHand)
        Finally
            Call sub_FormLoadMose(False)
        End Try
    End Sub
#End Region

End Class
