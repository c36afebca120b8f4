' Handles the Update button for a receiving document. It checks the header fields and looks up the
' vendor and staff codes, gathering every problem before stopping. It then opens one transaction
' on AdoConn1 and runs these steps in order: reverse stock, recalculate cost averages, insert or
' update TBB014 (myDataFlag 1 adds, 2 edits), handle deposits and day jumps, recheck the total,
' update items and vouchers, record any cash payment, and write the log. The transaction is
' committed only after all of these succeed. Each failure uses Err.Raise: inside the transaction
' the inner Catch rolls back and raises again, and the outer Catch shows the message; after a
' commit the form reloads mydt1 and returns to the saved row.
Partial Public Class frmBOMItemReceived
    Inherits System.Windows.Forms.Form

    Private Sub cmdUpdate_Click(sender As System.Object, e As System.EventArgs) Handles cmdUpdate.Click
        Dim PassCls As String = ""
        Dim myStr1, mystrQuery As String
        Dim myStr_code As String = ""
        Dim myNewNo As String = ""
        Dim strsql As String
        Dim err_msg As String = ""
        Dim mydtq As DataTable
        Dim myDR As DataRow

        Dim Temp2 As String = ""
        Dim ret2 As String = ""
        Dim CostAvg_flag As String = ""

        Try
            ' In add mode the key box gets a fixed placeholder, because the real number is only
            ' taken from NumberMY inside the transaction at 112.
            If myDataFlag = 1 Then
                txtA01.Text = "自動編號"
            End If

            ' Any non-blank reason returned blocks the save; Err.Raise(1) with the text in
            ' Err.Description jumps to the outer Catch, which passes it to ShowMsg.
            PassCls = Fun_App.ChackDataDelete_AppItemInOut(Me.Name, txtA01.Text, ComboA02.SelectedValue, LabelPAY1.Text)
            If Trim(PassCls) <> "" Then
                Err.Description = PassCls
                Err.Raise(1)
            End If

            ' The date is checked against the close date for the chosen C18 value, and a False
            ' result stops the save before anything is written.
            If Fun_App10.CheckCloseDate(ComboC18.SelectedValue & "", TxtC01.Text, PassCls, "") = False Then
                Err.Description = PassCls
                Err.Raise(1)
            End If


            ' EndEdit commits the cell still being typed so the row loop at 98 sees its value.
            DataGridView1.EndEdit()

            ' The checks append to PassCls instead of stopping at the first problem, so the user
            ' sees them all at once when the text is raised at 73.
            PassCls = ChackFun.ChackDay(TxtC01.Text, "日期", True)
            PassCls += ChackFun.ChackData(TxtC02.Text, "廠商編號", ColC09, False)
            PassCls += ChackFun.ChackData(TxtC09.Text, "備註", 3000, False)
            PassCls += ChackFun.ChackNumeric(TxtC12.Text, "其他費用", 9, False)
            PassCls += ChackFun.ChackNumeric(TxtC13.Text, "稅額", 9, False)
            PassCls += ChackFun.ChackNumeric(txtC14.Text, "總額折扣", 9, False)
            PassCls += ChackFun.ChackData(txtC15.Text, "廠商單號", 255, False)
            PassCls += ChackFun.ChackData(ComboC18.SelectedValue & "", LabC18.Text, 5, True)

            ' A blank vendor code is accepted and only clears the name label. A non-blank code
            ' must exist in TBA006, and its C02 fills LKC02, which the log text at 288 reuses.
            If TxtC02.Text.Trim() <> "" Then
                mydtq = New DataTable
                strsql = " select A01,C01,C02 from TBA006 Where A01=" & SqlInsert(TxtC02.Text, False) & ""
                mydtq = AdoConn1.GetDataTable(AdoConn1, strsql, err_msg)
                If mydtq.Rows.Count <= 0 Then
                    LKC02.Text = ""
                    PassCls += "此廠商編號不存在!!" & vbCrLf2 & "請至【廠商】確認您有【" & myStr_code.Trim() & "】此廠商。"
                Else
                    LKC02.Text = Trim(mydtq.Rows(0)("C02"))
                End If
            Else
                LKC02.Text = ""
            End If

            ' Receiving staff is required; when found in TBA007, the box is rewritten with the
            ' stored A01 value.
            If TxtC11.Text.Trim() = "" Then
                PassCls += "請輸入進貨人員。"
            Else
                strsql = " select Top 1 A01 from TBA007 Where A01=" & SqlInsert(TxtC11.Text, False) & ""
                myStr_code = fun_GetData(AdoConn1, strsql, False)
                If myStr_code.Trim() = "" Then
                    PassCls += "員工代號不存在!!" & strNewLine2 & "請至【員工】確認您有【" & myStr_code.Trim() & "】此員工。"
                Else
                    TxtC11.Text = myStr_code
                End If
            End If

            If PassCls <> "" Then
                Err.Description = PassCls
                Err.Raise(1)
            End If

            ' The form-side total is C04+C12+C13+C14. For example, goods 100, other fees 0, tax 5
            ' and discount -120 give -15, which stops here; the SQL check at 223 repeats the rule
            ' after the writes.
            If (DEC_X(TxtC04.Text) + DEC_X(TxtC12.Text) + DEC_X(TxtC13.Text) + DEC_X(txtC14.Text)) < 0 Then
                Err.Description = "錯誤!!本單總計，不得負數。"
                Err.Raise(1)
            End If

            Dim tmpStr As String = ""
            Dim fs1 As System.Exception

            ' mystrQuery stays empty unless myDataFlag is 1 or 2.
            mystrQuery = ""
            Try
                ' Every write from here to the Commit at 299 shares this transaction through
                ' AdoConn1.objCmd, so one failure undoes them all.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction

                tmpStr = ""
                ' This runs with -1 for the current key before the header is rewritten; tmpStr
                ' receives the failure text.
                If Fun_App10.fun_whstock(AdoConn1, "TBB015D", "TBB015", True, -1, txtA01.Text, ComboA02.SelectedValue, tmpStr) = False Then
                    Err.Description = tmpStr
                    Err.Raise(1)
                End If

                up_mydt2_purQty()

                ' Rows with an empty C08 get C03 set to 0 before the grid is bound to mydt2 again.
                For Each myDr In mydt2.Rows
                    If myDr("C08").ToString & "" = "" Then
                        myDr("C03") = 0
                    End If
                Next

                DataGridView1.DataSource = mydt2


                ' CostAvg1 runs twice: here with "R" before the header is written, and at 247 with
                ' "A" or "E" after the items are updated.
                CostAvg1(AdoConn1, "TBB014", txtA01.Text.Trim, "1", "R", False)


                ' The new number comes from NumberMY, based on the TxtC01 date, and replaces the
                ' placeholder; every later step uses it as A01.
                If myDataFlag = 1 Then '新增 
                    CostAvg_flag = "A"
                    myNewNo = NumberMY(AdoConn1, "TBB014", "A01", TxtC01.Text, False)
                    txtA01.Text = myNewNo
                    '---------------資料
                    myStr1 = " A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,"
                    ' The list names 42 columns (A01, A02, C01 to C40). The values below match it
                    ' one to one in order, so adding a column needs a value at the same position.
                    myStr1 += "C11,C12,C13,C14,C15,C16,C17,C18,C19,C20,C21,C22,"
                    myStr1 += "C23,C24,C25,C26,C27,C28,C29,C30"

                    myStr1 += ",C31,C32,C33,C34,C35"
                    myStr1 += ",C36,C37,C38,C39,C40"

                    '---------------資料
                    mystrQuery = " insert into TBB014(" & myStr1 & ") values ("

                    mystrQuery &= SqlInsert(txtA01.Text, False) & ","
                    ' New rows always get A02 = "A"; edit mode uses ComboA02 in its WHERE clause
                    ' instead.
                    mystrQuery &= SqlInsert("A", False) & ","         '代號
                    mystrQuery &= SqlInsert(TxtC01.Text, False) & ","
                    mystrQuery &= SqlInsert(TxtC02.Text, False) & ","

                    mystrQuery &= SqlInsert("", False) & ","
                    mystrQuery &= SqlInsert(TxtC04.Text, True) & ","
                    mystrQuery &= SqlInsert("0", True) & ","
                    mystrQuery &= SqlInsert("", False) & ","
                    mystrQuery &= SqlInsert("", False) & ","
                    mystrQuery &= SqlInsert("", False) & ","
                    mystrQuery &= SqlInsert(TxtC09.Text, False) & ","
                    mystrQuery &= SqlInsert("", False) & ","
                    mystrQuery &= SqlInsert(TxtC11.Text, False) & ","
                    mystrQuery &= SqlInsert(TxtC12.Text, True) & ","
                    mystrQuery &= SqlInsert(TxtC13.Text, True) & ","
                    mystrQuery &= SqlInsert(txtC14.Text, True) & ","
                    mystrQuery &= SqlInsert(txtC15.Text, False) & ","
                    mystrQuery &= SqlInsert("0", True) & ","
                    mystrQuery &= SqlInsert("0", True) & ","
                    mystrQuery &= $"{SqlInsert(ComboC18.SelectedValue, False)},"
                    ' C19 holds the save time as HH:mm.
                    mystrQuery &= $"{SqlInsert(Format(TimeOfDay, "HH:mm"), False)},"
                    mystrQuery &= "0,"
                    mystrQuery &= "'',"
                    ' C22 is written as "Y" here and again by the update at 191.
                    mystrQuery &= "'" & "Y" & "',"
                    mystrQuery &= SqlInsert(TxtC23.Text, False) & ","
                    ' C24 and C25 start at 0 and are part of the total check at 223.
                    mystrQuery &= "0,"
                    mystrQuery &= "0,"
                    mystrQuery &= $"{SqlInsert("", False)},"
                    mystrQuery &= $"{SqlInsert("", False)},"
                    mystrQuery &= $"{SqlInsert("", False)},"
                    mystrQuery &= $"{SqlInsert("", False)},"

                    ' C30 is "Y" when the box is checked and empty otherwise; the update at 194
                    ' follows the same rule.
                    If CheckBoxC30.Checked Then
                        mystrQuery &= $"{SqlInsert("Y", False)},"
                    Else
                        mystrQuery &= $"{SqlInsert("", False)},"
                    End If

                    mystrQuery &= $"{SqlInsert("", False)},"
                    mystrQuery &= $"{SqlInsert("", False)},"
                    mystrQuery &= $"{SqlInsert("", False)},"
                    mystrQuery &= $"{SqlInsert("0", True)},"
                    mystrQuery &= $"{SqlInsert("0", True)},"
                    mystrQuery &= $"{SqlInsert("", False)},"
                    mystrQuery &= $"{SqlInsert("", False)},"
                    mystrQuery &= $"{SqlInsert("", False)},"
                    mystrQuery &= $"{SqlInsert("", False)},"
                    mystrQuery &= $"{SqlInsert("0", True)})"
                End If

                ' Edit mode rewrites only the listed columns. C24, C25 and the other fixed insert
                ' values are left as stored, and the row is found by A01 plus A02.
                If myDataFlag = 2 Then '修改
                    CostAvg_flag = "E"
                    mystrQuery = " Update TBB014 set "
                    mystrQuery &= "C01=" & SqlInsert(TxtC01.Text, False) & ","
                    mystrQuery &= "C02=" & SqlInsert(TxtC02.Text, False) & ","
                    mystrQuery &= "C04=" & SqlInsert(TxtC04.Text, True) & ","
                    mystrQuery &= "C06=" & SqlInsert("", False) & ","
                    mystrQuery &= "C09=" & SqlInsert(TxtC09.Text, False) & ","
                    mystrQuery &= "C11=" & SqlInsert(TxtC11.Text, False) & ","
                    mystrQuery &= "C12=" & SqlInsert(TxtC12.Text, True) & ","
                    mystrQuery &= "C13=" & SqlInsert(TxtC13.Text, True) & ","
                    mystrQuery &= "C14=" & SqlInsert(txtC14.Text, True) & ","
                    mystrQuery &= "C15=" & SqlInsert(txtC15.Text, False) & ","
                    mystrQuery &= $"C18={SqlInsert(ComboC18.SelectedValue, False)},"

                    mystrQuery &= "C22='" & "Y" & "',"
                    mystrQuery &= "C23=" & SqlInsert(TxtC23.Text, False) & ","

                    If CheckBoxC30.Checked Then '檢驗
                        ' No trailing comma is added here because the WHERE clause follows
                        ' directly.
                        mystrQuery &= $"C30={SqlInsert("Y", False)}"
                    Else
                        mystrQuery &= $"C30={SqlInsert("", False)}"
                    End If

                    mystrQuery &= " where A01=" & SqlInsert(txtA01.Text, False) & " and A02=" & SqlInsert(ComboA02.SelectedValue, False)

                End If

                ' One call runs whichever insert or update was built above.
                AdoConn1.objCmd.CommandText = mystrQuery
                AdoConn1.objCmd.ExecuteNonQuery()

                '---------訂金處理---
                If pri_訂金處理(AdoConn1, txtA01.Text, ret2) = False Then
                    Err.Description = ret2
                    Err.Raise(1)
                End If
                '---------訂金處理----


                '-----------跳日------
                If DtillUpdate(AdoConn1, ret2) = False Then
                    Err.Description = ret2
                    Err.Raise(1)
                End If
                '-----------跳日------


                mystrQuery = " select A01 from TBB014 where C04+C12+C13+C14+C25-C24 < 0"
                ' Unlike the check at 78, this one adds C25 and subtracts C24; any returned A01
                ' means the stored total is negative.
                mystrQuery &= " and A01=" & SqlInsert(txtA01.Text, False) & " and A02=" & SqlInsert(ComboA02.SelectedValue, False)

                myStr_code = fun_GetData(AdoConn1, mystrQuery, False)
                If myStr_code.Trim <> "" Then
                    Err.Description = "錯誤!!本單總計，不得負數。"
                    Err.Raise(1)
                End If


                ' PassCls is cleared because ItemInCanCelUp reports its failure text through it.
                PassCls = ""
                If Fun_App.ItemInCanCelUp(Me.Name, txtA01.Text, ComboA02.SelectedValue, PassCls) = False Then
                    Err.Description = PassCls
                    Err.Raise(1)
                End If


                Dim Alldata As String = "N"
                If Fun_App.ItemInUpdate(Me.Name, ComboC18.SelectedValue, txtA01.Text, ComboA02.SelectedValue, TxtC01.Text, TxtC02.Text, PassCls, Alldata, "") = False Then
                    Err.Description = PassCls
                    Err.Raise(1)
                End If


                CostAvg1(AdoConn1, "TBB014", txtA01.Text.Trim, "1", CostAvg_flag, False)

                ' The receiving voucher is deleted first, and the add only runs once the delete
                ' succeeds.
                If fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_進貨, txtA01.Text, err_msg) = False Then
                    Err.Description = err_msg
                    Err.Raise(1)
                Else
                    Temp2 = ""
                    If fun_傳票_進貨_Add(AdoConn1, txtA01.Text, Temp2, err_msg) = False Then '進貨單號
                        Err.Description = err_msg
                        Err.Raise(1)
                    End If
                End If

                '付現
                Dim var_TWHCode As String = ""
                Dim fun_var_err_msg As String = ""
                ' Cash payment runs only when the checkbox is both visible and checked.
                ' PRO_MONEY1_PAY fills var_TWHCode, which then keys the same delete-then-add
                ' voucher pattern for the batch payment.
                If Me.CheckBoxPAY1.Visible = True Then
                    If CheckBoxPAY1.Checked = True Then
                        If PRO_MONEY1_PAY(AdoConn1, txtA01.Text.Trim, var_TWHCode, TxtC01.Text, fw("進貨單號﹕") &
                       txtA01.Text.Trim & fw(" 現金付款﹕") & TxtTotal.Text, fun_var_err_msg) = False Then
                            Err.Description = fun_var_err_msg
                            Err.Raise(1)
                        Else
                            '整批付款︰記帳
                            If fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_整批付款, var_TWHCode, err_msg) = False Then
                                Err.Description = err_msg
                                Err.Raise(1)
                            Else
                                Temp2 = ""
                                If fun_傳票_付款_Add(AdoConn1, var_TWHCode, ComboC18.SelectedValue & "", Temp2, err_msg) = False Then
                                    Err.Description = err_msg
                                    Err.Raise(1)
                                End If
                            End If
                        End If
                    End If
                End If

                ' Logging only happens when PuC41 is "Y". Add mode logs "A|" with the vendor name;
                ' edit mode logs "E|" with the new name plus pub_od.
                If PuC41 = "Y" Then
                    Dim mytmp As String = ""
                    If myDataFlag = 1 Then
                        mytmp = "A|廠商:" & LKC02.Text.Trim
                        Call Fun_App.funLog(Me.Name, txtA01.Text.Trim, 0, 0, mytmp, ComboC18.SelectedValue, "", "", "", Nothing, "")
                    Else
                        '更新入log檔
                        mytmp = "E|廠商:" & LKC02.Text.Trim & "(原始廠商:" & pub_od & ")"

                        Call Fun_App.funLog(Me.Name, txtA01.Text.Trim, 0, 0, mytmp, ComboC18.SelectedValue, "", "", "", Nothing, "")
                    End If
                End If
                Call Fun_App9.Pub_Free_Sellp(AdoConn1)

                ' Commit is reached only after every step above has succeeded.
                AdoConn1.objCmd.Transaction.Commit()

                ' SavePicBox runs after the commit, outside the transaction.
                SavePicBox()


            Catch ex As Exception
                fs1 = ex
                ' Rollback undoes every write made since 88, then Err.Raise passes the failing
                ' step's description on to the outer handler.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description

                Err.Raise(1)
            End Try


            ' The grid data is reloaded. Edit mode reuses the current mycnStr, other modes rebuild
            ' it, and setting myDataFlag to 0 returns the form to browse mode.
            mydt1.Clear()

            If myDataFlag <> 2 Then
                mycnStr = fun_FromTSQL.fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            End If
            myDataFlag = 0
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)

            mydtdiff.Clear()
            ' mydtdiff gets a separate copy of the freshly loaded rows.
            mydtdiff = mydt1.Copy
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            ' Rows.Find needs mydt1 to have a two-part primary key matching (A01, A02), so the
            ' binding lands on the row just saved.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {txtA01.Text, ComboA02.SelectedValue}))

            Call subShowData(True, False)
            Locks()

            SetButtons2(1, 1, 0, 0)

        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Finally runs after both success and failure, so an owning frmAPToReverseAll always
            ' has its flag set.
            If Not (Me.Owner Is Nothing) AndAlso Me.Owner.Name = "frmAPToReverseAll" Then
                CType(Me.Owner, frmAPToReverseAll).frmItemReceived_bol = True
            End If
        End Try

    End Sub

End Class
