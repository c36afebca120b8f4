' Supports the goods-received form. Its main job is to match the item rows in mydt2 against the
' chosen vendor's open purchase-order lines, either by asking the user whether to load them or by
' splitting each row's quantity across those lines. Both purchase-order routines run the same
' query, and both act only when no row of mydt2 has a C08 value. cmdPurClear_Click blanks C08, C09
' and C10 on every row, which makes that condition true again. The other handlers toggle the
' cost-spreading checkbox, print the TBB014 record through one of three Excel routines, reload the
' header after C09 is edited in frmMessage, and open the routing data in frmDepData.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing.Color

Partial Public Class frmItemReceived
    Inherits System.Windows.Forms.Form

    '專案的暫存檔--進貨--主檔明細資料--

    '途程資料

    '自動代入所有的採購單，顯示採購單號
    Private Sub up_mydt2_purQty()
        Dim myTBB022 As New DataTable
        Dim myTBB023Des As New DataTable
        Dim sSQL As New Text.StringBuilder
        Dim myErrStr As String = ""
        Dim sPurBuyNo As String = ""
        ' Runs only when no detail row has C08 filled, so rows already linked to an order are
        ' never split again.
        If (From x In mydt2 Where Trim(x.Item("C08") & "") <> "").Count = 0 Then
            Dim mycolC01 = mydt2.AsEnumerable.GroupBy(Function(x) x.Item("C01") & "")
            If mycolC01.Count > 0 Then
                For Each x In mycolC01
                    ' Each distinct C01 is quoted through SqlInsert and joined with commas to form
                    ' the IN list; the trailing comma is trimmed below.
                    sPurBuyNo = sPurBuyNo & String.Format("{0},", SqlInsert(x.Key.ToString.Trim, False))
                Next
                If sPurBuyNo <> "" Then
                    sPurBuyNo = sPurBuyNo.Substring(0, sPurBuyNo.Length - 1)
                End If
                sSQL.Clear()
                ' Returns every purchase line with quantity still receivable (C03 minus C06 above
                ' zero) for the vendor in TxtC02 and the listed items, on headers not flagged
                ' C06='Y' and dated no later than TxtC01; ordering by item and then date fills
                ' older orders first.
                sSQL.AppendLine("select a.A01,a.A02,b.A03,b.C01,b.C03 as 採購數,b.C03-b.C06 as 可進貨餘額,b.C04 as 採購單價")
                sSQL.AppendLine("from TBB022 a inner join TBB023 b on a.A01=b.A01")
                sSQL.AppendLine("where(b.C03-b.C06>0) and a.C06<>'Y' ")
                sSQL.AppendLine(String.Format("and a.C02={0}", SqlInsert(TxtC02.Text.Trim, False)))
                sSQL.AppendLine(String.Format("and b.C01 in ({0})", sPurBuyNo))
                sSQL.AppendLine(String.Format("and a.C01<={0}", SqlInsert(TxtC01.Text, False)))
                sSQL.AppendLine("order by b.C01,a.C01")
                myTBB022 = AdoConn1.GetDataTable(AdoConn1, sSQL.ToString, myErrStr)
                If myErrStr <> "" Then
                    Err.Description = myErrStr
                    ' There is no Try here, so a query error propagates to the caller.
                    Err.Raise(1)
                End If
                If myTBB022.Rows.Count > 0 Then
                    Dim App_C01Z As String = ""
                    Dim mx As Integer = 0
                    ' Copy followed by Clear gives an empty table with mydt2's columns, which
                    ' collects the rebuilt rows.
                    myTBB023Des = mydt2.Copy
                    myTBB023Des.Clear()
                    Dim dblCostFee As Integer = 0
                    Dim myPurBuyQ As Integer = 0
                    Dim Flag01Do As Boolean = True
                    '一筆採購單採購數量
                    Dim myPurQty As Integer = 0
                    ' Sorting by C01 keeps all rows of one item together; the counters reset only
                    ' when the item changes, so later rows of the same item continue where earlier
                    ' rows stopped.
                    For Each sdr In (From x In mydt2 Order By x.Item("C01")).CopyToDataTable.Rows
                        If App_C01Z <> Trim(sdr("C01") & "") Then
                            myPurQty = 0
                            mx = 0
                            myPurBuyQ = 0
                            Flag01Do = True
                            dblCostFee = 0
                        End If
                        ' dblCostFee holds the row's quantity (C04) that is not yet allocated, not
                        ' a cost.
                        dblCostFee = dblCostFee + sdr("C04")
                        App_C01Z = Trim(sdr("C01") & "")
                        '取得有幾筆採購單　mx=幾筆的單號數 
                        If ((From s In myTBB022 Where s.Item("C01") = App_C01Z).Skip(mx).Count > 0) Then
                            Dim myPoData As DataTable = (From s In myTBB022 Where s.Item("C01") = App_C01Z).Skip(mx).CopyToDataTable
                            ' myPurQty is the item's total open quantity; it is summed only when
                            ' it is zero, that is, at the start of an item or after every earlier
                            ' line was used.
                            If myPurQty = 0 Then
                                '加總同一個商品的採購數
                                Dim mylngPurQty = Aggregate m1 In myPoData Into Sum(Convert.ToDouble(m1.Item("可進貨餘額")))
                                myPurQty = CInt(mylngPurQty)
                            End If

                            For j As Integer = 0 To myPoData.Rows.Count - 1
                                ' Flag01Do is False when the previous row only partly used the
                                ' current line; myPurBuyQ then already holds that line's leftover
                                ' and must not be added again.
                                If Flag01Do Then
                                    '第一筆為採購數量
                                    myPurBuyQ = myPurBuyQ + CDbl_X(myPoData(j).Item("可進貨餘額"))
                                End If
                                ' Example with a row of 10 and open lines of 6 and 8: the first
                                ' line takes 6 and mx becomes 1, then the second takes 4 and
                                ' leaves 4 in myPurBuyQ with Flag01Do False. A following row of 5
                                ' takes that 4, myPurQty reaches 0, and the last 1 is written
                                ' without an order below.
                                If dblCostFee >= myPurBuyQ Then
                                    set_DtData(True, myTBB023Des, sdr, CInt(myPoData(j).Item("採購數")), CDbl_X(myPoData(j).Item("採購單價")), myPurBuyQ, myPoData(j).Item("A01"), myPoData(j).Item("A03"))
                                    dblCostFee = dblCostFee - myPurBuyQ
                                    myPurQty = myPurQty - myPurBuyQ
                                    myPurBuyQ = 0
                                    Flag01Do = True
                                    mx = mx + 1
                                Else
                                    set_DtData(True, myTBB023Des, sdr, CInt(myPoData(j).Item("採購數")), CDbl_X(myPoData(j).Item("採購單價")), dblCostFee, myPoData(j).Item("A01"), myPoData(j).Item("A03"))
                                    myPurBuyQ = myPurBuyQ - dblCostFee
                                    myPurQty = myPurQty - dblCostFee
                                    dblCostFee = dblCostFee - dblCostFee
                                    Flag01Do = False
                                End If
                                ' Once every open line is used, the remainder is written without
                                ' an order number, priced from the row's own C05.
                                If myPurQty = 0 And dblCostFee > 0 Then
                                    '表示沒有還可以進貨的量
                                    set_DtData(False, myTBB023Des, sdr, CInt(myPoData(j).Item("採購數")), CDbl_X(sdr("C05")), dblCostFee, "", "")
                                    dblCostFee = 0
                                End If
                                If dblCostFee = 0 Then
                                    Exit For
                                End If
                            Next
                        Else
                            ' When no open line is left for this item, the pending quantity is
                            ' written unlinked, using the row's own C03 and C05.
                            set_DtData(False, myTBB023Des, sdr, CInt(sdr("C03")), CDbl_X(sdr("C05")), dblCostFee, "", "")
                        End If
                    Next
                    mydt2.Clear()
                    ' mydt2 now refers to a new table, so anything still bound to the old instance
                    ' has to be rebound.
                    mydt2 = myTBB023Des.Copy
                End If
            End If
        End If
    End Sub

    '自動代入所有的採購單，顯示採購單號
    Private Function up_mydt2_purQty_msgbox(ByRef leOK As Boolean)

        Dim myTBB022 As New DataTable
        Dim myTBB023Des As New DataTable
        Dim sSQL As New Text.StringBuilder
        Dim myErrStr As String = ""
        Dim sPurBuyNo As String
        ' leOK stays False unless open lines exist and the user presses OK.
        leOK = False

        Try
            ' Applies the same precondition and the same query as up_mydt2_purQty, but only asks
            ' the user and changes no rows.
            If (From x In mydt2 Where Trim(x.Item("C08") & "") <> "").Count = 0 Then

                Dim mycolC01 = mydt2.AsEnumerable.GroupBy(Function(x) x.Item("C01") & "")
                sPurBuyNo = ""


                If mycolC01.Count > 0 Then
                    For Each x In mycolC01
                        sPurBuyNo = sPurBuyNo & String.Format("{0},", SqlInsert(x.Key.ToString.Trim, False))
                    Next
                    If sPurBuyNo <> "" Then
                        sPurBuyNo = sPurBuyNo.Substring(0, sPurBuyNo.Length - 1)
                    End If
                    sSQL.Clear()
                    sSQL.AppendLine("select a.A01,a.A02,b.A03,b.C01,b.C03 as 採購數,b.C03-b.C06 as 可進貨餘額,b.C04 as 採購單價")
                    sSQL.AppendLine("from TBB022 a inner join TBB023 b on a.A01=b.A01")
                    sSQL.AppendLine("where(b.C03-b.C06>0) and a.C06<>'Y' ")
                    sSQL.AppendLine(String.Format("and a.C02={0}", SqlInsert(TxtC02.Text.Trim, False)))
                    sSQL.AppendLine(String.Format("and b.C01 in ({0})", sPurBuyNo))
                    sSQL.AppendLine(String.Format("and a.C01<={0}", SqlInsert(TxtC01.Text, False)))
                    sSQL.AppendLine("order by b.C01,a.C01")
                    myTBB022 = AdoConn1.GetDataTable(AdoConn1, sSQL.ToString, myErrStr)
                    If myErrStr <> "" Then
                        Err.Description = myErrStr
                        Err.Raise(1)
                    End If

                    If myTBB022.Rows.Count > 0 Then
                        If MsgBox("尚有【廠商:" & LKC02.Text & "】的採購單未進貨" & vbCrLf2 & "是否自動代入該廠商的採購單。", MsgBoxStyle.OkCancel, "自動帶入") = MsgBoxResult.Ok Then
                            leOK = True
                        Else
                            leOK = False
                        End If
                    End If
                End If
            End If
            ' True means the check ran without error; False means an exception, including the
            ' raised query error, was caught. The user's answer is carried only by leOK.
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub LinkLabelC30_LinkClicked(ByVal sender As System.Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelC30.LinkClicked
        ' Help text for CheckBoxC30: ticking it spreads other purchase costs, such as discounts or
        ' freight, into each item's average cost.
        MsgBox(fw("若您想將進貨的其他支出，" & vbCrLf2 & _
                 "如折扣或是運費等其他費用" & vbCrLf2 & _
                 "分攤到每個商品的平均成本，" & vbCrLf2 & _
                 "降低毛利，可將此處打勾"))
    End Sub

    Private Sub vis_c30()
        ' The checkbox and its help link are shown only when TxtC12 or txtC14 holds a nonzero
        ' amount.
        If CDBL_X(TxtC12.Text) = 0 And CDBL_X(txtC14.Text) = 0 Then
            CheckBoxC30.Visible = False
            LinkLabelC30.Visible = False
        Else
            CheckBoxC30.Visible = True
            LinkLabelC30.Visible = True
        End If
    End Sub

    Private Sub txtC14_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtC14.TextChanged

        ' Visibility is re-evaluated on every edit of txtC14.
        vis_c30()
    End Sub

    '清除採購單 
    Private Sub cmdPurClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPurClear.Click
        If mydt2.Rows.Count <> 0 Then
            Try
                Dim Flag01Yes As Boolean = False
                For i As Integer = 0 To mydt2.Rows.Count - 1
                    ' Blanking C08 on every row makes the automatic purchase-order routines
                    ' applicable again.
                    mydt2.Rows(i).Item("C08") = ""
                    mydt2.Rows(i).Item("C09") = ""
                    mydt2.Rows(i).Item("C10") = 0
                    Flag01Yes = True
                Next
                If Flag01Yes Then
                    ' The grid is rebound so the cleared columns show at once; any error in the
                    ' loop is ignored by the empty Catch.
                    Me.DataGridView1.DataSource = mydt2
                    Me.DataGridView1.Refresh()
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub cmdPrndef_Click(sender As Object, e As EventArgs) Handles cmdPrn.Click
        Dim myRes As Boolean = False
        Dim myErrStr As String = ""
        If Me.TxtA01.Text.Trim = "" Then
            Exit Sub
        End If
        ' Paired with the call in Finally, so this state is reset even when a print routine fails.
        sub_FormLoadMose(True)
        Try

            Dim Qry001, Qry002 As String
            Qry001 = "" : Qry002 = ""
            Dim myTPB As Boolean = False
            ' When pub_套印跑法 returns True, the NPOI routine prints; otherwise myTPB chooses between
            ' fun_Exceldefprn2 and fun_Exceldefprn3.
            If pub_套印跑法("TBB014", myTPB) = True Then
                If fun_Exceldefprn2_Npoi("TBB014", Me.TxtA01.Text, True, Qry001, Qry002, myRes, myErrStr) = False Then
                    Err.Description = myErrStr
                    Err.Raise(1)
                End If
            Else

                If myTPB = False Then
                    If fun_Exceldefprn2("TBB014", Me.TxtA01.Text, True, Qry001, Qry002, myRes, myErrStr) = False Then
                        Err.Description = myErrStr
                        Err.Raise(1)
                    End If
                Else
                    If fun_Exceldefprn3("TBB014", Me.TxtA01.Text, True, Qry001, Qry002, myRes, myErrStr) = False Then
                        Err.Description = myErrStr
                        Err.Raise(1)
                    End If
                End If
            End If

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            sub_FormLoadMose(False)
        End Try
        ' afrmTExcel opens only when the print routine set myRes to True, and only after the form
        ' state has been reset.
        If myRes = True Then
            Dim frm1 As New afrmTExcel
            frm1.gHelp("TBB014")
            frm1.Close()
            frm1.Dispose()
        End If

    End Sub

    '執行明細-採購單號
    Private Sub LKC09_LinkClicked(ByVal sender As System.Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LKC09.LinkClicked
        ' Ignored while myDataFlag is 1 or 2, or when no document number is loaded.
        If Me.myDataFlag = 1 Or Me.myDataFlag = 2 Then Exit Sub
        If Me.TxtA01.Text.Trim = "" Then Exit Sub

        Dim OutID As String = Me.TxtC09.Text
        Dim f As New frmMessage
        f.Owner = Me

        If f.gHelp(Me.TxtA01.Text, OutID, "2") Then
            Me.TxtC09.Text = OutID
            ' After frmMessage accepts the new C09, the last-editor label and the header row are
            ' refreshed from the database.
            Me.LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "7", Me.TxtA01.Text.Trim, "")

            Dim mystrsql As String = ""
            Dim dtA As New DataTable
            ' Re-reads the saved header for A01 together with the selected A02.
            mystrsql = " select * from TBB014 where A01=" & SqlInsert(Me.TxtA01.Text, False) & " and A02=" & SqlInsert(Me.ComboA02.SelectedValue, False) & ""
            AdoConn1.objCmd.CommandText = mystrsql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dtA)
            If dtA.Rows.Count <= 0 Then
                Err.Description = "錯誤!!資料異常!!"
                Err.Raise(1)
            Else
                Try
                    Dim Int1 As Integer
                    ' The form's row is located by its primary key of A01 and A02.
                    Int1 = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {Me.TxtA01.Text, Me.ComboA02.SelectedValue}))
                    For i As Integer = 0 To dtA.Columns.Count - 1
                        ' Columns are copied by position, so dtA and mydt1 must have the same
                        ' column order.
                        mydt1.Rows(Int1).Item(i) = dtA.Rows(0).Item(i)
                    Next

                    ' The snapshot is taken again so that mydtdiff matches the refreshed mydt1.
                    mydtdiff.Clear() : mydtdiff = mydt1.Copy

                    myRS.DataSource = mydt1 : myRS.ResetBindings(False)

                Catch ex As Exception

                End Try
            End If


        End If
        ' The dialog is closed and disposed whether or not gHelp returned True.
        f.Close()
        f.Dispose()
    End Sub

    '途程資料查詢
    Private Sub LinkLabel2_LinkClicked_1(ByVal sender As System.Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabC24.LinkClicked
        Dim strSQL As New System.Text.StringBuilder
        Try
            Dim fA As New frmDepData
            ' The routing dialog works on mydtTBB014Dep.
            fA.gHelp(mydtTBB014Dep)
            fA.Close() : fA.Dispose()

            ' SamMoney2S runs after the routing dialog closes, whatever was done in it.
            SamMoney2S()

        Catch ex As Exception
            ' Errors are reported through Err.Description.
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub
End Class
