' Recalculates the totals of a quotation form, loads the customer behind a typed ID or card, and
' reacts to edits of the amount boxes. SamMoney does the work in three stages. The first sums the
' rows of mydt2 and mydt3 into the product, sale and grand-total boxes. The second runs custax,
' which splits the total into tax boxes. The third derives the payable amount in TxtC13. The
' key-up, double-click and discount-dialog handlers rerun some or all of these stages.
' DailyDaleGetCustomerData sets PPC61, which custax reads to decide whether the customer is taxed
' at all.
Partial Public Class frmQuotationEn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each flag switches one stage on: up1 rebuilds the totals from the grids, mid1 runs custax,
    ''' and down1 recomputes TxtC13. A call with (False, False) reuses whatever totals and tax
    ''' values are already in the boxes.
    ''' </summary>
    Private Sub SamMoney(Optional up1 As Boolean = True, Optional mid1 As Boolean = True, Optional down1 As Boolean = True)
        ' Blank or non-numeric inputs are reset to "0" so the CDbl calls in the later stages do
        ' not throw.
        If IsNumeric(TxtC26.Text) = False Then TxtC26.Text = "0" 'C8不計稅金額
        If IsNumeric(TxtC12.Text) = False Then TxtC12.Text = "0"
        If IsNumeric(TxtC35.Text) = False Then TxtC35.Text = "0"
        If IsNumeric(TxtC36.Text) = False Then TxtC36.Text = "0"
        If IsNumeric(txtC46.Text) = False Then txtC46.Text = "0"
        Dim cTran As Integer

        If IsNumeric(TxtC25.Text) = False Then
            TxtC25.Text = "0"
        Else
            ' If any mydt3 row has a non-blank C10, a positive stored-value deduction in TxtC25 is
            ' reset through FormatRound and the user is warned. Per the message, ticket books
            ' cannot be combined with a stored-value deduction.
            Dim b回數券 As Boolean = False
            For I As Integer = 0 To mydt3.Rows.Count - 1
                If mydt3.Rows(I)("C10").ToString().Trim() <> "" Then b回數券 = True : Exit For
            Next
            If b回數券 = True Then
                If CDbl(TxtC25.Text) > 0 Then
                    TxtC25.Text = FormatRound("0", False, False)
                    MsgBox_fw(fw("購買回數券，不可與儲值抵扣共同一起使用。"))
                End If
            End If
        End If
        If up1 Then
            TxtC10.Text = 0 'C5  商品銷售總計，商品成本
            TxtC11.Text = 0 'C6  商品銷售總計，商品售價
            TxtC15.Text = 0 'C10 新台幣合計
            Txttax1.Text = 0 '商品稅額
            Txttax2.Text = 0 '加價稅額
            Txttax3.Text = 0 '稅額總計
            txtC46P.Text = 0
            Dim dblC11 As Double = 0.0
            Dim dblC12 As Double = 0.0
            Dim dblC14buy As Double = 0.0
            ' -1 means no difference row was found.
            Dim i差額 As Short = -1


            ' The first mydt2 row whose column 1 equals PuPOS差額項目 is the difference row written by
            ' Sub_InsertG1. It is removed before summing so it does not inflate the totals. The
            ' removal happens after the loop so the row indices stay valid while scanning.
            For cTran = 0 To mydt2.Rows.Count - 1
                If mydt2.Rows(cTran)(1).ToString().Trim = Fun_Days.PuPOS差額項目 Then
                    i差額 = cTran
                    Exit For
                End If
            Next
            If i差額 >= 0 Then mydt2.Rows.RemoveAt(i差額) '將刪掉。
            ' Column 4 of each row with a numeric value adds to the sale total. Rows whose column
            ' 10 is non-blank also add to dblC12. That sum becomes TxtC14, which custax and the
            ' payable formula later subtract.
            For cTran = 0 To mydt2.Rows.Count - 1
                If IsNumeric(mydt2.Rows(cTran)(4).ToString) Then
                    dblC11 = dblC11 + CDBL_X(Fun_App10.FRd_9Q(CStr(mydt2.Rows(cTran)(4)), PuC748)) '商品售價
                    If Fun_App10.Trim(mydt2.Rows(cTran)(10).ToString) <> "" Then dblC12 = dblC12 + CDBL_X(Fun_App10.FRd_9Q(CStr(mydt2.Rows(cTran)(4)), PuC748))
                End If
            Next
            ' The numeric column 7 values of mydt3 make up TxtC10.
            For cTran = 0 To mydt3.Rows.Count - 1
                If IsNumeric(mydt3.Rows(cTran)(7).ToString) Then
                    dblC14buy = dblC14buy + CDBL_X(Fun_App10.FRd_9Q(CStr(mydt3.Rows(cTran)(7)), PuC748)) '商品售價
                End If
            Next
            TxtC10.Text = Fun_App10.FRd_9Q(dblC14buy.ToString, PuC748)
            TxtC11.Text = Fun_App10.FRd_9Q(dblC11.ToString, PuC748)
            TxtC14.Text = Fun_App10.FRd_9Q(dblC12.ToString, PuC748)
            ' Example: C10 300, C11 1000, C35 -50, C36 20 gives a TxtC15 of 1270. TxtC35 holds a
            ' negative value because its key handler forces the sign.
            TxtC15.Text = CDbl(TxtC10.Text) + CDbl(TxtC11.Text) + CDbl(TxtC35.Text) + CDbl(TxtC36.Text)
            TxtC15.Text = Fun_App10.FRd_9Q(TxtC15.Text.ToString, PuC748)
            ' The tax boxes default to the grand total; custax overwrites them when mid1 is set.
            Txttax1.Text = TxtC15.Text
            Txttax2.Text = "0" '加價稅額  '因為新增上課折扣,導致此值計算有問題
            Txttax3.Text = TxtC15.Text '稅額總計
            ' The deduction is capped at the grand total. For example, a C25 of 1500 against a C15
            ' of 1270 becomes 1270.
            If CDbl(TxtC25.Text) > CDbl(TxtC15.Text) Then TxtC25.Text = TxtC15.Text

        End If
        ' custax has to run after the up1 stage because it reads TxtC15 and TxtC14. The down stage
        ' in turn reads the Txttax values that custax writes.
        If mid1 Then custax()
        If down1 Then
            ' When PuC21 is "A", the added tax Txttax2 is left out of the payable amount. Example:
            ' C26 0, C15 1270, tax2 63, C12 100, C25 0, C14 200 gives 970 with "A" and 1033
            ' otherwise.
            If Fun_Days.PuC21 = "A" Then
                TxtC13.Text = CDbl(TxtC26.Text) + CDbl(TxtC15.Text) - CDbl(TxtC12.Text) - CDbl(IIf(IsNumeric(TxtC25.Text) = True, TxtC25.Text, 0)) - CDbl(IIf(IsNumeric(TxtC14.Text) = True, TxtC14.Text, 0))
            Else
                TxtC13.Text = CDbl(TxtC26.Text) + CDbl(TxtC15.Text) + CDbl(Txttax2.Text) - CDbl(TxtC12.Text) - CDbl(IIf(IsNumeric(TxtC25.Text) = True, TxtC25.Text, 0)) - CDbl(IIf(IsNumeric(TxtC14.Text) = True, TxtC14.Text, 0))
            End If
            ' When tax1, tax2 and C26 add up to zero, the payable amount shows "0" instead of the
            ' computed figure.
            TxtC13.Text = IIf(CDbl(Txttax1.Text) + CDbl(Txttax2.Text) + CDbl(TxtC26.Text) = 0, "0", Fun_App10.FRd_9Q(TxtC13.Text, PuC748))
        End If
        ' This runs whatever flags are passed: txtC46P is the tax total minus txtC46.
        txtC46P.Text = Fun_App10.FRd_9Q(CDbl(Txttax3.Text) - CDbl(txtC46.Text), PuC748)
        '依商品數量來決定要計成本之商品別
        Fun_App.STKCOLOR(Me.myDataFlag, 2, 3, 4, ItemColINV, DataGridView2, Me)

    End Sub
    ''' <summary>
    ''' 將差額寫至G1
    ''' </summary>
    ''' <param name="by差額"></param>
    ''' <remarks></remarks>
    Private Sub Sub_InsertG1(ByVal by差額 As Decimal)
        ' The loop keeps the index of the last mydt2 row whose column 1 is blank. Only that one
        ' row is removed before the new difference row is appended.
        Dim cTran As Integer, i差額 As Short
        i差額 = -1
        For cTran = 0 To mydt2.Rows.Count - 1
            If mydt2.Rows(cTran)(1).ToString().Trim = "" Then
                i差額 = cTran
            End If
        Next
        If i差額 >= 0 Then mydt2.Rows.RemoveAt(i差額) '將刪掉。
        Dim oNewRow As DataRow = mydt2.NewRow
        ' The new row carries the difference amount in both C02 and C03. It is tagged with the
        ' PuPOS差額項目 code, which SamMoney later looks for and removes.
        oNewRow("G1D") = "DL"
        oNewRow("C01") = Fun_Days.PuPOS差額項目
        oNewRow("C01Name") = Fun_Days.PuPOS差額項目名稱
        oNewRow("C02") = by差額
        oNewRow("C03") = by差額
        oNewRow("C07") = 100 '一開始設定數量為100
        oNewRow("C09") = ""
        oNewRow("C10") = "" '儲值
        oNewRow("C15") = "" '回數券
        oNewRow("C17") = ""
        oNewRow("C04") = ComboC05.SelectedValue
        oNewRow("C04Name") = ComboC05.Text
        oNewRow("C18") = ""
        oNewRow("C19") = ""
        oNewRow("C20") = Fun_Days.ctime4()
        oNewRow("C21") = 0
        oNewRow("C22") = 1
        oNewRow("C23") = 0
        oNewRow("A03") = 0
        oNewRow("G1Flag") = "" 'POS刷卡時,使用
        ' DefAmt and kindid are filled only when IndexOf finds those columns at a position above
        ' zero in mydt2.
        If mydt2.Columns.IndexOf("DefAmt") > 0 Then
            oNewRow("DefAmt") = by差額
        End If
        If mydt2.Columns.IndexOf("kindid") > 0 Then
            oNewRow("kindid") = "G"
        End If
        ' Inserting at Rows.Count appends the row at the end of the table.
        mydt2.Rows.InsertAt(oNewRow, mydt2.Rows.Count)
    End Sub
    ''' <summary>
    ''' 此段與frmQuotationEN相同，有修正時，須都要修改。
    ''' </summary>
    ''' <param name="byCustomerID"></param>
    ''' <param name="cShow"></param>
    Private Sub DailyDaleGetCustomerData(byCustomerID As String, Optional cShow As Boolean = False, Optional ByRef optref_物流方式 As String = "")
        Dim SQL_A As String
        Dim tData As New DataTable
        Dim myName As String = ""
        Dim myTitle As String = ""
        Dim myEndVipCard As String = ""
        ' The sub_FormLoadMose(True) call is paired with the False call in Finally, so the form is
        ' switched back even when the query fails.
        Call sub_FormLoadMose(True)
        Try
            '-------D. 依第一 (rtrim(C08)='' ) 位判斷SQL到底要依據哪個車牌!
            '-------UPDATE BY 2017-10-09
            SQL_A = "select C01,C02,C07," & Ft_IIF("rtrim(C08)=''", "C09", "C08") & " as C08,C14,C15,C24,"
            ' The Ft_IIF_Isnull wrappers return '' for null note columns, so the Trim(... & "")
            ' reads below get text.
            SQL_A = SQL_A & "C31,C36,C37,C38,C39," & Ft_IIF_Isnull("C20", "''") & " as C20," & Ft_IIF_Isnull("C40", "''") & " as C40," & Ft_IIF_Isnull("C41", "''") & " as C41," & Ft_IIF_Isnull("C42", "''") & " as C42,"
            SQL_A = SQL_A & "C43,C44,C19,C61,C65"
            SQL_A = SQL_A & " from TBA037 "
            SQL_A = SQL_A & " Where A01={0}"
            ' The customer ID passes through SqlInsert before it is formatted into the query.
            SQL_A = String.Format(SQL_A, SqlInsert(byCustomerID))
            AdoConn1.objCmd.CommandText = SQL_A
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(tData)
            ' With no matching customer, PPC61 becomes "B". custax treats that as a taxed customer
            ' because only "A" turns tax off.
            If tData.Rows.Count <= 0 Then
                TxtC04L1.Text = ""
                txtPS.Text = ""
                txtPS1.Text = ""
                PPC61 = "B"
            Else
                ' The delivery method is returned through the ByRef argument whether or not cShow
                ' is set.
                optref_物流方式 = Trim(tData.Rows(0)("C65") & "")
                If cShow = True Then
                    TxtC49.Text = Trim(tData.Rows(0)("C02") & "")
                    TxtC37.Text = Trim(tData.Rows(0)("C02") & "")
                    TxtC40.Text = Trim(tData.Rows(0)("C08") & "")
                    TxtC50.Text = Trim(tData.Rows(0)("C08") & "")
                    TxtC51.Text = Trim(tData.Rows(0)("C07") & "")
                    TxtC41.Text = Trim(tData.Rows(0)("C07") & "")
                    txtC66.Text = Trim(tData.Rows(0)("C19") & "")
                    TxtC38.Text = Trim(tData.Rows(0)("C31") & "")
                    TxtC39.Text = Trim(tData.Rows(0)("C15") & "")
                    txtC42.Text = Trim(tData.Rows(0)("C14") & "")
                    TxtC55.Text = Trim(tData.Rows(0)("C43") & "")
                    TxtC56.Text = Trim(tData.Rows(0)("C44") & "")

                End If
                ' A PPC61 of "A" makes custax skip the tax split and label the link "顧客不計稅".
                PPC61 = Trim(tData.Rows(0)("C61") & "")
                txtPS.Text = Trim(tData.Rows(0)("C20") & "")
                txtPS1.Text = Trim(tData.Rows(0)("C40") & "")
                TxtC24.Text = Trim(tData.Rows(0)("C01") & "")
                TxtC04.Text = byCustomerID
                'RD4 新增車牌
                myName = tData.Rows(0)("C02").ToString.Trim & Space(2) & tData.Rows(0)("C08").ToString.Trim & Space(2) & tData.Rows(0)("C07").ToString.Trim & Space(2)
                Fun_App.vip_show(myEndVipCard, lblLate, tData, TxtC04, Me)
                ' Only when PuC52 is "B" is the C42 value looked up in tba011PrTy. A non-empty
                ' result is appended to the name in square brackets.
                If Fun_Days.PuC52 = "B" AndAlso Trim(tData.Rows(0)("C42")) <> "" Then
                    myTitle = Fun_Days.Fun_GetData(AdoConn1, String.Format(" select a.c01  from tba011PrTy a where a.a01={0}", SqlInsert(Trim(tData.Rows(0)("C42")))))
                    If myTitle <> "" Then
                        myTitle = "[" & myTitle & "]"
                    End If
                End If
                ' When myDataFlag is 1 and setComboC05Value left the combo empty, the customer's
                ' C24 is tried as the default. If that assignment throws, the inner Try clears it
                ' instead.
                If myDataFlag = 1 Then
                    Fun_App.setComboC05Value(Me.ComboC05)
                    If Trim(ComboC05.SelectedValue & "") = "" Then
                        Try
                            ComboC05.SelectedValue = Trim(tData.Rows(0)("C24") & "")
                        Catch exError As Exception
                            '防呆
                            ComboC05.SelectedValue = ""
                        End Try
                    End If
                End If
            End If
            tData.Clear()
            ' When no row was found, myName and myTitle are still empty, so both labels are
            ' cleared.
            TxtC04L.Text = myName + myTitle
            TxtC04L1.Text = myName + myTitle
            ' lblLate is placed 10 pixels to the right of the customer label.
            lblLate.Left = TxtC04L.Left + TxtC04L.Width + 10
        Catch exErr As Exception
            ShowMsg(Me, exErr, Err)
        Finally
            tData.Dispose()
            Call sub_FormLoadMose(False)
        End Try
    End Sub
    Private Sub TxtC12_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC12.KeyUp
        ' Only the payable stage is rerun, because these boxes affect just TxtC13.
        SamMoney(False, False)
    End Sub
    Private Sub TxtC25_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC25.KeyUp
        SamMoney(False, False)
    End Sub
    Private Sub TxtC26_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC26.KeyUp
        SamMoney(False, False)
    End Sub
    Private Sub TxtC35_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC35.KeyUp
        '會多帶一個0出來，這是該文字欄位屬性結果
        '所以此動作，是為了將多出來的0，給拿掉
        Try
            ' A lone "-" is left alone so the user can keep typing, and "-0" is cut back to "-".
            ' Any other numeric entry becomes negative: "-05" becomes "-5", and "5" also becomes
            ' "-5". Anything non-numeric resets the box to 0.
            If TxtC35.Text <> "-" Then
                If TxtC35.Text = "-0" Then
                    TxtC35.Text = "-"
                    TxtC35.Select(TxtC35.Text.Length, 0)
                Else
                    If IsNumeric(TxtC35.Text) Then
                        TxtC35.Text = "-" & TxtC35.Text.Replace("-00", "-").Replace("-0", "-").Replace("-", "")
                        TxtC35.Select(TxtC35.Text.Length, 0)
                        SamMoney(True, True, True)
                    Else
                        TxtC35.Text = "0"
                        SamMoney(True, True, True)
                    End If
                End If
            End If
        Catch ex As Exception
            TxtC35.Text = "0"
            SamMoney(True, True, True)
        End Try
    End Sub
    Private Sub TxtC36_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC36.KeyUp
        ' This box feeds TxtC15, so all three stages are rerun.
        SamMoney(True, True, True)
    End Sub
    Private Sub txtC46_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtC46.KeyUp
        SamMoney(True, True, True)
    End Sub
    Private Sub TxtC04Card_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtC04Card.KeyPress
        ' The lookup is skipped when the customer box is read-only or the card box is blank.
        If TxtC04.ReadOnly Then Exit Sub
        If TxtC04Card.Text.Trim() = "" Then Exit Sub '防呆
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            Dim SQLstrX As String
            Dim myVip As String
            Try
                '顯示VIP
                '比照N9程式碼，調整排列
                SQLstrX = " select Top 1 A01 from TBA037 where C01={0} or C36 ={0} or C37 ={0}"
                SQLstrX = String.Format(SQLstrX, SqlInsert(TxtC04Card.Text))
                myVip = Fun_Days.Fun_GetData(Fun_Days.AdoConn1, SQLstrX)
                If myVip.Trim() = "" Then
                    ' Raising the error jumps to the Catch, which shows the "no such card" message
                    ' that was just set in Err.Description.
                    Err.Description = fw("無此卡片【" & TxtC04Card.Text & "】")
                    TxtC04Card.Text = ""
                    Err.Raise(1)
                Else
                    '獲取顧客資料
                    TxtC04.Text = myVip
                    ' The customer is loaded with cShow False, so only the name, notes and tax
                    ' flag are refreshed, not the contact boxes.
                    DailyDaleGetCustomerData(TxtC04.Text)
                    TxtC04Card.Text = ""
                End If
            Catch exErr As Exception
                ShowMsg(Me, exErr, Err)
            End Try
        End If
    End Sub
    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

    End Sub
    Private Sub Txttax2_DoubleClick(sender As Object, e As EventArgs) Handles Txttax2.DoubleClick
        '雙擊進入稅額編輯
        SubTax2Click()
        Exit Sub
    End Sub
    Private Sub custax()
        '新台幣合計
        Dim c_新台幣合計 As String
        ' The tax base is the grand total minus the TxtC14 amount.
        c_新台幣合計 = (Convert.ToDouble(TxtC15.Text) - Convert.ToDouble(TxtC14.Text)).ToString
        ' The split into goods tax and added tax happens only when PuC19 is "A" and the customer's
        ' PPC61 is not "A".
        If Fun_Days.PuC19 = "A" And PPC61 <> "A" Then
            Dim s1 As String = ""
            Dim s2 As String = ""
            Dim s3 As String = ""
            ' The number of mydt3 rows marked free "Y", and the sum of their C04, are passed to
            ' the tax routine together with the base.
            Dim iFreeCount As Integer = mydt3.AsEnumerable().Where(Function(x) x("free").ToString().Trim() = "Y").Count()
            Dim sFreeAmount As String = mydt3.AsEnumerable().Where(Function(x) x("free").ToString().Trim() = "Y").Sum(Function(x) Convert.ToDecimal(x("C04"))).ToString()
            Dim b200330 As Boolean = False
            Call fun_get稅額計算_9Q(s1, s2, s3, c_新台幣合計, sFreeAmount, CStr(iFreeCount), b200330, PuC748)
            Me.Txttax1.Text = Fun_App10.FRd_9Q(s1, PuC748)
            Me.Txttax2.Text = Fun_App10.FRd_9Q(s2, PuC748)
            Me.Txttax3.Text = Fun_App10.FRd_9Q(s3, PuC748)
            ' The flag returned by fun_get稅額計算_9Q decides whether Label37 is shown.
            Label37.Visible = b200330
            LinkTax2.Enabled = True
            LinkTax2.Text = fw("稅額")
        Else
            ' Without a split, both tax1 and the tax total equal the base, and tax2 is 0.
            Txttax1.Text = Fun_App10.FRd_9Q(c_新台幣合計, PuC748)
            Txttax2.Text = "0"
            Txttax3.Text = Fun_App10.FRd_9Q(c_新台幣合計, PuC748) '稅額總計
            If PPC61 = "A" Then
                LinkTax2.Enabled = False
                LinkTax2.Text = fw("顧客不計稅")
            Else
                LinkTax2.Enabled = True
                LinkTax2.Text = fw("稅額")
            End If
        End If
    End Sub
    Private Sub TxtC12_DoubleClick(sender As Object, e As EventArgs) Handles TxtC12.DoubleClick
        ' This toggles the amount: a non-zero C12 is cleared. A zero C12 takes over the payable
        ' amount plus C25, and C25 is zeroed. Example: C13 500 and C25 200 give a C12 of 700, and
        ' the recalculated C13 drops to 0.
        If TxtC12.Text <> "0" Then
            TxtC12.Text = "0"
        Else
            TxtC12.Text = (CDbl(TxtC13.Text) + CDbl(TxtC25.Text)).ToString()
            TxtC12.Text = Fun_App10.FRd_9Q(TxtC12.Text, PuC748)
            TxtC25.Text = "0"
        End If
        Call SamMoney(False, False, True)
    End Sub
    Private Sub TxtC25_DoubleClick(sender As Object, e As EventArgs) Handles TxtC25.DoubleClick
        ' This mirrors TxtC12_DoubleClick: C25 absorbs C13 plus C12, and C12 is zeroed.
        If TxtC25.Text <> "0" Then
            TxtC25.Text = "0"
        Else
            TxtC25.Text = (CDbl(TxtC13.Text) + CDbl(TxtC12.Text)).ToString()
            TxtC25.Text = Fun_App10.FRd_9Q(TxtC25.Text, PuC748)
            TxtC12.Text = "0"
        End If
        Call SamMoney(False, False, True)
    End Sub
    Private Sub Txttax2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txttax2.KeyPress
    End Sub
    Private Sub Txttax2_KeyUp(sender As Object, e As KeyEventArgs) Handles Txttax2.KeyUp
        ' A read-only or empty tax box is skipped, because the payable formula runs CDbl on
        ' Txttax2.
        If Txttax2.ReadOnly Then Exit Sub
        If Txttax2.Text <> "" Then SamMoney(False, False, True)
    End Sub
    Private Sub CHVIS()
        ' A non-blank pubPreEmp shows LinkLabel1 in place of LabelC05.
        If pubPreEmp.Trim() <> "" Then
            LinkLabel1.Visible = True : LabelC05.Visible = False
        Else
            LinkLabel1.Visible = False : LabelC05.Visible = True
        End If
    End Sub
    Private Sub cmdsercut_Click(sender As Object, e As EventArgs) Handles cmdsercut.Click
        ' The service discount dialog opens modally with type "S". After it closes, SamMoney runs
        ' with all stages.
        Dim Fro As New frmSaleOff
        Fro.Owner = Me
        Fro.pub_type1 = "S"
        Fro.Text = pub_服務折扣
        Fro.ShowDialog()
        Call SamMoney()
    End Sub
    Private Sub cmdprocut_Click(sender As Object, e As EventArgs) Handles cmdprocut.Click
        ' The product discount dialog gets the customer ID and type "I", and all totals are
        ' recalculated after it closes.
        Dim Fro As New frmSaleOff
        Fro.Owner = Me
        Fro.cus_id = Me.TxtC04.Text.Trim
        Fro.pub_type1 = "I"
        Fro.Text = pub_商品折扣
        Fro.ShowDialog()
        Call SamMoney()
    End Sub

End Class
