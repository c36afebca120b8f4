' Handles three actions on the goods-received form: deleting the current receipt, running a query
' or copy that reloads the header list, and reacting to clicks in the detail grid. A delete first
' checks the record, asks the user to confirm, then runs a chain of reversal helpers and row
' deletes inside one transaction on AdoConn1. After that it refills mydt1 from mycnStr, the SQL
' text that the query handler saves. Header rows are shared through mydt1, its copy mydtdiff and
' the binding source myRS. Detail rows live in mydt2, which is indexed by the grid's current row
' index.
Imports System.Text

Partial Public Class frmItemReceived
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every failure sets Err.Description and raises, so the outer Catch reports it through
    ''' ShowMsg. Inside the transaction, any raise rolls back the work already done by the earlier
    ''' helpers.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim dr_Detail As New DataTable
        Dim myCheck As String
        Dim myCmd As String
        Dim myVbTemp As String
        ' pvIndex keeps the row position from before the delete, so the same grid index can be
        ' selected again after the reload.
        Dim pvIndex As Integer  '2011/12/16 Mark '2011/12/31 恢復'2012/01/19 取消
        Dim strSQLForSTD4 As New StringBuilder
        Dim pvStr As String ' 2014/1/14
        Try
            ' With no loaded rows there is nothing to delete, so the handler leaves without a
            ' message.
            If myRS.Count <= 0 Then
                Exit Sub
            End If

            ' The delete is refused when the bound record's A01 differs from TxtA01. The SQL below
            ' mixes myRS.Current values with TxtA01.Text, so both must name the same receipt.
            If Fun_App10.Trim(myRS.Current!A01) <> Fun_App10.Trim(TxtA01.Text) Then
                Err.Description = "請重新查詢資料!!資料發生異常!!"
                Err.Raise(1)
                Exit Sub
            End If

            '訂單是否可執行刪除
            myCheck = ChackDataDelete_AppItemInOut(Me.Name, TxtA01.Text, ComboA02.SelectedValue, LabelPAY1.Text)
            ' A non-blank reply from ChackDataDelete_AppItemInOut blocks the delete, and the reply
            ' becomes the error text.
            If Fun_App10.Trim(myCheck) <> "" Then
                Err.Description = myCheck
                Err.Raise(1)
            End If

            ' myCheck is reused as the out message. A False return from CheckCloseDate raises with
            ' whatever text it left there.
            If Not Fun_App10.CheckCloseDate(ComboC18.SelectedValue & "", TxtC01.Text, myCheck, "") Then 'Ex:2008/08/15
                Err.Description = myCheck
                Err.Raise(1)
            End If

            ' Only OK goes on; Cancel drops to the end of the handler with nothing changed.
            myVbTemp = Fun_Days.MsgBox_fw(MBastIn.LanguageText("1219", "") & " " & myRS.Current!A01, MsgBoxStyle.OkCancel, "")
            pvIndex = myRS.Position
            If myVbTemp = MsgBoxResult.Ok Then
                Try
                    ' The helpers below receive AdoConn1, whose command now carries this
                    ' transaction. The Commit at the end or the Rollback in the Catch ends it.
                    AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
                    ' myA06 is the shared out message for every helper below, and each call
                    ' overwrites it before its result is checked.
                    Dim myA06 As String = ""

                    'mybug2014/9/15
                    Dim pvStr001 As String = ""
                    If Not ItemInCanCelUp(Me.Name, TxtA01.Text, ComboA02.SelectedValue, pvStr001) Then
                        Err.Description = pvStr001
                        Err.Raise(1)
                    End If

                    If Not pri_刪除自動調撥處理(AdoConn1, TxtA01.Text, myA06) Then
                        Err.Description = myA06
                        Err.Raise(1)
                    End If

                    ' The stock helpers run with -1 while the TBB015, TBB015GS and TBB014 rows
                    ' still exist, because those rows are deleted only further down.
                    If Not fun_whstock(AdoConn1, "TBB015D", "TBB015", True, -1, TxtA01.Text, ComboA02.SelectedValue, myA06) Then '1.0020130
                        Err.Description = myA06
                        Err.Raise(1)
                    End If
                    If Not fun_whstock_GS(AdoConn1, "TBB015GS", "TBB015GS", TxtC01.Text, -1, TxtA01.Text, myA06) Then '1.0020130
                        Err.Description = myA06
                        Err.Raise(1)
                    End If
                    '2014/2/13 增加處理暫估
                    If puC24 = "B" Then
                        ' Only when puC24 is "B". A True return carrying a non-empty myA06 is
                        ' treated as failure, and a False return is not checked.
                        If fun_CkStackedit(AdoConn1, "TBB014", TxtA01.Text.Trim, pub_Del, myA06, "") Then
                            If myA06 <> "" Then
                                Err.Description = myA06
                                Err.Raise(1)
                            End If
                        End If
                    End If
                    'END:2014/2/13
                    If Not pri_刪除訂金處理(AdoConn1, TxtA01.Text, myA06) Then
                        Err.Description = myA06
                        Err.Raise(1)
                    End If
                    If Not pri_刪除非進貨商費用處理(AdoConn1, TxtA01.Text, myA06) Then 'add 2014/7/2
                        Err.Description = myA06
                        Err.Raise(1)
                    End If
                    Call CostAvg1(AdoConn1, "TBB014", TxtA01.Text.Trim, "1", "D", True) 'Ex:2010/03/20 移到最後；不要影響Autocommit
                    If Not pri_One_Edit_In(myA06) Then 'Ex:2010/03/30
                        Err.Description = myA06
                        Err.Raise(1)
                    End If
                    '檢查並回寫傳票 --2014/1/2
                    If Not fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_進貨, TxtA01.Text, myA06) Then
                        Err.Description = myA06
                        Err.Raise(1)
                    End If

                    ' The builder is cleared, then four deletes are batched into one Exec_SqlMSAC
                    ' call. TBB015 and TBB014 are matched on A01 and A02, while TBB015GS and
                    ' TBB014S are matched on A01 only.
                    strSQLForSTD4.Length = 0
                    pvStr = " Delete From TBB015 Where A01=" & SqlInsert(myRS.Current!A01, False)
                    pvStr = pvStr & " and A02=" & SqlInsert(myRS.Current!A02, False)
                    strSQLForSTD4.AppendLine(pvStr)
                    pvStr = " Delete From TBB015GS Where A01=" & SqlInsert(myRS.Current!A01, False)
                    strSQLForSTD4.AppendLine(pvStr)
                    pvStr = " Delete from TBB014S where A01=" & SqlInsert(TxtA01.Text, False)
                    strSQLForSTD4.AppendLine(pvStr)
                    pvStr = " Delete From TBB014 Where A01=" & SqlInsert(myRS.Current!A01, False)
                    pvStr = pvStr & " and A02=" & SqlInsert(myRS.Current!A02, False)
                    strSQLForSTD4.AppendLine(pvStr)
                    Call Exec_SqlMSAC(AdoConn1, strSQLForSTD4, False, Nothing, Nothing)
                    ' Logging runs only when puC41 is "Y". fun_Del_gdCol_Flag fills pvStrCol from
                    ' mydt2, and funLog records a "D|" entry with the supplier name from LKC02.
                    If puC41 = "Y" Then
                        '紀錄Log略過商品
                        Dim pvStrCol As String = ""
                        Dim pvStrColB As String = ""
                        fun_Del_gdCol_Flag(mydt2, "C01Name", "C04", "商品", pvStrCol, pvStrColB)
                        Call funLog(pufunLog_進貨單, TxtA01.Text.Trim, 0, 0, "D|" & LKC02.Text.Trim, ComboC18.SelectedValue, "", pvStrCol, "", Nothing, "")
                        'END:與進貨單看是要幾行來 Log
                    End If
                    '2015/11/25 複製明細 \降交期
                    Call Pub_Free_Sellp(AdoConn1)

                    ' Commit is reached only after every helper and the batch delete have
                    ' succeeded.
                    AdoConn1.objCmd.Transaction.Commit()
                Catch ex As Exception
                    ' The Rollback undoes every step above. Err.Description is kept, so the outer
                    ' Catch shows the failing helper's message.
                    AdoConn1.objCmd.Transaction.Rollback()
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try
                ' The header table is refilled with mycnStr, the last query's SQL, and mydtdiff
                ' becomes a fresh copy so it matches the reloaded rows.
                mydt1.Clear()
                AdoConn1.objCmd.CommandText = mycnStr
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(mydt1)
                mydtdiff.Clear()
                mydtdiff = mydt1.Copy
                myRS.DataSource = mydt1
                myRS.MoveLast()
                myRS.ResetBindings(False)    'add 2011/11/9        '2011/12/16 取消 '2011/12/31 恢復
                '***********************
                '2011/12/16 增加則試顯示 '2011/12/31 mark
                Try
                    ' If pvIndex no longer points at a row, any exception falls to the Catch,
                    ' which selects row 0. A failure there is swallowed.
                    myRS.Position = pvIndex
                    Call subShowData(True, False)
                    ' A position of -1 means no header rows remain after the delete, so no grid
                    ' row is selected.
                    If myRS.Position = -1 Then
                        Exit Sub
                    End If
                    DataGridView1.Rows(pvIndex).Selected = True
                    DataGridView1.CurrentCell = DataGridView1.Rows(pvIndex).Cells(0)
                Catch ex As Exception
                    Try
                        myRS.Position = 0
                        Call subShowData(True, False)
                        DataGridView1.Rows(0).Selected = True
                        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
                    Catch ex1 As Exception

                    End Try
                End Try
                '***********************
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the query and copy buttons. The sender's Name decides the copy flag passed to
    ''' subShowData, and the CType needs the sender to be a ToolStripButton.
    ''' </summary>
    Private Sub Cquest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cquest.Click, Ccopy.Click
        Dim pvAryField() As String = Nothing
        Dim pvAryValue() As Double = Nothing
        Dim pvAryWhere() As String = Nothing
        Dim pvAryWhereE() As String = Nothing
        Dim pvStr As String = ""
        Dim pvStrSQL As String = ""
        pvStr = MBastIn.LanguageText("1298", "")

        pvStrSQL = fun_FormSQL(Me, pvAryField, pvAryValue, pvAryWhere, pvAryWhereE, False, "", False)
        ' fun_FormSQL fills the arrays from the form, and gHelp shows the query dialog. The table
        ' is reloaded only when gHelp returns True.
        If frmItemReceivedQuest.gHelp(pvStr, pvStrSQL, pvAryField, pvAryValue, pvAryWhere, pvAryWhereE, "A", ComboC18.SelectedValue & "") Then
            mydt1.Clear()
            ' mycnStr is rebuilt here, so a later delete refills mydt1 with this same filter.
            mycnStr = fun_FormSQL_QuestToForm(Me.Name, pvAryWhereE, False, "", "")
            '2018/2/5
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            mydtdiff.Clear()
            mydtdiff = mydt1.Copy

            myRS.DataSource = mydt1
            myRS.ResetBindings(False)

            '定位資料位置
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {pvAryWhere(1), pvAryWhere(5)}))
            If CType(sender, ToolStripButton).Name = "Ccopy" Then
                Call subShowData(True, True)
            Else
                Call subShowData(True, False)
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim pvCol As Integer
        pvCol = e.ColumnIndex
        Dim selectRow As DataRow

        ' A click on the header of column 0 only shows a usage hint.
        If pvCol = 0 AndAlso e.RowIndex < 0 Then
            MsgBox_fw("商品名稱任意列點擊2下，即可新增多筆商品。", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        Try
            If DataGridView1.RowCount <= 0 Then Exit Sub '畫面參考設定
            If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub '畫面參考設定
            '說明:
            '1.欄位選到 品號
            '2.欄位選到 品名
            '3.欄位選到 備註

            If e.RowIndex < 0 Then Exit Sub
            '增加標頭不處理
            '-----------------------------------------------
            '避免拉出新行
            Select Case pvCol  '避免輸入商品代號\名稱直接拉出新行 Ex：2008/08/15
                Case ColC01
                    ' A lone blank row does nothing. Otherwise the product name must also be
                    ' filled before prnItemList opens for the row's product code.
                    If mydt2.Rows.Count = 1 And Fun_App10.Trim(mydt2.Rows(DataGridView1.CurrentRow.Index).Item(ColC01)) = "" Then
                        Exit Sub
                    Else
                        If Fun_App10.Trim(mydt2.Rows(DataGridView1.CurrentRow.Index).Item(ColC01Name)) = "" Then
                            Exit Sub
                        End If
                        Dim myhelp As New prnItemList
                        myhelp.Owner = Me
                        myhelp.gHelp(mydt2.Rows(DataGridView1.CurrentRow.Index).Item(ColC01).ToString.Trim, ComboC18.SelectedValue, "0")
                    End If
                Case ColC01Name '2009/5/5 增加 01/27 之前單頭有兩個庫別需
                    ' Multi-item selection here works only when puC9001 is "A".
                    If puC9001 <> "A" Then '判斷
                        Exit Sub
                    End If
                    Try
                        ' leDaBiCo_dg1 stays False during the bulk add. The Finally sets it back
                        ' to True even on the Exit Sub or an exception.
                        leDaBiCo_dg1 = False
                        ' When myDataFlag is 0, this column does nothing.
                        If myDataFlag = 0 Then Exit Sub

                        '說明:按下F9叫出
                        Dim pvAryString() As String = Nothing
                        Dim pvOutCode As String = ""
                        ' The chosen items are added through SaleCodeAdd. A non-empty pvOutCode
                        ' replaces TxtC02, and LKC02 is then filled from TBA006.C02 for that code.
                        If frmItemSelectAll.gHelp(pvAryString, "1", "2", ComboA02.SelectedValue, pvOutCode, ComboC18.SelectedValue, False, "", Me, Nothing, False, "", False) Then ' "C01Name"
                            Call SaleCodeAdd(pvAryString, pvOutCode, Nothing, False, 1, 0, "", "", "", True)
                            '回寫供應商
                            If pvOutCode <> "" Then TxtC02.Text = pvOutCode
                            Dim mypry As String = " select C02 from TBA006 where A01={0}"
                            mypry = String.Format(mypry, SqlInsert(TxtC02.Text.Trim, False))
                            LKC02.Text = Fun_GetData(AdoConn1, mypry, False)
                            'END:
                            '2010/11/12 在沒有條碼時設定;如有需要調整再拿掉
                            If TxtC02.Text.Trim = "" Then getsupinbarcode("A", pvAryString(0)) 'END:2010/11/12
                            dg1_DataBindingComplete_sub()
                        End If
                        ' SamMoney runs whether or not the selection dialog was confirmed.
                        ' Exceptions in this block are swallowed by the empty Catch.
                        Call SamMoney(prosum, allsum) '2014/11/6
                    Catch ex As Exception
                    Finally
                        leDaBiCo_dg1 = True
                    End Try
                Case Col_GS4
                    If myDataFlag = 0 Then Exit Sub
                    Dim strItem As String

                    strItem = Fun_App10.Trim(mydt2.Rows(DataGridView1.CurrentRow.Index).Item(Col_GS4))
                    ' The date picker is seeded with the cell's current text, and its result
                    ' replaces the cell value.
                    mydt2.Rows(DataGridView1.CurrentRow.Index).Item(Col_GS4) = SelectDate(strItem, "", True, False, False)

                Case ColLocaEdit
                    If myDataFlag = 0 Then Exit Sub
                    Dim pvStr As String = ""
                    Dim pvStr1 As String = ""
                    Dim pvStk As String = ""

                    ' ColLocaEdit needs a product code. After frmStand closes, the first T028C.C02
                    ' linked through T020C.C12 for that product and the ComboC18 value is written
                    ' to the clicked row's ColLoca cell.
                    pvStr1 = Fun_App10.Trim(mydt2.Rows(DataGridView1.CurrentRow.Index).Item(ColC01))
                    Dim myStand As New frmStand
                    If pvStr1 = "" Then
                        MsgBox_fw("請先選取商品代號", MsgBoxStyle.OkOnly, "")
                        Exit Sub
                    End If
                    myStand.gHelp(pvStr1, ComboC18.SelectedValue)

                    pvStr = " select top 1 b.C02 as stsp from T020C a "
                    pvStr = pvStr + " inner join T028C b on a.C12=b.C01"
                    pvStr = pvStr + String.Format(" where a.C01={0}", SqlInsert(pvStr1, False))
                    pvStr = pvStr + String.Format(" and b.C03={0}", SqlInsert(ComboC18.SelectedValue, False))
                    '-----------------------------------------------------------------------------------------
                    DataGridView1.Rows(e.RowIndex).Cells(ColLoca).Value = AdoConn1.GetData(AdoConn1, pvStr, False)
            End Select

            Exit Sub

        Catch ex As Exception
            ' Any error in the grid handling is shown through Err.Description.
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub

End Class
