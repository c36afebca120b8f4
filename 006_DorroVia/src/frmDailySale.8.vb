' Handles several actions on a daily-sale form: redeeming customer points as a discount, running
' the chain of promotion passes over the sale, opening related expense, petty-cash, payment, order
' and return forms, and editing the order note. The points and promotion handlers change the item
' table mydt3 and the discount tables (mydt2, mydt_折扣費用), then call SamMoney so the totals follow
' the new rows. Points convert to money through PuC909, the points needed per unit of money.
' Grid-event flags such as leDaBiCo_dg2 are lowered while rows are injected and raised again in
' Finally blocks.
Imports System.Data.OleDb


Partial Public Class frmDailySale
    Inherits System.Windows.Forms.Form

    '-1=已存在資料庫  
    '1=新增  
    '2=修改 
    '6=刪除.


#Region "sub_抵扣積點"


    ''' <summary>
    ''' Redeems points in whole money units. Example: 250 available points and PuC909=100 give
    ''' floor(250/100)=2 redeemable, or 200 points. Entering 3 gives 300 points, which is more than
    ''' 200, so it is rejected. Entering 2 sets txtC70=200 and txtC63=2, and the discount row gets
    ''' SC02=2.
    ''' </summary>
    Private Sub LinkLabC70_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabC70.LinkClicked
        '------------------------------------
        Dim MyMsg As String = ""
        Dim MyIssel As String = ""
        '------------------------------------
        If Trim(Me.TxtC04.Text) = "" Then
            MyMsg = "抵扣積點，請先選擇顧客，才可抵扣積點"
            MsgBox(MyMsg)
            Exit Sub
        End If

        ' 計算可用點數
        Call fun_get紅利積點(Me.TxtC04.Text, Me.TxtC01.Text, False, MyIssel)
        ' A zero balance is blanked, so the prompt below falls back to the plain message with no
        ' balance shown.
        If CDBL_X(MyIssel) = 0 Then
            MyIssel = ""
        End If

        '------------------------------------
        '------------------------------------
        Dim dt As New frmNumeric
        '------------------------------------
        Dim myOK As String = ""
        Dim myMoneyChange As String = ""
        '------------------------------------
        If MyIssel.Trim = "" Then
            MyMsg = "(抵扣積點)折抵金額"
        Else
            '">>>>可折抵金額
            myMoneyChange = Math.Floor(Math.Abs(CINT_X(MyIssel)) / CINT_X(PuC909)).ToString
            MyMsg = "(抵扣積點)" & vbCrLf & "可用積點:" & MyIssel & " 可折抵金額:" & myMoneyChange
            '">>>>折抵點數
            MyIssel = CINT_X(myMoneyChange) * CINT_X(PuC909)
        End If
        '------------------------------------
        dt.gHelp(myOK, True, MyMsg, False, "", -1, "", myMoneyChange)
        ' Turns the entered money back into points. Abs makes a negative entry count as positive.
        myOK = Math.Abs(CINT_X(myOK)) * CINT_X(PuC909)
        '------------------------------------
        If CDBL_X(myOK) <> 0 Then
            If CDBL_X(myOK) < CDBL_X(PuC909) Then
                MyMsg = "抵扣積點，不足折抵1元金額。" & vbCrLf2 _
                              & "折抵1元所需點數 " & PuC909.ToString
                MsgBox(MyMsg)
                Exit Sub
            End If
            ' The entered points may not exceed the redeemable points worked out above.
            If CDBL_X(myOK) > CDBL_X(MyIssel) Then
                MyMsg = "抵扣積點，積點餘額不足折抵。" & vbCrLf2 _
                              & "最大可折抵金額:" & myMoneyChange
                MsgBox(MyMsg)
                Exit Sub
            End If
        End If

        ' Rejects the entry when the money amount, floor(points/PuC909), is larger than the sale
        ' amount in Txttax3. This also runs when myOK is zero.
        If Math.Abs(CINT_X(Math.Floor(Math.Abs(CINT_X(myOK)) / CINT_X(PuC909)).ToString)) > Convert.ToDouble(Txttax3.Text) Then
            myOK = "0"
            MyMsg = "抵扣積點，可折抵金額，不可超過該筆銷售金額!!"
            MsgBox(MyMsg)
            Exit Sub
        End If

        '------------------------------------
        txtC70.Text = Math.Floor(Math.Abs(CINT_X(myOK)) / CINT_X(PuC909)) * CINT_X(PuC909)
        '------------------------------------
        txtC63.Text = Math.Floor((Math.Abs(CINT_X(myOK)) / CINT_X(PuC909))).ToString

        'C35為總停績，需包含折價+赠券+...
        '這個需要加總  銷貨折扣，銷貨赠送，銷貨採導。。。
        Dim bolFind As Boolean = False
        ' First zeroes every points-discount row (SC09='A'). The next loop then writes the amount
        ' into only the first such row, so duplicate rows add nothing to the total.
        For Each dw As DataRow In mydt_折扣費用.Select("SC09='A'")
            dw("SC02") = "0"
        Next

        For Each dw As DataRow In mydt_折扣費用.Select("SC09='A'")
            '已存在，改值
            dw("SC02") = CINT_X(txtC63.Text)
            dw("SC08") = "抵扣積點折扣"
            bolFind = True
            Exit For
        Next

        ' With no 'A' row present, a new row is added, carrying the points-discount account code
        ' and its account name from get_會計科目名稱.
        If bolFind = False Then
            Dim dw As DataRow = mydt_折扣費用.NewRow
            dw("G2D") = "DL"
            dw("SC01") = AdoConn1.puAC_Ce_銷貨折扣_抵扣積點
            dw("C01") = get_會計科目名稱(AdoConn1, AdoConn1.puAC_Ce_銷貨折扣_抵扣積點)
            dw("SC02") = CINT_X(txtC63.Text)
            dw("SC08") = "抵扣積點折扣"
            dw("SC09") = "A"
            '----------------
            mydt_折扣費用.Rows.Add(dw)
        End If

        ' C35 is the negated sum of SC02 over all discount rows. For example, rows of 2 and 5 give
        ' -7. If any value fails, the discount table is emptied and C35 is reset to 0.
        Try
            '計算總消費金額
            Dim D0 As Double = 0
            For ii = 0 To mydt_折扣費用.Rows.Count - 1
                D0 = D0 + CDBL_X(mydt_折扣費用.Rows(ii)("SC02"))
            Next
            D0 = D0 * (-1)

            TxtC35.Text = D0.ToString

        Catch ex As Exception
            mydt_折扣費用.Clear()
            TxtC35.Text = "0"
        End Try
        ' Recalculates the sale totals so they include the new discount.
        Call SamMoney(True, True, True)
    End Sub


#End Region


    ''' <summary>
    ''' Runs promotion passes A to F in a fixed order. Each pass clears the scratch table mydt_x,
    ''' lets fun_折扣活動All fill it, and then adds the results to the items (mydt3, DataGridView2) and
    ''' to the discounts (mydt2, DataGridView1). Passes C to F run only while HasSetCount is True as
    ''' the earlier calls leave it.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Link_Activity.LinkClicked

        TL1.Visible = True
        TL1.Text = fw("多元折扣處理中..." & vbCrLf2 & "請稍後...")
        Application.DoEvents()
        ' The status label is painted with DoEvents before the form is disabled. Finally always
        ' re-enables the form, so an error cannot leave it locked.
        Me.Enabled = False
        '-----------------------------------------
        Try
            ' These flags are lowered while rows are being added and are restored in Finally.
            leDaBiCo_dg2 = False
            leDBBiCo_dg2_Scroll = False
            '---------------------------------------------------
            Dim mydt_x As New DataTable
            Dim retMMsg As String = ""
            Dim HasSetCount As Boolean = False
            ' Copy brings over the structure of mydt3. The Clear before each pass empties the
            ' rows, so one pass never re-adds what the previous pass produced.
            mydt_x = mydt3.Copy  '先copy table結構

            '--------------------------------------------------
            TL1.Text = fw("消費金額, 滿額折扣處理中..." & vbCrLf2 & "請稍後...")
            Application.DoEvents()
            mydt_x.Clear()
            If fun_折扣活動All(AdoConn1, mydt3, mydt_x, Me.TxtC01.Text, Me.ComboC43.SelectedValue, Me.TxtC04.Text, retMMsg, False, "A", 0, HasSetCount) = False Then
                ' A failed pass only shows its message, and the later passes still run.
                MsgBox_fw(retMMsg, MsgBoxStyle.OkOnly, "")
            Else
                SaleItemAddfree(mydt_x, mydt3, Me.ComboC05, Me.DataGridView2, 1, dx_house, Me.Name, lcd1, 1, "", Me.ComboC43.SelectedValue)  '執行折扣轉入銷售資訊
                ' The last argument matches the number given to fun_折扣活動All in the same pass: 0
                ' for A, 1 for B to E, 9 for F.
                SaleCodeAdd2free_All(mydt_x, mydt2, Me.ComboC05, Me.DataGridView1, 0) '執行折扣轉入折扣資訊
            End If
            '--------------------------------------------------
            TL1.Text = fw("消費數量, 滿額折扣處理中..." & vbCrLf2 & "請稍後...")
            Application.DoEvents()
            mydt_x.Clear()
            If fun_折扣活動All(AdoConn1, mydt3, mydt_x, Me.TxtC01.Text, Me.ComboC43.SelectedValue, Me.TxtC04.Text, retMMsg, False, "B", 1, HasSetCount) = False Then
                MsgBox_fw(retMMsg, MsgBoxStyle.OkOnly, "")
            Else
                SaleItemAddfree(mydt_x, mydt3, Me.ComboC05, Me.DataGridView2, 1, dx_house, Me.Name, lcd1, 1, "", Me.ComboC43.SelectedValue)  '執行折扣轉入銷售資訊
                SaleCodeAdd2free_All(mydt_x, mydt2, Me.ComboC05, Me.DataGridView1, 1) '執行折扣轉入折扣資訊
            End If

            If HasSetCount = True Then
                '消費數量, 商品配組折扣
                TL1.Text = fw("消費數量, 商品配組折扣處理中..." & vbCrLf2 & "請稍後...")
                Application.DoEvents()
                mydt_x.Clear()
                If fun_折扣活動All(AdoConn1, mydt3, mydt_x, Me.TxtC01.Text, Me.ComboC43.SelectedValue, Me.TxtC04.Text, retMMsg, False, "C", 1, HasSetCount) = False Then
                    MsgBox_fw(retMMsg, MsgBoxStyle.OkOnly, "")
                Else
                    SaleItemAddfree(mydt_x, mydt3, Me.ComboC05, Me.DataGridView2, 1, dx_house, Me.Name, lcd1, 1, "", Me.ComboC43.SelectedValue)  '執行折扣轉入銷售資訊
                    SaleCodeAdd2free_All(mydt_x, mydt2, Me.ComboC05, Me.DataGridView1, 1) '執行折扣轉入折扣資訊
                End If
            End If

            If HasSetCount = True Then
                '消費數量, 商品分類配組折扣
                TL1.Text = fw("消費數量, 商品分類配組折扣處理中..." & vbCrLf2 & "請稍後...")
                Application.DoEvents()
                mydt_x.Clear()
                If fun_折扣活動All(AdoConn1, mydt3, mydt_x, Me.TxtC01.Text, Me.ComboC43.SelectedValue, Me.TxtC04.Text, retMMsg, False, "D", 1, HasSetCount) = False Then
                    MsgBox_fw(retMMsg, MsgBoxStyle.OkOnly, "")
                Else
                    SaleItemAddfree(mydt_x, mydt3, Me.ComboC05, Me.DataGridView2, 1, dx_house, Me.Name, lcd1, 1, "", Me.ComboC43.SelectedValue)  '執行折扣轉入銷售資訊
                    SaleCodeAdd2free_All(mydt_x, mydt2, Me.ComboC05, Me.DataGridView1, 1) '執行折扣轉入折扣資訊
                End If
            End If


            If HasSetCount = True Then
                mydt_x.Clear()
                '消費數量, 商品任意配折扣
                TL1.Text = fw("消費數量, 商品任意配折扣處理中..." & vbCrLf2 & "請稍後...")
                If fun_折扣活動All(AdoConn1, mydt3, mydt_x, Me.TxtC01.Text, Me.ComboC43.SelectedValue, Me.TxtC04.Text, retMMsg, False, "E", 1, HasSetCount) = False Then
                    MsgBox_fw(retMMsg, MsgBoxStyle.OkOnly, "")
                Else
                    SaleItemAddfree(mydt_x, mydt3, Me.ComboC05, Me.DataGridView2, 1, dx_house, Me.Name, lcd1, 1, "", Me.ComboC43.SelectedValue)  '執行折扣轉入銷售資訊
                    SaleCodeAdd2free_All(mydt_x, mydt2, Me.ComboC05, Me.DataGridView1, 1) '執行折扣轉入折扣資訊
                End If
            End If

            If HasSetCount = True Then
                mydt_x.Clear()
                Application.DoEvents()
                '消費數量, 商品分類任意配折扣
                TL1.Text = fw("消費數量, 商品分類任意配折扣處理中..." & vbCrLf2 & "請稍後...")
                Application.DoEvents()
                If fun_折扣活動All(AdoConn1, mydt3, mydt_x, Me.TxtC01.Text, Me.ComboC43.SelectedValue, Me.TxtC04.Text, retMMsg, False, "F", 9, HasSetCount) = False Then
                    MsgBox_fw(retMMsg, MsgBoxStyle.OkOnly, "")
                Else
                    SaleItemAddfree(mydt_x, mydt3, Me.ComboC05, Me.DataGridView2, 1, dx_house, Me.Name, lcd1, 1, "", Me.ComboC43.SelectedValue)  '執行折扣轉入銷售資訊
                    SaleCodeAdd2free_All(mydt_x, mydt2, Me.ComboC05, Me.DataGridView1, 9) '執行折扣轉入折扣資訊
                End If
            End If


            ' Totals are recalculated once, after all passes, and then the item grid's
            ' binding-complete handling runs.
            Call SamMoney(True, True, True)
            '=======================================================
            '=======================================================
            Call dg2_DataBindingComplete_sub()

        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            leDaBiCo_dg2 = True
            leDBBiCo_dg2_Scroll = True
            Me.Enabled = True
            TL1.Visible = False
            TL1.Text = ""
            Application.DoEvents()
        End Try

    End Sub


    ''' <summary>
    ''' Enter loads the customer only when the field is editable and not blank. Other keys pass
    ''' through unchanged.
    ''' </summary>
    Private Sub TxtC04_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC04.KeyPress
        If TxtC04.ReadOnly = False AndAlso TxtC04.Text.Trim <> "" Then
        Else
            Exit Sub
        End If

        If e.KeyChar = Chr(13) Then
            show_customer()
        End If
    End Sub

    ''' <summary>
    ''' Finds the first mydt3 row whose C01 equals the item code, ignoring case and surrounding
    ''' spaces, and selects the grid row at the same index. This relies on DataGridView2 rows being
    ''' in the same order as mydt3. Any error is ignored.
    ''' </summary>
    Private Sub sub_ItemDataGridViewSelect(ByVal strItemID As String)
        If Trim(strItemID & "") = "" Then Exit Sub
        Try

            Dim rowIndex As Integer = -1
            For ii As Integer = 0 To mydt3.Rows.Count - 1
                If Trim(mydt3.Rows(ii)("C01") & "").ToUpper = strItemID.Trim.ToUpper Then
                    rowIndex = ii
                    Exit For
                End If
            Next
            '----------------------------------
            If rowIndex >= 0 Then
                DataGridView2.Rows(rowIndex).Selected = True
                ' Setting CurrentCell moves the grid's focus to that row as well as selecting it.
                DataGridView2.CurrentCell = DataGridView2.Rows(rowIndex).Cells(1)
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub LinkOterPay_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkOterPay.LinkClicked

        Dim myTBB012_支出碼 As String = AdoConn1.Pu_TBB012_支出碼
        ' The order needs a C33 value in TBB009 before any other expense can be linked to it.
        ' Doubling single quotes keeps the order number a valid SQL literal.
        If AdoConn1.GetData(AdoConn1, "select C33 from TBB009 where A01='" + Me.TxtA01.Text.Replace("'", "''") + "'", False).Trim = "" Then Exit Sub

        Dim d As New frmOtherDS
        d.Owner = Me
        ' After the expense form returns, subShowData reloads the order so the screen shows its
        ' effect.
        d.gHelp(myTBB012_支出碼, "Y", Me.TxtA01.Text, "", "", Me.ComboC43.SelectedValue, "", "")
        d.Close()
        '-------------------------------------------------
        Call subShowData(True, False)
    End Sub

    Private Sub Link_零用金_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Link_零用金.LinkClicked
        ' C33 is the order's reference value, passed on as the source when petty cash is recorded.
        ' Without it, nothing opens.
        Dim C33 As String = AdoConn1.GetData(AdoConn1, "select C33 from TBB009 where A01='" + Me.TxtA01.Text.Replace("'", "''") + "'", False)
        If C33.Trim = "" Then Exit Sub

        Dim d As New frmPettycash
        d.gHelp_備註來源(AdoConn1.pu_GAflagType_訂單, C33, CStr(Me.ComboC43.SelectedValue & ""))
        d.Close()
        d.Dispose()

        Call subShowData(True, False)
    End Sub

    Private Sub Link_請款單_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Link_請款單.LinkClicked
        ' Uses the same C33 check as petty cash before the payment-request form is opened against
        ' this order.
        Dim C33 As String = AdoConn1.GetData(AdoConn1, "select C33 from TBB009 where A01='" + Me.TxtA01.Text.Replace("'", "''") + "'", False)
        If C33.Trim = "" Then Exit Sub

        Dim d As New frmPayment
        d.gHelp_備註來源(AdoConn1.pu_GAflagType_訂單, C33, CStr(Me.ComboC43.SelectedValue & ""), False, "", False)
        d.Close()
        d.Dispose()

        Call subShowData(True, False)
    End Sub

    Private Sub LKS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKS.LinkClicked

        Dim d As New frmCustOrder
        d.Owner = Me
        d.gHelp(Me.txtC33.Text, True, False, False, False, False, "", "")

    End Sub

    ''' <summary>
    ''' A customer note needs a customer. Each key release in a non-empty note while no customer is
    ''' chosen calls the customer prompt.
    ''' </summary>
    Private Sub txtPS_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPS.KeyUp
        Try
            If txtPS.Text.Trim <> "" Then
                If TxtC04.Text.Trim = "" Then
                    Call sub_備註客戶()
                End If
            End If

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub


    ''' <summary>
    ''' After the prompt, a customer can be picked from the query. On success it loads that
    ''' customer, sets the display greeting, applies a single promotion pass with fun_折扣活動, and
    ''' recalculates totals only when offtable returns True.
    ''' </summary>
    Private Sub sub_備註客戶()
        MsgBox_fw("輸入【顧客備註】請先選擇，顧客!!", MsgBoxStyle.OkOnly, "")
        Dim selBbackok() As String = Nothing
        Dim selBaseUnit() As Double = Nothing
        Dim selBbackok_D() As String = Nothing
        Dim selBaseUnit_D() As String = Nothing

        Dim retDT As New DataTable
        Dim ISBackOK As Boolean = False
        Dim retQuerySQL As String = ""
        Dim retRowsMsg As String = ""
        Dim pMsgOWner As System.Windows.Forms.Form = Nothing

        cusqryhead(selBbackok, selBaseUnit, selBbackok_D, selBaseUnit_D, ISBackOK, retQuerySQL, retRowsMsg, pMsgOWner, Nothing, Nothing, "", False, False, "")
        If ISBackOK Then
            ' Element 1 of selBbackok_D is used as the customer key for the chosen row.
            Call DailyDaleGetCustomerData(CStr(selBbackok_D(1)), lcd1)
            ' The second display line gets a greeting padded with nine spaces on each side, but
            ' only when customer data filled lcd1.
            If lcd1 <> "" Then
                lcd2 = Space(9) & fw("* 歡迎光臨 *") & Space(9)
            Else
                lcd2 = ""
            End If
            Call show_lcd()
            '-------------------------------------------------
            Try
                leDaBiCo_dg2 = False
                '-----------------------------------
                Dim mydt_x As New DataTable
                Dim retMMsg As String = ""

                mydt_x = mydt3.Copy  '先copy table結構
                mydt_x.Clear()
                If fun_折扣活動(AdoConn1, mydt3, mydt_x, Me.TxtC01.Text, Me.ComboC43.SelectedValue, Me.TxtC04.Text, retMMsg, False) = False Then
                    MsgBox_fw(retMMsg, MsgBoxStyle.OkOnly, "")
                Else
                    SaleItemAddfree(mydt_x, mydt3, Me.ComboC05, Me.DataGridView2, 1, dx_house, Me.Name, lcd1, 1, "", Me.ComboC43.SelectedValue)  '執行折扣轉入銷售資訊
                    SaleCodeAdd2free(mydt_x, mydt2, Me.ComboC05, Me.DataGridView1, "", 1, "") '執行折扣轉入折扣資訊
                End If
                '-------------------------------------------------------
                If offtable(True, True, Me.TxtC04, mydt2, mydt3, Me.DataGridView2, 1, Me.DataGridView1, True, Me.ComboC05, Me.ComboC43.SelectedValue, 1) Then
                    '----------------------------------
                    Call SamMoney(True, True, True)
                End If
            Catch ex As Exception
            Finally
                leDaBiCo_dg2 = True
            End Try
        End If
        '----------------------------------------------------------------------------------
        retDT.Dispose()
    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' The timer turns itself off first, so call_all_monthsale runs once each time the timer is
    ''' enabled.
    ''' </summary>
    Private Sub TimerFIX_Tick(sender As Object, e As EventArgs) Handles TimerFIX.Tick
        TimerFIX.Enabled = False
        Call call_all_monthsale()
    End Sub


    Private Sub LinkLabel2_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        '----------------------------
        Dim f As New frmReturnSale
        f.gHelp(TxtA01.Text, False)
        f.Close()
        f.Dispose()
    End Sub

    Private Sub Comboc54_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles Comboc54.SelectionChangeCommitted
        ' Only when PuC777 is "A" does C62 become visible, and then only while Comboc54 has "A"
        ' selected. Otherwise the visibility is left as it is.
        If PuC777.Trim = "A" Then
            If Comboc54.SelectedValue = "A" Then
                LabC62.Visible = True
                TxtC62.Visible = True
            Else
                LabC62.Visible = False
                TxtC62.Visible = False
            End If
        End If
    End Sub

    Private Sub LKC03_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LKC03.LinkClicked
        ' Following the flag legend above, the note cannot be edited while a record is being added
        ' (1) or changed (2). It also cannot be edited on an unsaved order or in the
        ' deleted-records view.
        If (myDataFlag = 1 Or myDataFlag = 2) Then Exit Sub
        If TxtA01.Text.Trim = "" Then Exit Sub
        If bolDelR Then Exit Sub

        '------------------------------
        Dim myNote As String = Me.TxtC03.Text
        Dim f As New frmMessage
        f.Owner = Me
        Dim myRet As Boolean
        ' The "6" goes to the message form. When it returns True, the edited note is shown again
        ' and the last-modifier label is refreshed for the order table.
        myRet = CBool(f.gHelp(TxtA01.Text, myNote, "6"))
        '=====================================
        If myRet = True Then
            Dim myGrid1Data As String = ""
            If bolDelR = True Then
                myGrid1Data = "TBB009D"
            Else
                myGrid1Data = "TBB009"
            End If

            Me.TxtC03.Text = myNote
            Me.LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "4", TxtA01.Text.Trim, myGrid1Data)
        End If

        f.Close()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Takes the tax that excludes freight and saves its Txttax2. It then runs the full tax
    ''' calculation, puts the saved Txttax2 back over that result, recalculates money, and sets
    ''' Txttax3 to Txttax1 plus that Txttax2.
    ''' </summary>
    Private Sub LabC36_1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LabC36_1.LinkClicked
        Call custax_不含運費()


        Dim myvalue As String = Txttax2.Text
        Call custax()

        Txttax2.Text = FormatRound(myvalue, False, False)
        Call SamMoney(False, False, True)
        Txttax3.Text = FormatRound((CDBL_X(Txttax1.Text) + CDBL_X(Txttax2.Text)).ToString, False, False)


    End Sub


End Class
