' Saves the goods-received document on the form when the update button is clicked. It inserts a
' new TBB014 header when myDataFlag is 1 and updates the existing one when it is 2. Field checks
' run first and gather their messages into tmp. Each failure puts its message in Err.Description
' and calls Err.Raise, which lands in the outer Catch, where ShowMsg reports it. The database
' writes run in one transaction on AdoConn1.objCmd, which is committed at the end or rolled back
' when a step raises. After the commit the list table is reloaded, the saved record is selected
' again and myDataFlag returns to 0.
Partial Public Class frmItemReceived
    Inherits System.Windows.Forms.Form

    Sub cmdUpdate_Click( _
                         ByVal sender As System.Object, _
                         ByVal e As System.EventArgs _
                         ) Handles cmdUpdate.Click
        Dim tmp As String
        Dim strC03 As String = ""
        Dim mySN As String = ""
        Dim txtA17 As String = ""
        Dim MyTitle2 As String = ""
        Dim strMsg As String
        ' Called with True here and with False in the outer Finally, so every exit path undoes
        ' what this call sets.
        sub_FormLoadMose(True)

        Try
            If myDataFlag = 1 Then
                ' A new record has no number yet, so the key box holds placeholder text; NumberMY
                ' replaces it inside the transaction before any SQL uses it.
                TxtA01.Text = "自動編號"
            End If

            ' A non-blank result is treated as an error message and stops the save before any
            ' write.
            tmp = Fun_App.ChackDataDelete_AppItemInOut(Name, TxtA01.Text, ComboA02.SelectedValue, LabelPAY1.Text)
            If Fun_App10.Trim(tmp) <> "" Then
                Err.Description = tmp
                Err.Raise(1)
            End If


            '結帳日比對,若存入日小於等於結帳日,則警告user
            If Not (Fun_App10.CheckCloseDate(ComboC18.SelectedValue & "", TxtC01.Text, tmp, "")) Then
                ' CheckCloseDate returns its message through tmp. The later field checks start tmp
                ' again from ChackDay, so this value does not leak into them.
                Err.Description = tmp
                Err.Raise(1)
            End If

            ' EndEdit commits any cell still being edited, so the bound tables hold the typed
            ' values before totals and detail rows are read.
            DataGridView1.EndEdit()
            DataGridView2.EndEdit()

            If PuC836 = "B" Then
                ' When PuC836 is "B", mydtTBB014T is emptied before the totals are worked out and
                ' the save begins.
                mydtTBB014T.Clear()
            End If
            '換算到sellp全部數
            SamMoney_C34()

            '--檢查錯誤
            tmp = ChackFun.ChackDay(TxtC01.Text, "日期", True)
            ' Each check appends its message to tmp instead of raising. All field errors therefore
            ' build up and are shown together at the tmp check below.
            tmp = tmp & ChackFun.ChackData(TxtC02.Text, "廠商編號", 12, False)
            tmp = tmp & ChackFun.ChackData(TxtC09.Text, "備註", 3000, False)
            tmp = tmp & ChackFun.ChackNumeric(TxtC12.Text, "其他費用", 14, False)
            tmp = tmp & ChackFun.ChackNumeric(TxtC13.Text, "稅額", 9, False)
            tmp = tmp & ChackFun.ChackNumeric(txtC14.Text, "總額折扣", 9, False)
            tmp = tmp & ChackFun.ChackData(txtC15.Text, "廠商單號", 255, False)
            ' Concatenating "" turns a Nothing SelectedValue into an empty string before it is
            ' checked; the field's caption comes from LabC18.
            tmp = tmp & ChackFun.ChackData(ComboC18.SelectedValue & "", LabC18.Text, 5, True)

            If TxtC02.Text.Trim <> "" Then
                Dim mydt As New DataTable
                Dim mySql As String

                ' The vendor code must exist as A01 in TBA006. When it is found, LKC02 shows its
                ' C02 value; when it is not, LKC02 is cleared and a message is added.
                mySql = " select A01,C01,C02 from TBA006 Where A01=" & SqlInsert(TxtC02.Text, False) & ""

                mydt = AdoConn1.GetDataTable(AdoConn1, mySql, MyTitle2)

                If mydt.Rows.Count <= 0 Then
                    LKC02.Text = ""
                    tmp = tmp & "此廠商編號不存在!!" & vbCrLf2 & "請至【廠商】確認您有【" & TxtC02.Text.Trim & "】此廠商。"
                Else
                    LKC02.Text = Fun_App10.Trim(mydt.Rows(0).Item("C02"))
                End If
            Else
                LKC02.Text = ""
            End If

            '進貨人員
            If TxtC11.Text.Trim = "" Then
                ' A blank staff code only adds a message; the lookup below runs only when text is
                ' present.
                tmp = tmp & "請輸入進貨人員。"
            Else

                '員工代號
                Dim Sqltxt As String = ""
                Sqltxt = " select Top 1 A01 from TBA007 Where A01=" & SqlInsert(TxtC11.Text, False) & ""
                strC03 = Fun_GetData(AdoConn1, Sqltxt, False)
                If strC03.Trim = "" Then
                    tmp = tmp & "員工代號不存在!!" & strNewLine2 & "請至【員工】確認您有【" & TxtC11.Text.Trim & "】此員工。"
                Else
                    ' The box takes the A01 value returned by the TBA007 query, so the saved staff
                    ' code is the stored one, not the typed text.
                    TxtC11.Text = strC03
                End If
            End If

            ' The vendor slip and invoice check raises at once with its own message, ahead of any
            ' errors gathered in tmp.
            If Not fun_ck_廠商單號_發票(TxtA01.Text & "", TxtC02.Text & "", txtC15.Text & "", TxtC23.Text & "", MyTitle2) Then
                Err.Description = MyTitle2
                Err.Raise(1)
            End If

            ' Every field message gathered above is raised together as one description.
            If tmp <> "" Then
                Err.Description = tmp
                Err.Raise(1)
            End If

            ' The grand total adds C04, other fees C12, tax C13 and discount C14. A discount must
            ' therefore be negative to reduce the total. For example, 100 + 0 + 5 + (-120) = -15
            ' is rejected.
            If DEC_X(TxtC04.Text) + DEC_X(TxtC12.Text) + DEC_X(TxtC13.Text) + DEC_X(txtC14.Text) < 0 Then
                Err.Description = "錯誤!!本單總計，不得負數。"
                Err.Raise(1)
            End If

            Dim bol4 As Boolean = False
            ' Runs before the transaction opens; bol4 is later tested inside it to decide whether
            ' up_mydt2_purQty runs.
            Dim chk As Boolean = up_mydt2_purQty_msgbox(bol4)

            ' When PuC882 is "B", the shipment number is cleared. A shipment number equal to the
            ' ComboC18 value is also cleared on the next line.
            If PuC882 = "B" Then ComboC06.SelectedValue = "" '出貨單號
            '修正出貨單號自已為自已
            If Fun_App10.Trim(ComboC18.SelectedValue) = Fun_App10.Trim(ComboC06.SelectedValue) Then ComboC06.SelectedValue = ""

            Dim strSql As String = ""

            ' The flag is False while the transaction runs. The inner Finally sets it back to True
            ' whether the save succeeds or fails.
            leDaBiCo_dg1 = False
            Try

                ' The transaction is attached to objCmd, so each command later run through objCmd
                ' takes part in it.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction

                '刪除自動調撥
                If Not pri_刪除自動調撥處理(AdoConn1, TxtA01.Text, MyTitle2) Then
                    Err.Description = MyTitle2
                    Err.Raise(1)
                End If
                ' Cleared so a message from the step above cannot carry into the next one. The two
                ' stock calls below get -1 and the document number, and run before the header and
                ' details are rewritten.
                MyTitle2 = ""

                '先處理庫存主檔
                If Not Fun_App10.fun_whstock(AdoConn1, "TBB015D", "TBB015", True, -1, TxtA01.Text, ComboA02.SelectedValue, MyTitle2) Then
                    Err.Description = MyTitle2
                    Err.Raise(1)
                End If
                '先處理中間倉主檔
                If Not Fun_App10.fun_whstock_GS(AdoConn1, "TBB015GS", "TBB015GS", TxtC01.Text, -1, TxtA01.Text, MyTitle2) Then
                    Err.Description = MyTitle2
                    Err.Raise(1)
                End If
                '再處理已轉廠庫
                If bol4 Then
                    '刪除轉出廠商的貨
                    up_mydt2_purQty()
                End If

                '是退貨,單價為 0
                For Each mydr As DataRow In mydt2.Rows
                    ' Detail rows whose C08 is blank have their price C03 set to 0 before cost and
                    ' detail processing.
                    If (mydr("C08").ToString & "") = "" Then
                        mydr("C03") = 0
                    End If
                Next

                ' Called with "R" before the header and details are rewritten. It is called again
                ' after them with txtA17, which is "A" for a new record and "E" for an edit.
                CostAvg1(AdoConn1, "TBB014", TxtA01.Text.Trim, "1", "R", False)   '成本回寫

                If myDataFlag = 2 Then
                    ' pri_One_Edit_In runs only when an existing document is being edited.
                    If Not pri_One_Edit_In(MyTitle2) Then
                        Err.Description = MyTitle2
                        Err.Raise(1)
                    End If
                End If


                If myDataFlag = 1 Then  '新增時
                    txtA17 = "A"
                    ' The real document number is generated from the date in TxtC01 inside the
                    ' transaction. Every later step is keyed on it through TxtA01.
                    mySN = NumberMY(AdoConn1, "TBB014", "A01", TxtC01.Text, False)
                    TxtA01.Text = mySN
                    '處理存檔SQL

                    Dim strB01 As String
                    ' The values below are positional: A01, A02, then C01 to C40, 42 in all.
                    ' Adding a column means adding it here and among the values at the same
                    ' position.
                    strB01 = " A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,"
                    strB01 = strB01 & "C11,C12,C13,C14,C15,C16,C17,C18,C19,C20,C21,C22,"
                    strB01 = strB01 & "C23,C24,C25,C26,C27,C28,C29,C30"
                    strB01 = strB01 & ",C31,C32,C33,C34,C35"
                    strB01 = strB01 & ",C36,C37,C38,C39,C40"

                    strSql = " insert into TBB014(" & strB01 & ") values ("
                    strSql = strSql & SqlInsert(TxtA01.Text, False) & ","
                    ' A02 is written as "A" for a new record, and txtA17 also serves as the
                    ' CostAvg1 mode after the save.
                    strSql = strSql & SqlInsert(txtA17, False) & ","
                    strSql = strSql & SqlInsert(TxtC01.Text, False) & ","
                    strSql = strSql & SqlInsert(TxtC02.Text, False) & ","
                    strSql = strSql & SqlInsert("", False) & ","
                    ' Throughout, SqlInsert gets True for numeric columns and False for text
                    ' columns.
                    strSql = strSql & SqlInsert(TxtC04.Text, True) & ","
                    strSql = strSql & SqlInsert("0", True) & ","
                    strSql = strSql & SqlInsert(ComboC06.SelectedValue, False) & ","
                    strSql = strSql & SqlInsert("", False) & ","
                    strSql = strSql & SqlInsert("", False) & ","
                    strSql = strSql & SqlInsert(TxtC09.Text, False) & ","
                    strSql = strSql & SqlInsert("", False) & ","
                    strSql = strSql & SqlInsert(TxtC11.Text, False) & ","
                    strSql = strSql & SqlInsert(TxtC12.Text, True) & ","
                    strSql = strSql & SqlInsert(TxtC13.Text, True) & ","
                    strSql = strSql & SqlInsert(txtC14.Text, True) & ","
                    strSql = strSql & SqlInsert(txtC15.Text, False) & ","
                    strSql = strSql & SqlInsert("0", True) & ","
                    strSql = strSql & SqlInsert("0", True) & ","
                    strSql = strSql & String.Format("{0},", SqlInsert(ComboC18.SelectedValue, False))
                    ' C19 holds the time the record is saved, formatted as hours and minutes, for
                    ' example 14:05.
                    strSql = strSql & String.Format("{0},", SqlInsert(Format(TimeOfDay, "HH:mm"), False))      '單據時間
                    strSql = strSql & "0,"           '可回收
                    strSql = strSql & "'',"        '自動編號
                    strSql = strSql & "'Y',"      '可狀態修改
                    strSql = strSql & SqlInsert(TxtC23.Text, False) & ","    '發票
                    strSql = strSql & "0,"  '是否代收貨款
                    strSql = strSql & "0,"  '現金付款
                    strSql = strSql & String.Format("{0},", SqlInsert("", False))
                    strSql = strSql & String.Format("{0},", SqlInsert("", False))
                    strSql = strSql & String.Format("{0},", SqlInsert("", False))
                    strSql = strSql & String.Format("{0},", SqlInsert("", False))
                    If CheckBoxC30.Checked Then
                        strSql = strSql & String.Format("{0},", SqlInsert("Y", False)) 'C30
                    Else
                        strSql = strSql & String.Format("{0},", SqlInsert("", False)) 'C30
                    End If

                    strSql = strSql & String.Format("{0},", SqlInsert("", False))
                    strSql = strSql & String.Format("{0},", SqlInsert("", False))
                    strSql = strSql & String.Format("{0},", SqlInsert(ComboC33.SelectedValue & "", False)) 'C33
                    strSql = strSql & String.Format("{0},", SqlInsert(txtC34.Text, True)) 'C34
                    strSql = strSql & String.Format("{0},", SqlInsert("0", True)) 'C35
                    If ckC36.Checked Then
                        strSql = strSql & String.Format("{0},", SqlInsert("Y", False)) 'C36
                    Else
                        strSql = strSql & String.Format("{0},", SqlInsert("", False)) 'C36
                    End If

                    strSql = strSql & String.Format("{0},", SqlInsert("", False))
                    strSql = strSql & String.Format("{0},", SqlInsert("", False))
                    strSql = strSql & String.Format("{0},", SqlInsert("", False))
                    ' The last value closes the parenthesis of the values list instead of adding a
                    ' comma.
                    strSql = strSql & String.Format("{0})", SqlInsert("0", True))
                End If

                If myDataFlag = 2 Then  '修改時
                    ' An edit rewrites only the listed columns; the others, such as C03, C05, C16,
                    ' C17 and C19, keep their stored values. C22 is always set to 'Y'.
                    txtA17 = "E"

                    '處理更新
                    strSql = " Update TBB014 set "
                    strSql = strSql & "C01=" & SqlInsert(TxtC01.Text, False) & ","
                    strSql = strSql & "C02=" & SqlInsert(TxtC02.Text, False) & ","
                    strSql = strSql & "C04=" & SqlInsert(TxtC04.Text, True) & ","
                    strSql = strSql & "C06=" & SqlInsert(ComboC06.SelectedValue, False) & ","
                    strSql = strSql & "C09=" & SqlInsert(TxtC09.Text, False) & ","
                    strSql = strSql & "C11=" & SqlInsert(TxtC11.Text, False) & ","
                    strSql = strSql & "C12=" & SqlInsert(TxtC12.Text, True) & ","
                    strSql = strSql & "C13=" & SqlInsert(TxtC13.Text, True) & ","
                    strSql = strSql & "C14=" & SqlInsert(txtC14.Text, True) & ","
                    strSql = strSql & "C15=" & SqlInsert(txtC15.Text, False) & ","
                    strSql = strSql & String.Format("C18={0},", SqlInsert(ComboC18.SelectedValue, False))
                    strSql = strSql & "C22='Y',"
                    strSql = strSql & "C23=" & SqlInsert(TxtC23.Text, False) & ","
                    If CheckBoxC30.Checked Then
                        strSql = strSql & String.Format("C30={0},", SqlInsert("Y", False))
                    Else
                        strSql = strSql & String.Format("C30={0},", SqlInsert("", False))
                    End If

                    strSql = strSql & String.Format("C33={0}", SqlInsert(ComboC33.SelectedValue, False)) 'C33
                    strSql = strSql & String.Format(",C34={0}", SqlInsert(txtC34.Text, True)) 'C34
                    If ckC36.Checked Then
                        strSql = strSql & String.Format(",C36={0}", SqlInsert("Y", False)) 'C36
                    Else
                        strSql = strSql & String.Format(",C36={0}", SqlInsert("", False)) 'C36
                    End If

                    ' Single quotes are doubled inline here; for example a value O'B becomes
                    ' 'O''B'. The row is matched on both A01 and A02.
                    strSql = strSql & " where A01='" & TxtA01.Text.Replace("'", "''") & "' and A02='" & CStr(ComboA02.SelectedValue & "").Replace("'", "''") & "'"
                End If
                '執行存檔SQL
                AdoConn1.objCmd.CommandText = strSql
                ' One command runs whichever statement the mode built. If myDataFlag is neither 1
                ' nor 2, strSql is still empty at this point.
                AdoConn1.objCmd.ExecuteNonQuery()

                '處理訂金
                If Not pri_訂金處理(AdoConn1, TxtA01.Text, MyTitle2) Then
                    Err.Description = MyTitle2
                    Err.Raise(1)
                End If
                '處理是否為非進貨商費用
                If Not pri_非進貨商費用處理(AdoConn1, TxtA01.Text, MyTitle2) Then
                    Err.Description = MyTitle2
                    Err.Raise(1)
                End If

                ' Detail rows are written after the header statement has run in the same
                ' transaction.
                If Not DtillUpdate(AdoConn1, MyTitle2) Then
                    Err.Description = MyTitle2
                    Err.Raise(1)
                End If

                '新增單據--建立殘額
                If myDataFlag = 1 Then
                    ' The remaining-balance step runs only for new documents.
                    If Not pri_訂金自動餘額處理(AdoConn1, TxtA01.Text, TxtC02.Text, MyTitle2) Then
                        Err.Description = MyTitle2
                        Err.Raise(1)
                    End If
                End If

                ' The total is checked again on the stored row, now also adding C25 and
                ' subtracting C24, after the deposit, fee and detail steps have run.
                strSql = " select A01 from TBB014 where C04+C12+C13+C14+C25-C24 < 0" '本單總計
                strSql = strSql & " and A01='" & TxtA01.Text.Replace("'", "''") & "' and A02='" & CStr(ComboA02.SelectedValue & "").Replace("'", "''") & "'"

                If Fun_GetData(AdoConn1, strSql, False).Trim <> "" Then
                    Err.Description = "錯誤!!本單總計，不得負數。"
                    Err.Raise(1)
                End If

                ' The save stops only when fun_CkStackedit returns True and also leaves a
                ' non-empty message.
                If myDataFlag = 2 AndAlso PuC24 = "B" AndAlso fun_CkStackedit(AdoConn1, "TBB014", TxtA01.Text.Trim, pub_Update, MyTitle2, "") Then
                    If MyTitle2 <> "" Then
                        Err.Description = MyTitle2
                        Err.Raise(1)
                    End If
                End If

                '刪除記錄
                Dim MyTitle3 As String = ""
                ' MyTitle3 is used for these two calls, apart from MyTitle2.
                If Not ItemInCanCelUp(Name, TxtA01.Text, ComboA02.SelectedValue, MyTitle3) Then
                    Err.Description = MyTitle3
                    Err.Raise(1)
                End If

                '記錄更新與新增記錄
                Dim txtA17Log As String = "N"
                If Not ItemInUpdate(Name, ComboC18.SelectedValue, TxtA01.Text, ComboA02.SelectedValue, TxtC01.Text, TxtC02.Text, MyTitle3, txtA17Log, "") Then
                    Err.Description = MyTitle3
                    Err.Raise(1)
                End If

                ' The second cost write-back, now keyed to the add or edit mode in txtA17.
                CostAvg1(AdoConn1, "TBB014", TxtA01.Text.Trim, "1", txtA17, False)   '成本回寫

                '強制調撥
                If PuC882 = "A" Then
                    Dim txtB10Temp As String = ""
                    If Not fun_RestockToAllocation(AdoConn1, TxtA01.Text, ComboC18.SelectedValue & "", txtB10Temp, MyTitle2) Then
                        ' When PuC882 is "A", a failure is reported with a fixed prefix in front
                        ' of the returned message.
                        Err.Description = "調撥異常，銷單無法執行" & vbCrLf2 & MyTitle2
                        Err.Raise(1)
                    End If
                End If

                '傳票  進貨單
                If Not fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_進貨, TxtA01.Text, MyTitle2) Then
                    Err.Description = MyTitle2
                    Err.Raise(1)
                End If
                ' The delete for this document number runs before the new voucher is added.
                Dim A01ACC_InCode_進貨 As String = ""
                If Not fun_傳票_進貨_Add(AdoConn1, TxtA01.Text, A01ACC_InCode_進貨, MyTitle2) Then
                    Err.Description = MyTitle2
                    Err.Raise(1)
                End If

                '傳票--現金付款
                Dim A01ACC_InCode_整批付款 As String = ""
                ' The cash-payment steps run only when the checkbox is both visible and checked.
                ' PRO_MONEY1_PAY returns A01ACC_InCode_整批付款, which keys the delete and add calls
                ' that follow.
                If CheckBoxPAY1.Visible AndAlso CheckBoxPAY1.Checked Then
                    If Not PRO_MONEY1_PAY(AdoConn1, TxtA01.Text.Trim, A01ACC_InCode_整批付款, TxtC01.Text, fw("進貨單號﹕") & TxtA01.Text.Trim & fw(" 現金付款﹕") & TxtTotal.Text, MyTitle2) Then
                        Err.Description = MyTitle2
                        Err.Raise(1)
                    End If
                    If Not fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_整批付款, A01ACC_InCode_整批付款, MyTitle2) Then
                        Err.Description = MyTitle2
                        Err.Raise(1)
                    End If
                    Dim A01ACC_InCode_付款 As String = ""
                    If Not fun_傳票_付款_Add(AdoConn1, A01ACC_InCode_整批付款, ComboC18.SelectedValue & "", A01ACC_InCode_付款, MyTitle2) Then
                        Err.Description = MyTitle2
                        Err.Raise(1)
                    End If
                End If

                ' A log entry is written only when PuC41 is "Y". An edit's entry also records the
                ' vendor held in pub_od.
                If PuC41 = "Y" Then '記錄--執行過被修改
                    If myDataFlag = 1 Then '記錄--新增
                        strMsg = "A|廠商:" & LKC02.Text.Trim
                        Fun_App.funLog(pufunLog_進貨單, TxtA01.Text.Trim, 0, 0, strMsg, ComboC18.SelectedValue, "", "", "", Nothing, "")
                    Else '記錄--修改
                        strMsg = "E|廠商:" & LKC02.Text.Trim & "(原始廠商:" & pub_od & ")"
                        Fun_App.funLog(pufunLog_進貨單, TxtA01.Text.Trim, 0, 0, strMsg, ComboC18.SelectedValue, "", "", "", Nothing, "")
                    End If
                End If

                ' 釋放資源
                Pub_Free_Sellp(AdoConn1)

                ' 交易確認
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                ' Rollback undoes every command run through the transaction. The error is then
                ' raised again so the outer Catch reports it.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            Finally
                leDaBiCo_dg1 = True
            End Try

            ' 執行成功後動作
            SavePicBox()
            ' Runs only after a successful commit: pictures are saved, and the list table is
            ' emptied so it can be refilled.
            mydt1.Clear()


            If myDataFlag <> 2 Then
                ' For a new record the list query is rebuilt; an edit reuses the existing mycnStr.
                mycnStr = fun_FromTSQL.fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            End If

            '設定資料庫糊狀自動查詢語法
            myDataFlag = 0
            ' By this point myDataFlag has been reset to 0, so the form is in browse mode while
            ' the list is refilled.
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)

            mydtdiff.Clear()
            ' A fresh copy of the reloaded data is kept in mydtdiff.
            mydtdiff = mydt1.Copy
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            ' Rows.Find needs mydt1 to have a primary key of A01 and A02 in that order. A row that
            ' is not found gives an index of -1.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text, ComboA02.SelectedValue}))
            subShowData(True, False)

            Locks()
            SetButtons2(True, True, False, False)
            Exit Sub
        Catch ex As Exception
            ' On failure the grid is bound to mydt2 again so the detail rows stay visible.
            ' myDataFlag is not reset, so the user can correct the data and save again.
            DataGridView1.DataSource = mydt2
            ShowMsg(Me, ex, Err, "", False)
            Exit Sub
        Finally
            sub_FormLoadMose(False)
            ' This runs in Finally, so an owning frmAPToReverseAll has its flag set after both
            ' successful and failed saves.
            If Owner IsNot Nothing AndAlso Owner.Name = "frmAPToReverseAll" Then
                DirectCast(Owner, frmAPToReverseAll).frmItemReceived_bol = True
            End If
        End Try
    End Sub

End Class
