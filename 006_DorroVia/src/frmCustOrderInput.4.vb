' Imports previewed customer orders into the order tables. Each order row in dtO is matched by its
' 編號 to product lines in dtP and service lines in dtS, then copied into the form's input controls
' and into the detail tables mydt3 and mydt2. It is saved through the shared order-master and
' order-detail routines inside one database transaction per order; those routines receive the form
' itself, so the controls act as shared state. Product free values and logistics fees are loaded
' once before the loop, and combination-product flags are queried per order. suball separately
' totals the preview tables.
Imports EZTDLL.Fun_App
Imports EZTDLL.Fun_Days
Imports EZTDLL.Fun_App10
Imports EZTDLL.Fun_MODEI
Imports System.Text
Imports System.Drawing.Printing
Imports EZTDLL.Logic
Imports EZTDLL.Logic.Modelx
Imports Ionic.Zip

Partial Public Class frmCustOrderInput
    Inherits System.Windows.Forms.Form


    '資料狀況
    '0:新增
    '1：修改
    '9：查詢
    '8: 審核中

    Private Sub suball(ByRef o1 As Double, ByRef p1 As Double, ByRef s1 As Double)
        ' o1 becomes the order row count and p1 the summed product quantity. s1 is each product's
        ' quantity times unit price plus each service's unit price as stored. For example,
        ' products 3×100 and 1×50 plus one service at 200 give p1 = 4 and s1 = 550.
        o1 = 0 : p1 = 0 : s1 = 0
        Dim i As Integer = 0
        o1 = dtO.Rows.Count
        For i = 0 To dtP.Rows.Count - 1
            ' CDbl converts each cell's text, so a blank or non-numeric quantity or price raises
            ' an InvalidCastException instead of counting as zero.
            p1 = p1 + CDbl(dtP.Rows(i).Item("商品數量").ToString)
            s1 = s1 + (CDbl(dtP.Rows(i).Item("商品數量").ToString) * CDbl(dtP.Rows(i).Item("商品單價").ToString))
        Next i
        For i = 0 To dtS.Rows.Count - 1
            s1 = s1 + CDbl(dtS.Rows(i).Item("服務單價").ToString)
        Next i
    End Sub


    'Group1
    '1.檢查
    '********************************************


    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' Mylog2 receives the message text from the save helpers and becomes Err.Description when
        ' one of them returns failure.
        Dim Mylog2 As String = ""
        Dim fm As String
        Dim mymasterid As String = ""
        Dim axMasterId As String = ""

        ' Holds one line per committed order, so the user can still see which orders were created
        ' if a later order fails.
        Dim mysbSuccess As New StringBuilder
        ' With no order rows the method returns before disabling anything, so the button stays
        ' usable.
        If dtO.Rows.Count = 0 Then
            MsgBox_fw("預覽區無訂單資料可匯入", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        ' The flag is set to 1 for every import, which makes axMasterId "A". Both values are
        ' handed to the master-record save.
        myDataFlag = 1

        If myDataFlag = 1 Then
            axMasterId = "A"
        End If

        btnAdd.Enabled = False
        ComboC122.Enabled = False
        TL1.Visible = True : TL1.Refresh()
        ' EndEdit pushes any cell still being edited in the product and service grids into their
        ' tables before those tables are read.
        gvP.EndEdit() : gvS.EndEdit()
        ' The maximum is one more than the order count. The bar advances once per order that has
        ' lines, so it stops at most at the order count.
        PanLoad.Visible = True : ProgressBar1.Maximum = dtO.Rows.Count + 1
        ProgressBar1.Value = 0 : LabLoad.Text = CStr(ProgressBar1.Value) & "/" & dtO.Rows.Count : Application.DoEvents()

        Dim sb As New StringBuilder
        sb.Clear()
        Dim myc As Integer
        Try

            ' Called with True here and with False in the Finally block, so it is reversed on
            ' every exit path.
            sub_FormLoadMose(True)

            TxtC89.Text = ""
            ' The same CLSTXT call on Panel1 is repeated after every processed order, so each
            ' order starts from the same panel state as the first.
            CLSTXT(Panel1, "TextBox")

            fm = ""

            Try
                Dim dt66 As New DataTable
                Dim dt67 As New DataTable
                Dim bss351 As String = ""
                Dim Msg11 As String = ""
                ' Clearing the filter first makes this loop gather product codes from every order
                ' in the preview, not just one.
                dtP.DefaultView.RowFilter = ""
                For i = 0 To dtP.DefaultView.ToTable.Rows.Count - 1
                    ' Each code passes through SqlInsert and gets a trailing comma. The last comma
                    ' is cut below, leaving a comma-separated list for the IN clause.
                    bss351 = bss351 & SqlInsert(dtP.DefaultView.ToTable.Rows(i)("商品代碼") & "", False) & ","
                Next
                If bss351.Trim <> "" Then
                    bss351 = Microsoft.VisualBasic.Left(bss351, bss351.Length - 1)
                End If
                ' One query loads C59 (aliased free) for all imported products, and each product
                ' line later takes its free value from this table.
                fm = " select A01,C59 as free from TBA011 where A01 in(" & bss351 & ")"
                dt66 = AdoConn1.GetDataTable(AdoConn1, fm, Msg11)
                If Msg11.Trim <> "" Then
                    ' Err.Raise throws, so a query error reaches the outer handlers before any
                    ' order is written.
                    Err.Description = Msg11 : Err.Raise(1)
                End If


                ' All of TBA104 is loaded once. It is filtered per order by logistics provider
                ' (A01) and logistics method (A02) to find the fee in C02.
                fm = "select a.A01,a.A02,a.C02 from TBA104 a "
                dt67 = AdoConn1.GetDataTable(AdoConn1, fm, Msg11)
                If Msg11.Trim <> "" Then
                    Err.Description = Msg11 : Err.Raise(1)
                End If

                mysbSuccess.Clear()
                '重複檢查
                For i = 0 To dtO.Rows.Count - 1
                    ' These row filters stay in force for the rest of the iteration. Every later
                    ' DefaultView.ToTable call on dtP and dtS therefore returns only this order's
                    ' lines with a non-blank code.
                    dtP.DefaultView.RowFilter = "編號='" & dtO.Rows(i)("編號").ToString.Trim & "' and 商品代碼<>''"
                    dtS.DefaultView.RowFilter = "編號='" & dtO.Rows(i)("編號").ToString.Trim & "' and 服務代碼<>''"
                    ' An order with neither product nor service lines is passed over entirely: no
                    ' save, no count and no progress step.
                    If dtP.DefaultView.ToTable.Rows.Count > 0 Or dtS.DefaultView.ToTable.Rows.Count > 0 Then
                        Dim fg As Boolean = True
                        '重複訂單檢查
                        If ComboInOrder.SelectedValue = "B" Then
                            Dim Msg2 As String = ""
                            ' True with message text means a match was found: the message is kept
                            ' for the end-of-run list and the order is not saved. False is treated
                            ' as a lookup failure and stops the whole import.
                            If findorder_220303(Fun_App10.Trim(dtO.Rows(i)("訂購日期")), Fun_App10.Trim(dtO.Rows(i)("訂購人")), Fun_App10.Trim(dtO.Rows(i)("訂購人行動電話")), Fun_App10.Trim(dtO.Rows(i)("訂購人電話")),
                                           Fun_App10.Trim(dtO.Rows(i)("自訂訂單編號")), Msg2) Then
                                If Msg2.Trim <> "" Then
                                    '重複訂單不匯入
                                    sb.AppendLine(Msg2)
                                    fg = False
                                End If
                            Else
                                Err.Description = Msg2 : Err.Raise(1)
                            End If
                        Else
                            fg = True
                        End If

                        TL1.Text = Fun_frmAuto.fw("處理中...") & (i + 1).ToString : TL1.Refresh()
                        Dim dw As String = ""
                        ' These fields are blanked even for an order that the duplicate check
                        ' skips.
                        TxtA01.Text = ""
                        TxtC01.Text = ""
                        txtPS.Text = ""
                        TxtC60.Text = ""
                        txtC72.Text = ""
                        txtC73.Text = ""
                        TxtC89.Text = ""

                        TxtC04.Text = ""
                        If fg Then
                            TxtC01.Text = dtO.Rows(i)("訂購日期").ToString.Trim
                            TxtC03.Text = dtO.Rows(i)("訂單備註").ToString.Trim

                            ' Header values go into the form controls because the save routines
                            ' receive Me and read the order from them.
                            TxtC04.Text = dtO.Rows(i)("EZ系統顧客編號").ToString.Trim
                            ComboC05.SelectedValue = dtO.Rows(i)("服務員").ToString.Trim

                            TxtC35.Text = dtO.Rows(i)("折扣").ToString.Trim
                            TxtC36.Text = dtO.Rows(i)("運費").ToString.Trim
                            TxtC37.Text = dtO.Rows(i)("收件人").ToString.Trim
                            TxtC38.Text = dtO.Rows(i)("郵遞區號").ToString.Trim
                            TxtC39.Text = dtO.Rows(i)("收件地址").ToString.Trim
                            TxtC40.Text = dtO.Rows(i)("收件人行動電話").ToString.Trim
                            TxtC41.Text = dtO.Rows(i)("收件人電話").ToString.Trim
                            txtC46.Text = dtO.Rows(i)("訂金").ToString.Trim
                            TxtC49.Text = dtO.Rows(i)("訂購人").ToString.Trim
                            TxtC50.Text = dtO.Rows(i)("訂購人行動電話").ToString.Trim
                            TxtC51.Text = dtO.Rows(i)("訂購人電話").ToString.Trim
                            TxtC59.Text = dtO.Rows(i)("物流商").ToString.Trim
                            TxtC62.Text = dtO.Rows(i)("物流方式").ToString.Trim
                            TxtC55.Text = dtO.Rows(i)("統一編號").ToString.Trim
                            TxtC56.Text = dtO.Rows(i)("發票抬頭").ToString.Trim
                            LabelC46.Text = dtO.Rows(i)("顧客付款方式").ToString.Trim

                            txtC42.Text = dtO.Rows(i)("收件人EMail").ToString.Trim

                            txtC70.Text = dtO.Rows(i)("預計出貨日").ToString.Trim

                            '顧客備註一, 物流單號, 物流備註一 , 物流備註二
                            txtPS.Text = dtO.Rows(i)("顧客備註一").ToString.Trim
                            TxtC60.Text = dtO.Rows(i)("物流單號").ToString.Trim
                            txtC72.Text = dtO.Rows(i)("物流備註一").ToString.Trim
                            txtC73.Text = dtO.Rows(i)("物流備註二").ToString.Trim

                            ' The mobile carrier value is kept in dw and passed to AddCuID after
                            ' the master and detail rows are saved.
                            dw = Fun_App10.Trim(dtO.Rows(i)("手機載具"))

                            TxtC89.Text = dtO.Rows(i)("自訂訂單編號").ToString.Trim
                            '物流費用檢查
                            dt67.DefaultView.RowFilter = "A01='" & TxtC59.Text & "' AND A02='" & TxtC62.Text & "'"
                            If dt67.DefaultView.ToTable.Rows.Count > 0 Then
                                TxtC77.Text = CDBL_X(dt67.DefaultView.ToTable.Rows(0).Item("C02") & "")
                            Else
                                TxtC77.Text = "0"
                            End If

                            ' mydt3 is emptied and refilled for every order, so it holds only the
                            ' current order's product lines.
                            mydt3.Clear()
                            For j = 0 To dtP.DefaultView.ToTable.Rows.Count - 1
                                ' The line amount is quantity × unit price × discount / 100,
                                ' rounded by RoundS to intRound places. For example, 2 × 150 at
                                ' discount 90 gives 300 × 0.9 = 270.
                                Dim mymny111 As Double = CDBL_X(dtP.DefaultView.ToTable.Rows(j)("商品數量")) * CDBL_X(dtP.DefaultView.ToTable.Rows(j)("商品單價"))
                                mymny111 = RoundS(mymny111 * (CDBL_X(dtP.DefaultView.ToTable.Rows(j)("商品折扣")) / 100), intRound)
                                Dim drr3 As DataRow = mydt3.NewRow
                                drr3.Item("G2D") = "DL"
                                drr3.Item("G2Image") = Nothing
                                drr3.Item("C01") = dtP.DefaultView.ToTable.Rows(j)("商品代碼").ToString.Trim
                                drr3.Item("C01Name") = dtP.DefaultView.ToTable.Rows(j)("商品名稱").ToString.Trim
                                drr3.Item("C02") = dtP.DefaultView.ToTable.Rows(j)("商品數量").ToString.Trim
                                drr3.Item("C03") = dtP.DefaultView.ToTable.Rows(j)("商品單價").ToString.Trim
                                drr3.Item("C04") = mymny111
                                drr3.Item("C06") = dtP.DefaultView.ToTable.Rows(j)("商品折扣").ToString.Trim
                                drr3.Item("C07") = ""
                                drr3.Item("C08") = ""
                                drr3.Item("C10") = ""
                                drr3.Item("C05") = dtO.Rows(i)("服務員").ToString.Trim
                                drr3.Item("C05Name") = ""
                                drr3.Item("kindid") = ""
                                drr3.Item("staffp") = 0

                                drr3.Item("C11") = ""
                                drr3.Item("C12") = ""
                                ' ctime4 on the 1-based line position sets the input order, like
                                ' C20 on service lines.
                                drr3.Item("C13") = ctime4(j + 1, "")
                                drr3.Item("C14") = 0
                                drr3.Item("C15") = 0
                                drr3.Item("C16") = 0
                                drr3.Item("A03") = 0
                                drr3.Item("G2Flag") = ""
                                drr3.Item("C17") = ""
                                drr3.Item("C17List") = ""
                                drr3.Item("inv") = 0
                                drr3.Item("ord") = 0
                                drr3.Item("pur") = 0
                                drr3.Item("DefAmt") = 0
                                drr3.Item("C19") = ""
                                drr3.Item("C20") = ""
                                drr3.Item("C21") = ""
                                drr3.Item("C22") = ""
                                drr3.Item("C23") = ""
                                '********************************************

                                drr3.Item("C24") = 0 '庫存數量
                                drr3.Item("C25") = 0
                                ' The filter is set for one product code and cleared right after,
                                ' so the next lookup starts unfiltered. A code absent from TBA011
                                ' gets an empty free value.
                                dt66.DefaultView.RowFilter = "A01='" & dtP.DefaultView.ToTable.Rows(j)("商品代碼").ToString.Trim & "'"
                                If dt66.DefaultView.Count > 0 Then
                                    drr3.Item("free") = dt66.DefaultView.ToTable.Rows(0).Item("free") & ""
                                Else
                                    drr3.Item("free") = ""
                                End If
                                dt66.DefaultView.RowFilter = ""
                                mydt3.Rows.Add(drr3)
                            Next

                            Dim bsql As String = ""
                            Dim dt62 As New DataTable
                            bsql = ""
                            ' A second IN list is built, this time from the current order's
                            ' non-blank product codes only.
                            For i1 As Integer = 0 To mydt3.Rows.Count - 1
                                If Fun_App10.Trim(mydt3.Rows(i1).Item("C01") & "") <> "" Then
                                    bsql = bsql & String.Format("{0},", SqlInsert(mydt3.Rows(i1).Item("C01").ToString.Trim, False))
                                End If
                            Next
                            If bsql.Trim <> "" Then
                                bsql = bsql.Substring(0, bsql.Length - 1)

                                fm = " select A01,C09 from TBA011 "
                                fm = fm & String.Format(" where A01 in({0})", bsql)
                                ' Only products whose C51 is not empty come back, and those are
                                ' the lines marked as combination products.
                                fm = fm & " and C51<>''"
                                AdoConn1.objCmd.CommandText = fm
                                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                                AdoConn1.objAdapt.Fill(dt62)
                                ' The primary key on A01 lets Rows.Find look up a code directly.
                                ' Find returns Nothing for an unknown code and IndexOf then gives
                                ' -1, so only returned codes are marked.
                                dt62.PrimaryKey = {dt62.Columns("A01")}
                                If dt62.Rows.Count > 0 Then
                                    For j = 0 To mydt3.Rows.Count - 1
                                        If dt62.Rows.IndexOf(dt62.Rows.Find({mydt3.Rows(j).Item("C01")})) >= 0 Then
                                            mydt3.Rows(j).Item("C17") = "組合品"
                                            mydt3.Rows(j).Item("C17List") = ""
                                        End If
                                    Next
                                End If
                            End If
                            ' dt62 is created per order and released here once the marking is
                            ' done.
                            dt62.Clear()
                            dt62.Dispose()

                            ' mydt2 is rebuilt per order in the same way as mydt3, from this
                            ' order's filtered service lines.
                            mydt2.Clear()
                            For j = 0 To dtS.DefaultView.ToTable.Rows.Count - 1
                                ' Same formula as product lines. For example, 3 × 200 at discount
                                ' 50 gives 600 × 0.5 = 300.
                                Dim mymny2 As Double = CDBL_X(dtS.DefaultView.ToTable.Rows(j)("服務數量")) * CDBL_X(dtS.DefaultView.ToTable.Rows(j)("服務單價"))
                                mymny2 = RoundS(mymny2 * (CDBL_X(dtS.DefaultView.ToTable.Rows(j)("服務折扣")) / 100), intRound)
                                Dim drr2 As DataRow = mydt2.NewRow
                                drr2.Item("G1D") = "DL"

                                drr2.Item("C01") = dtS.DefaultView.ToTable.Rows(j)("服務代碼").ToString.Trim
                                drr2.Item("C01Name") = dtS.DefaultView.ToTable.Rows(j)("服務名稱").ToString.Trim
                                drr2.Item("C02") = dtS.DefaultView.ToTable.Rows(j)("服務單價").ToString.Trim
                                drr2.Item("C03") = mymny2
                                drr2.Item("C07") = dtS.DefaultView.ToTable.Rows(j)("服務折扣").ToString.Trim
                                drr2.Item("C09") = ""
                                drr2.Item("C10") = ""
                                drr2.Item("G1Flag") = ""
                                drr2.Item("C15") = ""
                                drr2.Item("C15Name") = ""
                                drr2.Item("C17") = ""

                                drr2.Item("C04") = dtO.Rows(i)("服務員").ToString.Trim
                                drr2.Item("C04Name") = ""

                                drr2.Item("C18") = ""
                                drr2.Item("C19") = ""
                                drr2.Item("C20") = ctime4(j + 1, "")    '輸入順序
                                drr2.Item("C21") = 0
                                ' The service quantity goes into C22, while C02 holds the unit
                                ' price.
                                drr2.Item("C22") = dtS.DefaultView.ToTable.Rows(j)("服務數量").ToString.Trim
                                drr2.Item("C23") = 0
                                drr2.Item("A03") = 0
                                drr2.Item("G1Flag") = ""
                                drr2.Item("DefAmt") = 0

                                mydt2.Rows.Add(drr2)
                            Next
                            ' SamMoney runs after both detail tables are filled and before the
                            ' transaction starts, so it sees only this order's lines.
                            SamMoney(True, True, True)
                            Dim tmpSpecialDay As String = ""
                            Try
                                ' Each order gets its own transaction, so orders already committed
                                ' stay saved when a later one fails.
                                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
                                Dim bbtm As String = ""
                                ' The master save returns the new order number in bbtm. TxtA01
                                ' holds it for the detail save and the price check that follow.
                                If OrderIn_訂單主檔up(Me, Mylog2, AdoConn1, myDataFlag, mymasterid, axMasterId, bbtm) Then
                                    TxtA01.Text = bbtm
                                Else
                                    Err.Description = Mylog2 : Err.Raise(1)
                                End If
                                If TxtA01.Text.Trim = "" Then
                                    Err.Description = "資料異常，請重新開啟頁面。" : Err.Raise(1)
                                End If
                                ' mydt4 is passed as it stands; this method does not fill it.
                                If pub_OrderIn_DtillUpdate_訂單明細up(Me, Mylog2, AdoConn1, mydt2, mydt3, mydt4, "") = False Then
                                    Err.Description = Mylog2 : Err.Raise(1)
                                End If
                                If Not AddCuID(Me, Mylog2, AdoConn1, dw) Then
                                    Err.Description = Mylog2 : Err.Raise(1)
                                End If
                                Mylog2 = ""
                                ' The saved order's lines in TBB009L are checked after writing. On
                                ' failure, PuC879 "D" or "E" shows the listed lines and asks
                                ' whether to continue; any other setting rolls the order back with
                                ' the returned message.
                                If Not fun_售價_員工價_chack(AdoConn1, TxtA01.Text, "TBB009L", Mylog2) Then
                                    Select Case PuC879
                                        Case "D", "E"
                                            Dim bsr1 As New StringBuilder
                                            bsr1.Append(Mylog2)
                                            fun_sbTxtopen(Fun_frmAuto.fw("以下資料請查看!!"), bsr1)
                                            ' Within this branch, PuC879 "D" selects the
                                            ' employee-price wording and "E" the average-cost
                                            ' wording.
                                            If PuC879 = "A" Or PuC879 = "D" Then
                                                Mylog2 = "有單位售價低於,員工價請查看後!!"
                                            Else
                                                Mylog2 = "有單位售價低於,平均成本請查看後!!"
                                            End If
                                            Mylog2 = Mylog2 & vbCrLf & "確定繼續交易!!"
                                            Dim frmMessager11 As New frmMessage6
                                            Dim ggg As Boolean = False
                                            frmMessager11.gHelp("", Mylog2, ggg)
                                            ' Declining raises an error that rolls this order back
                                            ' and ends the import.
                                            If ggg = False Then
                                                Err.Description = "取消交易" : Err.Raise(1)
                                            End If
                                        Case Else
                                            Err.Description = Mylog2 : Err.Raise(1)
                                    End Select
                                End If
                                ' Commit happens only after the master save, detail save, carrier
                                ' step and price check have all passed.
                                AdoConn1.objCmd.Transaction.Commit()

                                ' The success line shows the date, plus orderer, mobile and phone
                                ' when each is not blank.
                                tmpSpecialDay = String.Format("日期:{0}", TxtC01.Text)
                                If Fun_App10.Trim(TxtC49.Text) <> "" Then
                                    tmpSpecialDay = tmpSpecialDay & String.Format(",訂購人:{0}", Fun_App10.Trim(TxtC49.Text))
                                End If
                                If Fun_App10.Trim(TxtC50.Text) <> "" Then
                                    tmpSpecialDay = tmpSpecialDay & String.Format(",訂購手機:{0}", Fun_App10.Trim(TxtC50.Text))
                                End If
                                If Fun_App10.Trim(TxtC51.Text) <> "" Then
                                    tmpSpecialDay = tmpSpecialDay & String.Format(",訂購人電話:{0}", Fun_App10.Trim(TxtC51.Text))
                                End If



                                mysbSuccess.AppendLine("訂單單號:" & bbtm & " " & tmpSpecialDay)

                            Catch ex As Exception
                                ' Rolling back and re-raising with the same description carries
                                ' the failure out of the loop, so no later order is processed.
                                AdoConn1.objCmd.Transaction.Rollback()
                                Err.Description = Err.Description : Err.Raise(1)
                            End Try
                            ' This counter is reached only after a commit, so it counts orders
                            ' actually saved.
                            myc = myc + 1
                        End If
                        CLSTXT(Panel1, "TextBox")
                        Try
                            ' The progress step sits in an empty handler, so a display error
                            ' cannot abort the import.
                            ProgressBar1.Value = ProgressBar1.Value + 1
                            LabLoad.Text = CStr(ProgressBar1.Value) & "/" & dtO.Rows.Count : Application.DoEvents()
                        Catch ex As Exception

                        End Try
                    End If
                Next i

                ' The count shown is myc, which leaves out skipped duplicates and orders without
                ' lines.
                MsgBox("匯入成功，共產生 " & myc & " 張訂單，您可使用【查詢】找到您所匯入的資料。")

                TL1.Visible = False : TL1.Refresh()
                lblFile.Text = ""
                Try
                    ' btnClear_Click is invoked to reset the form after import, and any error it
                    ' raises is ignored.
                    btnClear_Click(btnAgain, EventArgs.Empty)
                Catch ex As Exception

                End Try
                Try
                    ' Orders skipped by the duplicate check are listed only after the success
                    ' message.
                    If sb.Length > 0 Then
                        fun_sbTxtopen(Fun_frmAuto.fw("以下資料 【重複條件】不匯入訂單!!"), sb)
                    End If

                Catch ex As Exception

                End Try
            Catch ex As Exception
                ' Re-raising sends any failure in the loop to the outer handler, which shows it to
                ' the user.
                Err.Description = Err.Description : Err.Raise(1)
            End Try

            Exit Sub

        Catch ex As Exception
            ' After the error message, the orders committed before the failure are listed from
            ' mysbSuccess.
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, PuMsgHand)
            Try
                If mysbSuccess.Length > 0 Then
                    fun_sbTxtopen(Fun_frmAuto.fw("以下資料 已成功產生訂單。!!"), mysbSuccess)
                End If

            Catch exx As Exception
            End Try

        Finally
            ' The Finally block runs on success and failure alike and hides the progress panel.
            PanLoad.Visible = False
            sub_FormLoadMose(False)
        End Try

    End Sub



End Class
