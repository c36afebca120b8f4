' Handles the foreign quotation screen: header TBB009Q, service lines TBB010Q in mydt2 shown in
' DataGridView1, and item lines TBB011Q in mydt3 shown in DataGridView2. At load the list fills
' mydt1 and is bound to myRS, and the last quotation is shown in browse mode; navigation moves
' myRS and calls subShowData again. Most grid handlers check myDataFlag first, so at 0 only
' display, flags, prints and mails work, while cmdAdd and cmdEdit raise it to 1 or 2. A change to
' a line works out its price, discount or amount inside the row and then calls SamMoney.
' leSeleLock together with Timer1 and TimerFIX briefly ignores clicks on item lines after lines
' have been added.
Partial Public Class frmQuotationEn
    ' The handlers of the English quotation (TBB009Q/TBB010Q/TBB011Q), as frmQuotation's for TBB009L.

    Dim leSeleLock As Boolean = False
    ''' <summary>
    ''' While this stays True, the Finally of DataGridView2_CellValueChanged turns leDaBiCo_dg2 back
    ''' on after each change.
    ''' </summary>
    Dim leDBBiCo_dg2_Scroll As Boolean = True
    ''' <summary>
    ''' Limits delete when the list is opened with my_whereTSQL: the load handler assigns it only to
    ''' a button its permission left enabled, so it can turn delete off but never on.
    ''' </summary>
    Private PribolDel As Boolean = True
    ''' <summary>
    ''' The add counterpart of PribolDel, applied the same way at load.
    ''' </summary>
    Private PribolAdd As Boolean = True
    ''' <summary>
    ''' A non-empty filter makes the load list only the quotations it selects, applies the Pribol
    ''' limits and turns query and import off; an empty one loads the normal list.
    ''' </summary>
    Dim my_whereTSQL As String = ""

    ''' <summary>Add mode: a blank quotation, numbered on saving, dated today, in the user's warehouse.</summary>
    Private Sub subAdd()
        ' Set before the header is blanked, so anything reached from here already sees add mode.
        myDataFlag = 1
        pub_ShowRecord(Me, Nothing)
        TxtA01.Text = fw("自動編號")
        ComboA02.SelectedValue = "A"
        TxtC53.Text = Cdays() : TxtC54.Text = Format(TimeOfDay, "HH:mm")
        ComboC63.SelectedValue = PuWarehouse
        If pubPreEmp.Trim <> "" Then ComboC05.SelectedValue = pubPreEmp
        ' When the default validity days are still empty, ini_rw is called with Pub_TBB009QN_day,
        ' section fang, key TBB009QN_day, and TxtC58 then shows that value.
        If Pub_TBB009QN_day = "" Then ini_rw("fang", "TBB009QN_day", Pub_TBB009QN_day)
        TxtC58.Text = Pub_TBB009QN_day
        ' The money and tax boxes start at "0", so the first SamMoney call finds numbers in them
        ' rather than blanks.
        For Each t As TextBox In {TxtC10, TxtC11, TxtC12, TxtC13, TxtC14, TxtC15, TxtC25, TxtC26, TxtC35, TxtC36, txtC46, Txttax1, Txttax2, Txttax3}
            t.Text = "0"
        Next
        ' The grids are bound before UnLocks makes them editable, and SamMoney runs last over the
        ' empty lines.
        ShowGrid()
        UnLocks()
        SetButtons2(False)
        SamMoney(True, True, True)
    End Sub

    ''' <summary>After the item grid is bound: the header totals, the flag column as buttons, services and products told apart by colour.</summary>
    Private Sub dg2_DataBindingComplete_sub()
        ' Runs after each rebind of DataGridView2, but only while leDaBiCo_dg2 is True, and is
        ' called directly once picked items have been added.
        getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, False, Nothing, False)
        dg_type_to_btn(DataGridView2, "G2Flag", True)
        GV_PS_COLOR("A")
    End Sub
    Private Sub GV_PS_COLOR(ByVal kind As String)
        ' Only kind "A" is handled; any other value leaves the header colours as they are.
        If kind <> "A" Then Exit Sub
        ' WinForms ignores the header BackColor while EnableHeadersVisualStyles is on, so it is
        ' switched off first.
        DataGridView1.EnableHeadersVisualStyles = False : DataGridView2.EnableHeadersVisualStyles = False
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon
        DataGridView2.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSkyBlue
    End Sub

    ''' <summary>The customer's delivery method (TBA037 C65) as the quotation's 物流方式 (C62).</summary>
    Private Sub sub_顧客物流方式變更(ByVal delivery As String)
        ' An empty delivery leaves C62 alone, so a customer with no delivery method keeps the
        ' route already chosen.
        If delivery.Trim <> "" Then TxtC62.Text = delivery.Trim
    End Sub
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        ' A double-click on a header row has RowIndex -1 and does nothing.
        If e.RowIndex < 0 Then Exit Sub
        Dim lb As Boolean
        Dim lsHelpS() As String = Nothing
        Dim lsHelpSX() As String = Nothing
        Dim lsHelp As String
        Dim vSql As String = ""
        Dim dt As New DataTable

        ' Each column has its own double-click action. Except for the picture column, every action
        ' needs input mode.
        Select Case e.ColumnIndex
            Case ItemColC01, ItemColC01Name
                If myDataFlag = 0 Then Exit Sub
                Try
                    ' With leDaBiCo_dg2 False, the rebinds during the adding skip
                    ' dg2_DataBindingComplete_sub. It is called once at the end, and the Finally
                    ' turns the flag back on even after an error.
                    leDaBiCo_dg2 = False
                    ' PuC274 "C" picks through frmDailySaleSaleCode2, which can also return set
                    ' codes in lsHelpSX. Any other value uses frmItemSelectAll, which can fill dt.
                    If PuC274 = "C" Then
                        Dim fsd As New frmDailySaleSaleCode2
                        fsd.Owner = Me : lb = fsd.gHelp(lsHelpS, lsHelpSX, "1", "", "", False, True, "False", "", Name) : fsd.Close() : fsd.Dispose()
                    Else
                        Dim fs As New frmItemSelectAll
                        fs.Owner = Me : lb = fs.gHelp(lsHelpS, "0", "1", ComboA02.SelectedValue, vSql, dx_house, True, "1", Me, dt, False, ComboC63.SelectedValue, False) : fs.Close() : fs.Dispose()
                    End If
                    If lb Then
                        Call Me.Refresh()
                        Dim isim As Boolean = False
                        If dt.Rows.Count > 0 Then
                            isim = False
                        Else
                            isim = False
                        End If

                        Dim strEmpID As String = ""
                        strEmpID = GetEmpIDName(TxtC04.Text.Trim)
                        SaleItemAdd(lsHelpS, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, False, isim, "", 1, strEmpID, ComboC63.SelectedValue, TxtC04.Text, 1, 0, "", "", "", False, True, leDaBiCo_dg2)

                        ' The discount campaigns, set lines and offtable run only when dt came
                        ' back empty. When frmItemSelectAll put rows in dt, only the plain lines
                        ' are added.
                        If dt.Rows.Count <= 0 Then
                            pub_折扣活動_加入(mydt3, mydt2, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)

                            ' lsHelpSX is filled only by frmDailySaleSaleCode2. The test "Is
                            ' Nothing = False" means some set codes came back.
                            If lsHelpSX Is Nothing = False Then SaleItemAddGroupTest(lsHelpSX, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, "", strEmpID, "", 1, 0)
                            offtable(False, True, TxtC04, mydt2, mydt3, DataGridView2, ItemColImage, DataGridView1, True, ComboC05, ComboC63.SelectedValue, 1)
                        End If
                        Call SamMoney(True, True, True)
                        Call service_use_ch_color(DataGridView1, DataGridView2, False)
                        Call getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, True, Nothing, False)
                        ' Timer1 and TimerFIX start the click guard together with leSeleLock.
                        ' Timer1_Tick clears leSeleLock, and while TimerFIX is still enabled
                        ' CellContentClick ignores clicks on the item code.
                        Timer1.Enabled = True
                        TimerFIX.Enabled = True

                        Me.leSeleLock = True
                        dg2_DataBindingComplete_sub()
                    End If
                Catch ex As Exception
                    MsgBox(Err.Description)
                Finally
                    leDaBiCo_dg2 = True
                End Try

            ' Sets: the frmItemSelectAll default instance is called with True in its eleventh
            ' argument, and the result is added through SaleItemAddGroupTest. Campaigns and
            ' offtable then run with no condition on dt.
            Case ItemColC17
                If myDataFlag = 0 Then Exit Sub

                Try
                    lb = frmItemSelectAll.gHelp(lsHelpS, "0", "1", ComboA02.SelectedValue, vSql, dx_house, True, "1", Me, dt, True, ComboC63.SelectedValue, False)
                    If lb Then
                        Call Me.Refresh()
                        Dim strEmpID As String = ""
                        strEmpID = GetEmpIDName(TxtC04.Text.Trim)
                        SaleItemAddGroupTest(lsHelpS, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, "", strEmpID, "", 1, 0)

                        pub_折扣活動_加入(mydt3, mydt2, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
                        offtable(False, True, TxtC04, mydt2, mydt3, DataGridView2, ItemColImage, DataGridView1, True, ComboC05, ComboC63.SelectedValue, 1)
                        Call SamMoney(True, True, True)
                        Call service_use_ch_color(DataGridView1, DataGridView2, False)
                        Call getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, True, Nothing, False)

                        leSeleLock = True
                        Timer1.Enabled = True

                    End If
                Catch

                End Try

            ' Clerk of an item line: the staff list gets the warehouse combo and the customer
            ' code, and choosing the blank entry clears the line's clerk.
            Case ItemColC05Name
                If myDataFlag = 0 Then Exit Sub

                Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                If Trim(dr(ItemColC01)) = "" Then Exit Sub
                lsHelp = ShowHelp.GetHelp("1", "1.2", "", "space", "", "", True, ComboC63, "", TxtC04.Text.Trim())
                If lsHelp.Trim() = "" Then Exit Sub
                lsHelpS = Split(lsHelp, "|_|")
                If Trim(lsHelpS(0)) = "" Then
                    dr(ItemColC05) = "" : dr(ItemColC05Name) = ""
                    Exit Sub
                End If

                ' With one line the clerk is set directly. Otherwise datatable_group leaves a
                ' count for C05 in I: above 1 only this line changes, and at 1 or less the user is
                ' asked whether every filled line should take the same clerk.
                If mydt3.Rows.Count = 1 Then
                    dr(ItemColC05) = lsHelpS(0)
                    dr(ItemColC05Name) = lsHelpS(1)
                Else '多的
                    Dim I As Integer = 0
                    datatable_group(mydt3, I, "C05")
                    If I > 1 Then
                        dr(ItemColC05) = lsHelpS(0)
                        dr(ItemColC05Name) = lsHelpS(1)
                    Else
                        If MsgBox_fw(fw("全部一起變更為同人員？"), MsgBoxStyle.OkCancel, "") = MsgBoxResult.Ok Then
                            For I = 0 To mydt3.Rows.Count - 1
                                dr = mydt3.Rows(I)
                                ' Lines with no item code are skipped, so the empty input row gets
                                ' no clerk.
                                If Trim(dr(ItemColC01)) = "" Then Continue For
                                mydt3.Rows(I)(ItemColC05) = lsHelpS(0)
                                mydt3.Rows(I)(ItemColC05Name) = lsHelpS(1)
                            Next
                        Else
                            dr(ItemColC05) = lsHelpS(0)
                            dr(ItemColC05Name) = lsHelpS(1)
                        End If
                    End If

                End If

            Case ItemColC03 ' 價格
                If myDataFlag = 0 Then Exit Sub

                ' frmSaleOff2 opens only when the cell's BackColor is SelectColor, which
                ' DataGridView2_CellEnter gives ItemColC03 in some stock cases. A confirmed price
                ' calls SamMoney again.
                If DataGridView2.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = SelectColor Then
                    Dim fv As New frmSaleOff2 : fv.Owner = Me : fv.Text = pub_價格設定
                    If fv.setPrice(mydt3, e.RowIndex, "", False, False, "") Then SamMoney(True, True, True)
                End If
            ' Works in any mode. The path is Apppath\Image\Item with the item code appended
            ' directly, with no separator or extension; for example, code A100 looks for
            ' …\Image\ItemA100.
            Case ItemColImage
                Dim xpath As String = Apppath & "\Image\Item"
                Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                Dim mypic As String = xpath & dr(ItemColC01)
                If My.Computer.FileSystem.FileExists(mypic) Then
                    Call frmLoadImage.gHelp(mypic)
                End If

            ' Column 9 and the expiry column are filled from a stock lookup. The row comes from
            ' the grid's current row, not from e.RowIndex.
            Case 9, ItemCol有效日 '效期
                If myDataFlag = 0 Then Exit Sub

                Dim dr As DataRow = Nothing
                dr = mydt3.Rows(DataGridView2.CurrentRow.Index)

                ' 組合
                If Trim(dr(ItemColC17).ToString()) <> "" Then
                    MsgBox("組合品!!無批號與有效日可供選擇")
                    Exit Sub
                End If

                ' The filter lists this item's stock rows in warehouse dx_house whose C01 is not
                ' 0. When the line already has a value in column 9 or an expiry date, an OR branch
                ' also lists that exact A04/A05 row, even if its C01 is 0.
                Dim s009 As String = Trim(dr(ItemColC01).ToString())
                Dim s9 As String = Trim(mydt3.Rows(DataGridView2.CurrentRow.Index)(9).ToString())
                Dim s10 As String = Trim(mydt3.Rows(DataGridView2.CurrentRow.Index)(ItemCol有效日).ToString())

                Dim sSql2 As String
                If (s009.Trim() = "") Then
                    Exit Sub
                Else
                    ' 不含庫存為 0 ?? C01<>0
                    sSql2 = String.Format(" and a.A01={0} and a.A03={1} and a.C01<>0", SqlInsert(s009, False), SqlInsert(dx_house, False))
                End If

                If s9.Trim() <> "" Or s10.Trim() <> "" Then
                    sSql2 = sSql2 & String.Format(" or ( a.A01={0} and a.A03={1} and a.A04={2} and a.A05={3})", SqlInsert(s009, False), SqlInsert(dx_house, False), SqlInsert(s9, False), SqlInsert(s10, False))
                End If
                lsHelpS = Split(ShowHelp.GetHelp("TBB005GS_POS", "COL8", sSql2, "", "", "", True, Nothing, "", ""), "|_|")
                ' Only a full 8-field pick is used: field 3 goes to column 9, field 4 to the
                ' expiry date and field 7 to ItemColINV. A cancelled or shorter result changes
                ' nothing.
                If lsHelpS.Length = 8 Then
                    mydt3.Rows(DataGridView2.CurrentRow.Index)(9) = Trim(lsHelpS(3))
                    mydt3.Rows(DataGridView2.CurrentRow.Index)(ItemCol有效日) = Trim(lsHelpS(4))
                    mydt3.Rows(DataGridView2.CurrentRow.Index)(ItemColINV) = CDBL_X(lsHelpS(7))
                    ' STKCOLOR runs again after the stock value in ItemColINV changes.
                    STKCOLOR(myDataFlag, ItemColC01, ItemColC01Name, ItemColC02, ItemColINV, DataGridView2, Me, True, mydt3)
                End If
            Case Else
                Return
        End Select
    End Sub

    ''' <summary>
    ''' Checks edits in the service grid before they are stored. A failed check puts the message on
    ''' the row, cancels the cell and the edit, and shows a message box.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        If myDataFlag = 0 Then Return
        ' An emptied cell passes. CellValueChanged later turns a non-number into 0, or into 100
        ' for the discount.
        If e.FormattedValue.ToString.Length = 0 Then Return
        Dim errorMsg As String

        Select Case e.ColumnIndex
            Case ColC02
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    errorMsg = fw("錯誤!!單價，請輸入數值，勿輸入全形字體。")
                    DataGridView1.Rows(e.RowIndex).ErrorText = errorMsg
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    MsgBox_fw(errorMsg, MsgBoxStyle.OkOnly, "")
                    Return
                End If
            Case ColC03
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    errorMsg = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                    DataGridView1.Rows(e.RowIndex).ErrorText = errorMsg
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    MsgBox_fw(errorMsg, MsgBoxStyle.OkOnly, "")
                    Return
                End If
            Case ColC07
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    errorMsg = fw("錯誤!!折扣，請輸入數值，勿輸入全形字體。")
                    DataGridView1.Rows(e.RowIndex).ErrorText = errorMsg
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    MsgBox_fw(errorMsg, MsgBoxStyle.OkOnly, "")
                    Return
                End If
            Case ColC22
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    errorMsg = fw("錯誤!!數量，請輸入數值，勿輸入全形字體。")
                    DataGridView1.Rows(e.RowIndex).ErrorText = errorMsg
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    MsgBox_fw(errorMsg, MsgBoxStyle.OkOnly, "")
                    Return
                End If
                ' A quantity of zero or less is refused only on lines whose C09 is blank. For
                ' example, 0 on a line with C09 set passes.
                If DataGridView1.Rows(e.RowIndex).Cells.Item(ColC09).Value.ToString.Trim = "" _
                    AndAlso e.FormattedValue.ToString <= 0 Then
                    errorMsg = fw("錯誤!!數量不得小於等於0")
                    DataGridView1.Rows(e.RowIndex).ErrorText = errorMsg
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    MsgBox_fw(errorMsg, MsgBoxStyle.OkOnly, "")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Works out a service line after price C02, amount C03, discount C07 or quantity C22 changes,
    ''' writing to mydt2 by the row index. Each case then calls offtoTBop for that row.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If myDataFlag = 0 Then Return
        With DataGridView1
            Select Case e.ColumnIndex
                Case ColC02, ColC03, ColC07, ColC22
                    Select Case e.ColumnIndex
                        Case ColC02
                            ' Price: a non-number becomes 0. A zero price sets the discount to 0
                            ' and any other price resets it to 100 (full price).
                            If IsNumeric(mydt2.Rows(e.RowIndex).Item(ColC02)) = False Then mydt2.Rows(e.RowIndex).Item(ColC02) = 0
                            If mydt2.Rows(e.RowIndex).Item(ColC02) = 0 Then
                                mydt2.Rows(e.RowIndex).Item(ColC07) = 0
                            Else
                                mydt2.Rows(e.RowIndex).Item(ColC07) = 100
                            End If

                            ' amount = price × quantity × discount/100, rounded by RoundS to
                            ' intRound; for example, 250 × 2 × 100/100 = 500.
                            mydt2.Rows(e.RowIndex).Item(ColC03) = RoundS(CDbl(mydt2.Rows(e.RowIndex).Item(ColC02)) * CDbl(mydt2.Rows(e.RowIndex).Item(ColC22)) * (CDbl(mydt2.Rows(e.RowIndex).Item(ColC07)) / 100), intRound)

                            offtoTBop("A", CType(DataGridView1.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex, False, False, "")
                        Case ColC03
                            If IsNumeric(mydt2.Rows(e.RowIndex).Item(ColC03)) = False Then mydt2.Rows(e.RowIndex).Item(ColC03) = 0
                            If CDbl(mydt2.Rows(e.RowIndex).Item(ColC02)) > 0 Then
                                ' The discount comes from the typed amount: amount/(price ×
                                ' quantity), rounded to two places, times 100. For example,
                                ' 450/(250 × 2) = 0.9, giving 90. A price of 0 or less gives 0.
                                mydt2.Rows(e.RowIndex).Item(ColC07) = RoundS(mydt2.Rows(e.RowIndex).Item(ColC03) / (mydt2.Rows(e.RowIndex).Item(ColC02) * mydt2.Rows(e.RowIndex).Item(ColC22)), 2) * 100
                            Else
                                mydt2.Rows(e.RowIndex).Item(ColC07) = 0
                            End If
                            offtoTBop("A", CType(DataGridView1.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex, False, False, "")
                        Case ColC07
                            ' Discount: a non-number falls back to 100, then amount = price ×
                            ' quantity × discount/100; for example, 250 × 2 × 90/100 = 450.
                            If IsNumeric(mydt2.Rows(e.RowIndex).Item(ColC07)) = False Then mydt2.Rows(e.RowIndex).Item(ColC07) = 100

                            mydt2.Rows(e.RowIndex).Item(ColC03) = Math.Round((mydt2.Rows(e.RowIndex).Item(ColC02) * mydt2.Rows(e.RowIndex).Item(ColC22)) * (mydt2.Rows(e.RowIndex).Item(ColC07) / 100), intRound)
                            offtoTBop("A", CType(DataGridView1.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex, False, False, "")
                        Case ColC22
                            ' Quantity: a non-number becomes 0 and the amount is worked out again
                            ' from price and discount.
                            If IsNumeric(mydt2.Rows(e.RowIndex).Item(ColC22)) = False Then mydt2.Rows(e.RowIndex).Item(ColC22) = 0

                            mydt2.Rows(e.RowIndex).Item(ColC03) = Math.Round((mydt2.Rows(e.RowIndex).Item(ColC02) * mydt2.Rows(e.RowIndex).Item(ColC22)) * (mydt2.Rows(e.RowIndex).Item(ColC07) / 100), intRound)

                            ' Unlike the other three cases, this one passes False as the fourth
                            ' argument of offtoTBop. comp_start then runs over both line tables.
                            offtoTBop("A", CType(DataGridView1.DataSource, DataTable), ComboC63.SelectedValue, False, e.RowIndex, False, False, "")

                            comp_start(mydt2, mydt3, AdoConn1, DataGridView1, DataGridView2, ComboC05, ItemColImage, "", ComboC63.SelectedValue, True, True, False, 1D)
                    End Select

                    ' Runs after any of the four columns, so the totals follow every line change.
                    SamMoney(True, True, True)
            End Select
        End With
    End Sub

    Private Sub DataGridView1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridView1.KeyPress
        If myDataFlag = 0 Then Return
        If DataGridView1.RowCount <= 0 Then Exit Sub
        If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub

        Select Case e.KeyChar
            Case Chr(8)
                Select Case DataGridView1.CurrentCell.ColumnIndex
                    Case ColC01, ColC01Name
                End Select
        End Select
    End Sub

    Private Sub frmCustOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The PuC21 in use at open is kept in O_PUC21, and FormClosed puts it back, so changes
        ' made while the screen is open do not outlast it.
        O_PUC21 = PuC21

        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text

        ' PuC19 "A" shows the three tax boxes and their labels. Locks later shows Labeltax2 on the
        ' same condition.
        If PuC19 = "A" Then
            Me.Txttax1.Visible = True : Me.Txttax2.Visible = True : Me.Txttax3.Visible = True
            Me.Labeltax1.Visible = True : Me.Labeltax2.Visible = True : Me.Labeltax3.Visible = True
        Else
            Me.Txttax1.Visible = False : Me.Txttax2.Visible = False : Me.Txttax3.Visible = False
            Me.Labeltax1.Visible = False : Me.Labeltax2.Visible = False : Me.Labeltax3.Visible = False
        End If

        Dim chk_dt As New DataTable

        title1 = IIf(puStoreSaleType = "A", fw("報價單"), fw("報價單"))
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & title1

        Me.Icon = AppFromIcon()
        Fun_Days.sub_FormLoadMose(True)
        Call Fun_frmAuto.SetFontSize(Me)
        If Fun_Days.PubItemImageShow Then
            Me.DataGridView2.RowTemplate.Height = Fun_Days.PuImageHight
        End If

        If Fun_Days.PubleTest Then
            Me.WindowState = FormWindowState.Maximized
        End If

        fun_出貨順序公版(ComboC52, False)
        ' Status list of ComboC45: value 0 報價中 (quoting), 1 已轉訂單 (turned into an order), 3 已出貨
        ' (shipped), 5 報價失效 (expired). In VB, Dim x(3) holds four entries, indexes 0 to 3.
        Dim pC37NO(3) As String
        Dim pC37Text(3) As String
        pC37NO(0) = "0" : pC37Text(0) = fw("報價中")
        pC37NO(1) = "1" : pC37Text(1) = fw("已轉訂單")
        pC37NO(2) = "3" : pC37Text(2) = fw("已出貨")
        pC37NO(3) = "5" : pC37Text(3) = fw("報價失效")
        Fun_Days.ComboListsNotDB(Me.ComboC45, pC37NO, pC37Text) '報價單狀況

        ' Reused for ComboC45S: blank means 有效 (valid) and 5 means 無效 (invalid). ReDim without
        ' Preserve drops the old entries.
        ReDim pC37NO(1) : ReDim pC37Text(1)
        pC37NO(0) = "" : pC37Text(0) = fw("有效")
        pC37NO(1) = "5" : pC37Text(1) = fw("無效")
        Fun_Days.ComboListsNotDB(Me.ComboC45S, pC37NO, pC37Text) '有效 / 無效

        Try
            ' EZ_POWER fills the four permission flags. A missing add right or a missing edit
            ' right also disables the import button.
            Call EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            If pub_add1 = False Then cmdAdd.Enabled = False : Me.cmdInput.Enabled = False
            If pub_edit1 = False Then cmdEdit.Enabled = False : Me.cmdInput.Enabled = False
            If pub_del1 = False Then cmdDelete.Enabled = False
            If pub_qry1 = False Then cmdPrn.Enabled = False
            ' The book list comes from TBA004, with value A01 and text A01 followed by C01. A is
            ' then selected as the default.
            ComboLists(Me.ComboA02, "Select A01 as cNo,A01+C01 as cText from TBA004", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Combo_Warehouse(Me.ComboC63, fun_ComboWarehouseTSQL("B"), "", Nothing, Nothing, Nothing, True) '由 COMBO方法判斷
            Me.ComboA02.SelectedValue = "A"
            Me.ComboC63.SelectedValue = PuWarehouse '倉庫別
            ' PuC109 "B" hides the warehouse choice, but it still holds PuWarehouse.
            If PuC109 = "B" Then
                Me.ComboC63.Visible = False : Me.LabC63.Visible = False
            End If

            Me.ComboC63.BackColor = UnLockColor
            Me.TxtBackDay.BackColor = SelectColor
            Me.TxtBackDay.Text = Cdays() '交易日期

            Me.TxtMoney.BackColor = UnLockColor
            ' The list loads in one of three ways: a filter in my_whereTSQL, a single quotation
            ' number in PriByCustOrderID, or the full list.
            If my_whereTSQL.Trim <> "" Then '由分析的條件判斷
                Me.mycnStr = fun_FormSQL_formLoad(Me, "", "", False, my_whereTSQL, "", False, "")
                If Me.cmdAdd.Enabled = True Then Me.cmdAdd.Enabled = PribolAdd
                If Me.cmdEdit.Enabled = True Then Me.cmdEdit.Enabled = PribolEdit
                If Me.cmdDelete.Enabled = True Then Me.cmdDelete.Enabled = PribolDel
                Me.Cquest.Enabled = False
                Me.cmdInput.Enabled = False
            ElseIf PriByCustOrderID.Trim <> "" Then '本表按單號
                Me.mycnStr = fun_FormSQL_formLoad(Me, PriByCustOrderID, ComboA02.SelectedValue, False, "", "", False, "")
                cmdAdd.Enabled = False : Me.Cquest.Enabled = False
                Me.cmdInput.Enabled = False
                If PribolEdit = False Then
                    cmdEdit.Enabled = False
                End If

            Else
                Me.mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            End If
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            ' A01 plus A02 become the primary key, so Cquest_Click can find the quotation picked
            ' in the query with Rows.Find.
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01"), mydt1.Columns("A02")}
            myRS.DataSource = mydt1
            ' The screen opens on the last quotation of the list.
            myRS.MoveLast()
            myRS.ResetBindings(False)    'refresh the binding source and datareader
            Me.subShowData(True, False)
            Call Locks()
            Call SetButtons2(True, True, False, False)
            Call CHVIS()
            If PuC108 = "A" Then
                Me.PanelC108.Visible = True
            Else
                Me.PanelC108.Visible = False
            End If

            ' The screen is in browse mode from here until an add or edit starts.
            myDataFlag = 0


            '由外部資料帶入
            If Me.Owner IsNot Nothing Then
                ' When frmCusomer opens this screen, it goes straight into add mode and takes the
                ' delivery method of the customer shown in that form.
                If Me.Owner.Name = "frmCusomer" Then
                    Dim frmC01 As frmCusomer = Me.Owner
                    Dim pay1 As String = "", delivery1 As String = ""
                    '由外部呼叫，且進入新增模式
                    Call subAdd()
                    DailyDaleGetCustomerData(frmC01.TxtA01.Text.Trim, True, delivery1)
                    sub_顧客物流方式變更(delivery1)
                    Call SamMoney(True, True, True)
                End If
            End If
            ' Called by hand because setting SelectedValue in code does not raise
            ' SelectionChangeCommitted, so dx_house would otherwise not follow the warehouse set
            ' above.
            Me.ComboC63_SelectionChangeCommitted(Me.ComboC63, EventArgs.Empty)
        Catch ex As Exception
            ' Any load failure shows the error and then closes and disposes the form.
            Call ShowMsg(Me, ex, Err, "", False)
            Me.Close() : Me.Dispose()
        Finally
            chk_dt.Dispose()
            Fun_Days.sub_FormLoadMose(False)
        End Try
        ' ImeSet receives ImeMode.OnHalf for the text boxes and ImeMode.Disable for the named
        ' ones. The grid text columns get the same treatment.
        Call ImeSet(Me, "TextBox", ImeMode.OnHalf, "txtC35,txtC36,txtC38,txtC40,txtC41,txtC46,txtC50,txtC51,txtC66,TxtC04Card", ImeMode.Disable)
        Call ImeSet(Me, "DataGridViewTextBoxColumn", ImeMode.OnHalf, "", ImeMode.Disable)
        ' With an empty list on an ACCESS database and Pub_access_havedata set, Labelmsg3 shows
        ' until TimerMSG3 hides it. And does not short-circuit, so all three tests are evaluated.
        If Me.myRS.Count = 0 And Pub_access_havedata And PubDBType = "ACCESS" Then
            If myDataFlag = 0 Then
                Me.Labelmsg3.Visible = True : Me.Labelmsg3.Refresh() : Me.TimerMSG3.Enabled = True
            End If
        End If
    End Sub

    Private Sub frmCustOrder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Puts back the PuC21 saved at load, clears frmMain.objDailySale and disposes the three
        ' tables.
        PuC21 = O_PUC21 '呼叫表單一帶單號 離開時.換為本表編號
        frmMain.objDailySale = Nothing
        mydt1.Dispose() : mydt2.Dispose() : mydt3.Dispose() : Me.Dispose()
    End Sub

    Private Sub frmCustOrder_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' A minimized window is not laid out. The first resize only records the size; later ones
        ' call SubAutoFromX once the width has moved more than 10 pixels.
        If Me.WindowState <> FormWindowState.Minimized Then
            If PrevResizeX = 0 Then
                PrevResizeX = Me.Size.Width
                PrevResizeY = Me.Size.Height
            ElseIf Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
                SubAutoFromX(Me, PrevResizeX)
            End If

            Dim yBased As Double, LDY As Integer

            ' puStoreSaleType "A" puts the service grid above the item grid, and any other value
            ' puts the items on top. Each grid gets half of (height − yBased − 40); for example,
            ' height 800 and yBased 200 give 280 each.
            If puStoreSaleType = "A" Then
                yBased = Math.Min(Me.DataGridView1.Top, Me.DataGridView2.Top)
                Me.DataGridView1.Width = Me.GroupBox1.Left - 5 : Me.DataGridView2.Width = Me.GroupBox1.Left - 5
                Me.DataGridView1.Top = CInt(yBased)
                Me.DataGridView1.Height = (Math.Round((Me.Size.Height - yBased - 40) / 2, 0))
                Me.DataGridView2.Top = CInt(yBased + Me.DataGridView1.Height + 1)
                Me.DataGridView2.Height = (Math.Round((Me.Size.Height - yBased - 40) / 2, 0))
                Me.GroupBox1.Height = Me.DataGridView1.Height + Me.DataGridView2.Height
                Me.GroupBox1.Top = Me.DataGridView1.Top - 5
            Else
                yBased = Math.Min(Me.DataGridView1.Top, Me.DataGridView2.Top)
                Me.DataGridView1.Width = Me.GroupBox1.Left - 5 : Me.DataGridView2.Width = Me.GroupBox1.Left - 5
                Me.DataGridView2.Top = CInt(yBased)
                Me.DataGridView2.Height = (Math.Round((Me.Size.Height - yBased - 40) / 2, 0))

                Me.DataGridView1.Top = CInt(yBased + Me.DataGridView2.Height + 1)
                Me.DataGridView1.Height = (Math.Round((Me.Size.Height - yBased - 40) / 2, 0))
                Me.GroupBox1.Height = Me.DataGridView1.Height + Me.DataGridView2.Height

                Me.GroupBox1.Top = Me.DataGridView2.Top - 5

            End If


            ' LDY is where reGVitem places the item grid. With A it sits just below the services.
            ' Otherwise it is the services' top minus their height minus 1, which works out to
            ' yBased because both halves are equal.
            If puStoreSaleType = "A" Then
                LDY = Me.DataGridView1.Location.Y + Me.DataGridView1.Height + 1
            Else
                LDY = Me.DataGridView1.Location.Y - Me.DataGridView1.Height - 1
            End If

            reGVitem(Me.DataGridView2, CInt(LDY), Me.DataGridView1.Width, CInt(Me.DataGridView1.Height), PuImageHight, ItemColImage, False)



            ' Type B with PuC110 "A" gives the item grid both heights and hides the service grid.
            If puStoreSaleType = "B" And PuC110 = "A" Then
                Me.DataGridView2.Height = Me.DataGridView1.Height + Me.DataGridView2.Height
                Me.DataGridView1.Visible = False
            End If


        End If

    End Sub

    Private Sub frmCustOrder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    End Sub

    ''' <summary>
    ''' Each move shows the new record with its grids. At the end of the list LanguageText 1220 is
    ''' shown, and at the start 1221; the same pair is used by first and last.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' Show the next record
        If Me.myRS.Count > 0 Then
            If Me.myRS.Position < Me.myRS.Count - 1 Then
                Me.myRS.MoveNext()      'move to next record
                Me.subShowData(True, False)                '  show the record in the form
            Else
                MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If Me.myRS.Count > 0 Then
            If Me.myRS.Position > 0 Then
                Me.myRS.MovePrevious()   ' Show the previous record
                Me.subShowData(True, False)                 ' show the record in the form
            Else
                MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the list is already on its first record, the 1221 message shows instead of reloading
    ''' it.
    ''' </summary>
    Private Sub cmdFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        ' Show the first record
        If Me.myRS.Count > 0 Then
            If Me.myRS.Position > 0 Then
                Me.myRS.MoveFirst()
                Me.subShowData(True, False)     ' Show the record in the form
            Else
                MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    Private Sub cmdLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        ' Show the last record
        If Me.myRS.Count > 0 Then
            If Me.myRS.Position < Me.myRS.Count - 1 Then
                Me.myRS.MoveLast()                    ' move to the last record
                Me.subShowData(True, False)                          ' show the record in the form
            Else
                MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' In input mode the entered cell is coloured: SelectColor marks columns that only open
    ''' pickers, and UnLockColor marks typed columns, which start editing at once.
    ''' </summary>
    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        If myDataFlag = 0 Then Return

        With DataGridView2
            Select Case e.ColumnIndex
                ' Item name, clerk, column 9 and expiry are changed only through the double-click
                ' pickers.
                Case ItemColC01Name, ItemColC05Name, 9, ItemCol有效日   '(第五欄為有效日)
                    '「品名、列印名稱、庫存、有效日」，不可修改。
                    .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.SelectColor
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.SelectColor

                ' Quantity and discount can always be typed in input mode.
                Case ItemColC02, ItemColC06                              '數量 、折扣
                    .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.UnLockColor
                    .BeginEdit(True)

                ' PuC951 "A" keeps the unit price looking like the rest of the row and starts no
                ' edit; otherwise it can be typed.
                Case ItemColC04                                          '單價
                    If Fun_Days.PuC951 = "A" Then
                        .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
                        .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Color.White
                    Else
                        .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                        .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.UnLockColor
                        .BeginEdit(True)
                    End If

                Case ItemColC03     '金額
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.UnLockColor

                    ' When the cell equals ItemColstaffp it is unlocked. Otherwise a nonzero
                    ' staffp locks it, and a zero staffp locks it only under PuC52 "B" or PuC715
                    ' "A". For example, 300 against 0 with neither setting gives UnLockColor.
                    Dim InvQty As Double = CDBL_X(.Item(e.ColumnIndex, e.RowIndex).Value.ToString()) '此筆要修改金額
                    If InvQty = CDBL_X(.Item(ItemColstaffp, e.RowIndex).Value.ToString()) Then
                        .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                    Else
                        Dim StockQty As Double = CDBL_X(.Item(ItemColstaffp, e.RowIndex).Value.ToString()) '此筆庫存
                        If StockQty = 0 Then    '庫存為0
                            '庫存=0時, 如「允許0庫存銷售：否」，金額要鎖住 , 因為數量無法輸入0 '05/16
                            If Fun_Days.PuC52 = "B" Or Fun_Days.PuC715 = "A" Then
                                .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.SelectColor
                            Else
                                .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                            End If
                        Else                    '庫存>0時,隨便可以改。
                            ' Editing begins whichever colour was chosen.
                            .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.SelectColor
                        End If
                    End If
                    .BeginEdit(True)

                Case Else
                    .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
            End Select
        End With

    End Sub

    Private Sub DataGridView2_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellLeave

        If myDataFlag = 0 Then Return

        With DataGridView2
            ' Leaving a cell always gives back the row's own colours, whatever CellEnter set.
            .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
            .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor

            Select Case e.ColumnIndex
                '品號改為唯讀
                Case ItemColC02, ItemColC03, ItemColC04, ItemColC06
                    .BeginEdit(False)
            End Select
        End With
    End Sub

    Private Sub DataGridView2_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellValidated
        ' Clears the row error once the cell passes validation.
        DataGridView2.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    ''' <summary>
    ''' Numeric checks for the typed item columns. A failure marks the row, cancels the cell and the
    ''' edit, and shows the message.
    ''' </summary>
    Private Sub DataGridView2_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        If myDataFlag = 0 Then Return
        ' An empty cell is not checked here.
        If e.FormattedValue.ToString.Length = 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case ItemColC02 '數量
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!數量，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Case ItemColC03 '金額
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Case ItemColC04 '單價
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                Else
                    Dim myRow As DataRow = mydt3.Rows(e.RowIndex)   '資料集C1Table
                    ' A negative quantity cannot take a positive unit price in ItemColC04. For
                    ' example, quantity −2 with 50 is refused, while −50 or 0 passes.
                    If CDBL_X(myRow(ItemColC02)) < 0 And CDBL_X(e.FormattedValue.ToString) > 0 Then '數量是負數時，金額不可正數。
                        Dim msg As String = fw("錯誤!!數量為負數,金額必須為負數。")
                        Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                        e.Cancel = True
                        DataGridView2.CancelEdit()                      'okay         
                        MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                        Exit Sub
                    End If
                End If
            Case ItemColC06 '折扣
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!折扣，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
        End Select

    End Sub

    Private Sub cmdDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelete.Click
        Dim cSQLStr = ""
        Dim myTransDt1 As DataTable = New DataTable
        Dim mydt As DataTable = New DataTable


        Try
            ' With an empty list there is nothing to delete.
            If myRS.Count <= 0 Then Exit Sub

            ' fun_chack單據倉庫 checks the quotation's warehouse. Its message is raised as an error
            ' and shown by the outer Catch.
            If fun_chack單據倉庫(Me.ComboC63.SelectedValue, cSQLStr) = False Then
                Err.Description = cSQLStr
                Err.Raise(1)
            End If

            cSQLStr = ChackDataDelete()
            If Trim(cSQLStr) <> "" Then
                Err.Description = cSQLStr
                Err.Raise(1)
            End If
            ' LanguageText 1219 followed by the number asks for confirmation, and anything but OK
            ' stops before the transaction starts.
            If MsgBox_fw(MBastIn.LanguageText("1219", "") & " " & myRS.Current("A01"), MsgBoxStyle.OkCancel, PuMsgHand) <> vbOK Then
                Exit Sub
            End If

            Try
                ' The transaction is placed on the shared command, so the SqlExecP calls below run
                ' inside it.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction

                ' The delete runs in one transaction, the lines the save writes (TBB010Q services, TBB011QGS/TBB011QGR batches and
                ' sets of any A02, TBB011Q items) first and the TBB009Q header last. A failure on any statement rolls back every delete before it.
                Dim A01 As String = Convert.ToString(myRS.Current("A01")), A02 As String = Convert.ToString(myRS.Current("A02"))
                SqlExecP(AdoConn1, "delete from TBB010Q where A01=? and A02=?", A01, A02)
                SqlExecP(AdoConn1, "delete from TBB011QGS where A01=?", A01)
                SqlExecP(AdoConn1, "delete from TBB011QGR where A01=?", A01)
                SqlExecP(AdoConn1, "delete from TBB011Q where A01=? and A02=?", A01, A02)
                SqlExecP(AdoConn1, "delete from TBB009Q where A01=? and A02=?", A01, A02)

                AdoConn1.objCmd.Transaction.Commit()

                Dim msg1 = ""
                Dim msg2 = ""
                ' Only after the commit are the removed item and service lines gathered into msg1.
                ' funLog then records them with code D and the total C15.
                fun_Del_gdCol_Flag(mydt3, "C01Name", "C02", "商品", msg1, msg2)
                fun_Del_gdCol_Flag(mydt2, "C01Name", "C22", "服務", msg1, msg2)
                funLog("B", Me.TxtA01.Text.Trim, 0, 0, fw("D|總金額:") + FormatRound(Me.TxtC15.Text.Trim, False, False), "", "", msg1, "", Nothing, "")

            Catch ex As Exception
                ' The rollback undoes every delete done so far, and the error goes on to the outer
                ' Catch, which shows it without reloading the list.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            End Try

            ' The list reloads with the same query, and the last quotation is shown.
            mydt1.Clear()
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.MoveLast()
            myRS.ResetBindings(False)
            subShowData(True, False)

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            myTransDt1.Dispose()
            mydt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Handles both query and copy. frmQuotationQuestEn returns the filter in mycolW and the chosen
    ''' key in mycolA(1) and mycolA(2).
    ''' </summary>
    Private Sub Cquest_Click(sender As System.Object, e As System.EventArgs) Handles Cquest.Click, Ccopy.Click

        Dim mycolNames() As String = Nothing
        Dim mycolSorype() As Double = Nothing
        Dim mycolA() As String = Nothing
        Dim mycolW() As String = Nothing
        Dim myTitle As String = ""

        Dim cSQLStr As String = ""

        Try
            myTitle = MBastIn.LanguageText("1298", "")
            ' fun_FormSQL fills the column arrays that the query dialog shows.
            cSQLStr = fun_FormSQL(Me, mycolNames, mycolSorype, mycolA, mycolW, False, "", False)
            Dim myFrm As New frmQuotationQuestEn

            If myFrm.gHelp(myTitle, cSQLStr, mycolNames, mycolSorype, mycolA, mycolW, Me.ComboA02.SelectedValue, Me.ComboC63.SelectedValue) = True Then

                Try
                    sub_FormLoadMose(True)
                    ' The list reloads with the chosen filter, so later navigation moves only
                    ' through the matching quotations.
                    mydt1.Clear()
                    mycnStr = fun_FormSQL_QuestToForm(Me.Name, mycolW, False, "", "")
                    AdoConn1.objCmd.CommandText = mycnStr
                    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                    AdoConn1.objAdapt.Fill(mydt1)
                    myRS.DataSource = mydt1
                    myRS.ResetBindings(False)

                    Dim rowPos As Integer
                    ' Rows.Find uses the A01 plus A02 key set at load. A key missing from the list
                    ' gives Nothing, and IndexOf then gives −1.
                    rowPos = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {mycolA(1), mycolA(2)}))
                    myRS.Position = rowPos

                    ' Ccopy shows the found record as a copy through subShowData(True, True),
                    ' which numbers it 自動編號.
                    If CType(sender, ToolStripButton).Name = "Ccopy" Then
                        subShowData(True, True)
                    Else
                        subShowData(True, False)
                    End If

                Catch ex As Exception
                Finally
                    sub_FormLoadMose(False)
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If myDataFlag = 0 Then Exit Sub
        If DataGridView1.RowCount <= 0 Then Exit Sub

        Select Case e.ColumnIndex
            ' A click on the header of column 0 in input mode shows how to add services:
            ' double-click any row of the service name.
            Case 0
                If e.RowIndex < 0 Then
                    Call MsgBox_fw("服務名稱任意列點擊2下，即可新增服務。", MsgBoxStyle.OkOnly, "")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' In input mode, double-clicks in the service grid pick services or set a clerk.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim xMsg As String
        Dim mySaleCode() As String = Nothing
        Dim myItem() As String = Nothing
        Dim IsChange As Boolean
        Dim myc01 As String = ""

        If myDataFlag = 0 Then Exit Sub

        If e.RowIndex < 0 Then Exit Sub

        Select Case e.ColumnIndex
            ' Service picking: frmDailySaleSaleCode1 returns codes, SaleCodeAdd2 adds the service
            ' lines, and SaleItemAdd2 adds their items to mydt3.
            Case ColC01, ColC01Name
                Dim vg As New frmDailySaleSaleCode1
                vg.Owner = Me

                If vg.gHelp(mySaleCode, "1", "", False) = True Then

                    myc01 = ""
                    myc01 = GetEmpIDName(Me.TxtC04.Text.Trim)
                    SaleCodeAdd2(mySaleCode, myItem, mydt2, Me.ComboC05, DataGridView1, "", 1, myc01, Me.TxtC04.Text)

                    IsChange = False
                    SaleItemAdd2(mySaleCode, myItem, mydt3, Me.ComboC05, DataGridView2, Me.ItemColImage, Me.dx_house, 1, Me, False, IsChange, "", 1, myc01, Me.ComboC63.SelectedValue)

                    ' Copies notes between the service lines and their item lines once both are
                    ' added.
                    fun_saleItem_服務用料備註(mydt2, mydt3)

                    Dim mydt_T As New DataTable
                    Dim cSQLString = ""
                    ' Copy followed by Clear gives an empty table with mydt3's columns, which
                    ' fun_折扣活動 fills with campaign lines.
                    mydt_T = mydt3.Copy
                    mydt_T.Clear()
                    ' A False result shows cSQLString as the message and adds no campaign lines.
                    ' Otherwise the lines go to both grids.
                    If fun_折扣活動(AdoConn1, mydt3, mydt_T, Me.TxtC53.Text, Me.ComboC63.SelectedValue, Me.TxtC04.Text, cSQLString, False) = False Then
                        MsgBox_fw(cSQLString, MsgBoxStyle.OkOnly, "")
                    Else
                        SaleItemAddfree(mydt_T, mydt3, Me.ComboC05, DataGridView2, Me.ItemColImage, Me.dx_house, Me.Name, "", 1, "", Me.ComboC63.SelectedValue)
                        SaleCodeAdd2free(mydt_T, mydt2, Me.ComboC05, DataGridView1, "", 1, "")
                    End If

                    ' offtable, SamMoney, the colours and the header sum run after every pick,
                    ' whether or not the campaigns succeeded.
                    offtable(True, False, Me.TxtC04, mydt2, mydt3, Me.DataGridView2, Me.ItemColImage, Me.DataGridView1, True, Me.ComboC05, Me.ComboC63.SelectedValue, 1)
                    SamMoney(True, True, True)
                    Call service_use_ch_color(Me.DataGridView1, Me.DataGridView2, True)
                    Call getGVHeadSum(Me.DataGridView1, Me.mydt2, False, Me.ColC01, Me.ColC01Name, Me.ColC22, True, Nothing, False)
                    Me.Timer1.Enabled = True
                End If

            ' Clerk of a service line, following the same rules as the item grid: set directly on
            ' a single line, otherwise datatable_group counts C04 and decides whether to offer
            ' changing all lines.
            Case ColC04Name
                If Trim(mydt2.Rows(e.RowIndex).Item(ColC01)) = "" Then Exit Sub

                xMsg = ShowHelp.GetHelp("1", "1.2", "", "", "", "", True, Me.ComboC63, "", Me.TxtC04.Text.Trim)
                If xMsg.Trim <> "" Then
                    mySaleCode = Split(xMsg, "|_|")

                    ' With one service line, the picked clerk's code and name are written straight
                    ' to it.
                    If mydt2.Rows.Count = 1 Then
                        mydt2.Rows(e.RowIndex).Item(ColC04) = mySaleCode(0)
                        mydt2.Rows(e.RowIndex).Item(ColC04Name) = mySaleCode(1)
                    Else
                        Dim vv = 0
                        datatable_group(mydt2, vv, "C04")
                        If vv > 1 Then
                            mydt2.Rows(e.RowIndex).Item(ColC04) = mySaleCode(0)
                            mydt2.Rows(e.RowIndex).Item(ColC04Name) = mySaleCode(1)
                        Else
                            If MsgBox_fw(fw("全部一起變更為同人員？"), MsgBoxStyle.OkCancel, "") = vbOK Then
                                Dim aa As Integer
                                For aa = 0 To mydt2.Rows.Count - 1
                                    If Trim(mydt2.Rows(aa).Item(ItemColC01)) <> "" Then
                                        mydt2.Rows(aa).Item(ColC04) = mySaleCode(0)
                                        mydt2.Rows(aa).Item(ColC04Name) = mySaleCode(1)
                                    End If
                                Next
                            Else
                                mydt2.Rows(e.RowIndex).Item(ColC04) = mySaleCode(0)
                                mydt2.Rows(e.RowIndex).Item(ColC04Name) = mySaleCode(1)
                            End If
                        End If
                    End If

                End If
        End Select
    End Sub

    Private Sub DataGridView1_CellEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If myDataFlag = 0 Then Exit Sub
        Select Case e.ColumnIndex

            ' In input mode, code, name and clerk keep the row colour and use SelectColor when
            ' selected.
            Case ColC01, ColC01Name, ColC04Name
                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = SelectColor
            ' Price, amount, discount and quantity are unlocked and start editing at once.
            Case ColC02, ColC03, ColC07, ColC22
                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = UnLockColor
                DataGridView1.BeginEdit(True)
            Case Else
                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
        End Select
    End Sub

    ''' <summary>
    ''' Leaving a cell gives back the row colours, and BeginEdit(False) is called for the four typed
    ''' columns.
    ''' </summary>
    Private Sub DataGridView1_CellLeave(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If myDataFlag = 0 Then Exit Sub
        DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
        DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
        Select Case e.ColumnIndex
            Case ColC02, ColC03, ColC07, ColC22
                DataGridView1.BeginEdit(False)
        End Select
    End Sub

    ''' <summary>
    ''' Clears the row error once the service cell passes validation.
    ''' </summary>
    Private Sub DataGridView1_CellValidated(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        DataGridView1.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    ''' <summary>
    ''' 分類輸入欄
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridView2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridView2.KeyPress
        If myDataFlag = 0 Then Exit Sub
        If DataGridView2.RowCount <= 0 Then Exit Sub
        If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub
        Select Case e.KeyChar
            Case Chr(Keys.Back)
                Select Case DataGridView2.CurrentCell.ColumnIndex
                    Case ItemColC01, ItemColC01Name

                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Clicks on buttons and links in the item grid: delete, item view and flag.
    ''' </summary>
    Private Sub DataGridView2_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        Try
            Select Case e.ColumnIndex
                ' Column 0 removes the line after the 1219 confirmation, and needs input mode.
                Case 0   ''Button ''1200 項目說明：
                    If myDataFlag = 0 Then Exit Sub
                    If DataGridView2.RowCount <= 0 Then Exit Sub
                    If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub

                    Dim bolnoteLock001 As Boolean  '是否強制輸入品號
                    ' With a single line and no item code there is nothing to remove.
                    bolnoteLock001 = (mydt3.Rows.Count = 1)
                    If ((bolnoteLock001 = True) And mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01).ToString.Trim = "") Then Exit Sub
                    Dim s As String
                    s = LanguageText("1219", "") & strNewLine
                    s = s & mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01Name) & "，"
                    s = s & "[" & mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01).ToString.Trim & "]"
                    Dim strcodeB As String
                    strcodeB = MsgBox_fw(s, MsgBoxStyle.OkCancel, "")
                    ' The answer is compared with 1, the value of MsgBoxResult.Ok.
                    If strcodeB = 1 Then
                        ' The last line is blanked instead of removed, so the grid keeps an input
                        ' row: quantity 0, discount 100, empty code.
                        If mydt3.Rows.Count = 1 Then
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColImage) = Nothing
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01Name) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC02) = 0
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColUnit) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC03) = 0
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC04) = 0
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC06) = 100
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC07) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC08) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC10) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC05) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC05Name) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColkindid) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColstaffp) = 0
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC17) = ""
                        Else
                            ' Removing a line calls comp_start and the campaigns again over the
                            ' remaining lines.
                            mydt3.Rows.RemoveAt(DataGridView2.CurrentRow.Index)
                            Dim message As String = ""
                            Fun_App.comp_start(mydt2, mydt3, AdoConn1, Me.DataGridView1, Me.DataGridView2, Me.ComboC05, ItemColImage, message, Me.ComboC63.SelectedValue, True, True, True, 1)

                            '折扣活動第二序號 用料帶出
                            pub_折扣活動_加入(mydt3, mydt2, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
                        End If
                        ' Notes and totals are refreshed for both the blank and the remove path.
                        Fun_AppSale.fun_saleItem_服務用料備註(mydt2, mydt3)
                        SamMoney(True, True, True)
                    End If
                ' The item code link opens the set list for lines with C17 and the item list
                ' otherwise. It is skipped while the add guard is on.
                Case ItemColC01 ''"品號"   品號 
                    If leSeleLock Then Exit Sub
                    If TimerFIX.Enabled = True Then Exit Sub
                    If DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(ItemColC01).Value.ToString.Trim = "" Then Exit Sub
                    If DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells("C17").Value.ToString.Trim <> "" Then
                        If DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(ItemColC17).Value.ToString.Trim = "" Then Exit Sub
                        Dim prgitemgro As frmItemGropList = frmItemGropList
                        prgitemgro.gHelp(mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01) & "", mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01Name) & "", Me.dx_house, Me.dx_house_name, mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC02) & "")

                    Else
                        Dim prgitem2 As prnItemList = New prnItemList
                        prgitem2.Owner = Me
                        prgitem2.gHelp(DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(ItemColC01).Value.ToString.Trim, "", "0")
                    End If
                ' The flag works in browse mode too. frmQuotationFlag2 changes NoteCombo_Value1
                ' and reports whether it was confirmed.
                Case ItemColFlag ''"標示"
                    If leSeleLock Then Exit Sub
                    If DataGridView2.RowCount <= 0 Then Exit Sub
                    If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub
                    Dim bolnoteLock001 As Boolean  '是否強制輸入品號
                    bolnoteLock001 = (mydt3.Rows.Count = 1)
                    ' A single line with no item code has no flag to set.
                    If ((bolnoteLock001 = True) And mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01).ToString.Trim = "") Then Exit Sub
                    Dim dg1 As frmQuotationFlag2 = New frmQuotationFlag2
                    Dim samstr As Boolean
                    dg1.Owner = Me
                    Dim NoteCombo_Value1 As String = mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColFlag)
                    samstr = dg1.gHelp(mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01), mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01Name), "1", NoteCombo_Value1)
                    If samstr Then
                        If Me.myDataFlag = 0 Then
                            '' 輸入方式 0-輸入  1-查詢
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColFlag) = NoteCombo_Value1
                            ' A line with a C17 value stores its flag in TBB011QGR and any other
                            ' line stores it in TBB011Q, the row of the form's A01 and the line's A03.
                            Dim tb As String = If(Fun_App10.Trim(mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC17) & "") <> "", "TBB011QGR", "TBB011Q")
                            SqlExecP(AdoConn1, "update " & tb & " set C18=? where A01=? and A03=?", NoteCombo_Value1 & "", Me.TxtA01.Text.Trim, CDBL_X(mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColA03)))
                        Else
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColFlag) = NoteCombo_Value1
                        End If
                    End If
            End Select
        Catch ex As Exception
        Finally
            ' Exit Sub inside the Try still runs this Finally, so even a click that was ignored
            ' clears leSeleLock.
            leSeleLock = False
        End Try
    End Sub

    Private Sub DataGridView2_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError

    End Sub

    Private Sub ComboA02_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles ComboA02.SelectionChangeCommitted

    End Sub

    ''' <summary>
    ''' Customer search. cusqryhead reports a pick through a01_bedit and the customer in
    ''' ArrMallname(1).
    ''' </summary>
    Private Sub TxtC04_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC04.DoubleClick
        If Me.TxtC04.ReadOnly = True Then Exit Sub
        Dim ss(), ArrMallname() As String
        Dim SumNewTotel2() As Double
        Dim a01_bedit As Boolean
        Dim Fun_message As String = ""
        Dim Fun_cocntrolview As String = ""
        Dim ctrview As System.Windows.Forms.Form
        Dim dtCus As New DataTable
        Call cusqryhead(ss, SumNewTotel2, ArrMallname, Nothing, a01_bedit, Fun_message, Fun_cocntrolview, ctrview, Nothing, Nothing, Me.TxtC04.Text, False, False, "")
        ' After a pick, the delivery method is read, the campaigns and offtable run again for the
        ' new customer, and then C62 and the totals follow.
        If a01_bedit = True Then

            Dim Fun_message2 As String = ""
            '' 送貨方式改變
            DailyDaleGetCustomerData(ArrMallname(1), True, Fun_message2)

            ''折扣活動第二序號 用料帶出
            pub_折扣活動_加入(mydt3, mydt2, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)

            offtable(True, True, Me.TxtC04, mydt2, mydt3, Me.DataGridView2, ItemColImage, Me.DataGridView1, True, Me.ComboC05, Me.ComboC63.SelectedValue, 1)

            sub_顧客物流方式變更(Fun_message2)
            SamMoney(True, True, True)

        End If
        dtCus.Dispose()
    End Sub

    ''' <summary>
    ''' Works out an item line after quantity, price, amount or discount changes, writing to mydt3
    ''' by the row index.
    ''' </summary>
    Private Sub DataGridView2_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        If myDataFlag = 0 Then Exit Sub
        ' With leDaBiCo_dg2 off, rebinds caused by the change skip dg2_DataBindingComplete_sub
        ' until the Finally.
        leDaBiCo_dg2 = False

        Try


            Select Case e.ColumnIndex
                Case ItemColC02                                     '數據 欄
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC02)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC02) = 0
                    ' Quantity: amount C04 = price C03 × quantity C02 × discount C06/100, rounded
                    ' to intRound_金額. For example, 50 × 3 × 80/100 = 120.
                    mydt3.Rows(e.RowIndex).Item(ItemColC04) = RoundS(CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)) * CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)) * (CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC06)) / 100), intRound_金額)


                    Dim b As Boolean
                    If e.ColumnIndex = ItemColC02 Then
                        b = False
                    Else
                        b = True
                    End If

                    ' A quantity change refreshes the service notes and runs comp_start and the
                    ' campaigns without looking at PuC957.
                    fun_saleItem_服務用料備註(mydt2, mydt3)
                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, b, e.RowIndex)

                    Dim InmainItem As String = ""
                    Dim B_opItem As Boolean = False

                    If comp_start(mydt2, mydt3, AdoConn1, DataGridView1, DataGridView2, ComboC05, ItemColImage, InmainItem, ComboC63.SelectedValue, True, True, B_opItem) = False Then
                    End If
                    pub_折扣活動_加入(mydt3, mydt2, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)

                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)

                Case ItemColC03
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC03)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC03) = 0

                    ' Price: a zero price sets the discount to 0, and any other price resets it to
                    ' 100. For example, 50 × 3 × 100/100 = 150.
                    If mydt3.Rows(e.RowIndex).Item(ItemColC03) = 0 Then
                        mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                    Else
                        mydt3.Rows(e.RowIndex).Item(ItemColC06) = 100
                    End If

                    mydt3.Rows(e.RowIndex).Item(ItemColC04) = RoundS(CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)) * CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)) * (CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC06)) / 100), intRound_金額)
                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex)
                    ' PuC957 "A" runs the discount campaigns again after price, amount or discount
                    ' changes.
                    If PuC957 = "A" Then
                        pub_折扣活動_加入(mydt3, mydt2, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
                    End If
                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)

                Case ItemColC04
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC04)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC04) = 0

                    ' The discount comes from the amount: amount/quantity/price, rounded to two
                    ' places, times 100. For example, 120/3/50 = 0.8, giving 80. A zero price or
                    ' quantity gives 0.
                    If CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)) <> 0 Then
                        If mydt3.Rows(e.RowIndex).Item(ItemColC02) <> 0 Then
                            mydt3.Rows(e.RowIndex).Item(ItemColC06) = RoundS(CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC04)) / CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)) / CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)), 2) * 100
                        Else
                            mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                        End If
                    Else
                        mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                    End If

                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex)

                    If PuC957 = "A" Then
                        pub_折扣活動_加入(mydt3, mydt2, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
                    End If


                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)

                ' Discount: a non-number becomes 0 here, not 100 as in the service grid.
                Case ItemColC06
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC06)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0

                    ' A nonzero discount gives amount = price × discount/100 × quantity, and a
                    ' zero discount gives amount 0.
                    If CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC06)) <> 0 Then
                        mydt3.Rows(e.RowIndex).Item(ItemColC04) = RoundS(CDBL_X(mydt3.Rows(e.RowIndex).Item(ItemColC03)) * (mydt3.Rows(e.RowIndex).Item(ItemColC06) / 100) * CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)), intRound_金額)
                    Else
                        mydt3.Rows(e.RowIndex).Item(ItemColC04) = 0
                    End If

                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex)

                    If PuC957 = "A" Then
                        pub_折扣活動_加入(mydt3, mydt2, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)

                    End If

                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)
            End Select
        Catch ex As Exception

        Finally
            ' leDaBiCo_dg2 comes back on only while leDBBiCo_dg2_Scroll is True.
            If leDBBiCo_dg2_Scroll = True Then leDaBiCo_dg2 = True
        End Try

    End Sub

    ''' <summary>
    ''' Clicks on buttons in the service grid: delete, flag and the item note.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        Dim column As Integer = e.ColumnIndex
        Select Case column
            Case 0 '=========刪除列
                If myDataFlag = 0 Then Exit Sub
                If DataGridView1.RowCount <= 0 Then Exit Sub
                If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
                ' A single service line with no code has nothing to delete.
                Dim NotHaveNowItem As Boolean = (mydt2.Rows.Count = 1)

                If NotHaveNowItem And mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01).ToString.Trim = "" Then Exit Sub
                Dim mStr As String = MBastIn.LanguageText("1219", "") & Fun_Days.strNewLine & (mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01Name) & "，")

                If Fun_Days.MsgBox_fw(mStr & "[" & mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01).ToString.Trim & "]", MsgBoxStyle.OkCancel, "") <> vbOK Then Exit Sub
                Dim ColC03Value As String = ""
                ColC03Value = mydt2.Rows(e.RowIndex)(ColC01) & ""
                ' C20 of the service line is passed to fun_saleItem_服務用料商品移除, which removes items
                ' from mydt3 and sets HaveItem05 when it did. The item grid is then rebound.
                Dim gcolC20 As String = mydt2.Rows(e.RowIndex)(ColC20) & ""
                Dim HaveItem05 As Boolean = False
                '!!!!POS 服務用料 需判定是否套組商品移除!!!!!
                Fun_AppSale.fun_saleItem_服務用料商品移除(gcolC20, mydt3, HaveItem05)
                '!!!POS 全域 服務用料 已經移除!!!
                If HaveItem05 = True Then
                    Me.DataGridView2.DataSource = mydt3
                    Me.DataGridView2.Refresh()
                End If
                ' The last service line is blanked with quantity 1 and discount 100 instead of
                ' being removed.
                If mydt2.Rows.Count = 1 Then
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01Name) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC02) = 0
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC03) = 0
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC07) = 100
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC09) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC10) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC15) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC15Name) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC17) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC04) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC04Name) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC22) = 1 '数量
                Else


                    ' The line is removed and comp_start runs again over both tables.
                    mydt2.Rows.RemoveAt(DataGridView1.CurrentRow.Index)
                    Dim CYC05V As String = ""
                    Fun_App.comp_start(mydt2, mydt3, Fun_Days.AdoConn1, Me.DataGridView1, Me.DataGridView2, Me.ComboC05, ItemColImage, CYC05V, Me.ComboC63.SelectedValue, True, True, True, 1)
                End If
                '刷新金額
                SamMoney(True, True, True)
                Fun_App.service_use_ch_color(DataGridView1, DataGridView2, False)


            Case ColFlag 'C14
                If DataGridView1.RowCount <= 0 Then Exit Sub
                If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
                ' A single service line with no code has no flag to set.
                Dim NotHaveNowItem As Boolean = (mydt2.Rows.Count = 1)
                If NotHaveNowItem And mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01).ToString.Trim = "" Then Exit Sub

                Dim frm As New frmQuotationFlag2
                frm.Owner = Me
                Dim ColC14Value As String = mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag)


                If Not frm.gHelp(mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01), mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01Name), "0", ColC14Value) Then
                    Exit Sub
                Else
                    ' When myDataFlag is 0, the new flag is written to TBB010Q at once for this
                    ' quotation (A01) and line (A03). Otherwise only the in-memory row changes.
                    If myDataFlag = 0 Then
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag) = ColC14Value
                        SqlExecP(Fun_Days.AdoConn1, "update TBB010Q set C14=? where A01=? and A03=?", ColC14Value & "", TxtA01.Text.Trim, CDBL_X(mydt2.Rows(DataGridView1.CurrentRow.Index)(ColA03)))
                    Else
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag) = ColC14Value
                    End If
                End If

            ' For a line with a service code, the items picked in frmItemSeAG are added to mydt3
            ' under that service's C20 and C01. This works without checking myDataFlag.
            Case ColC43 '備註
                If Fun_App10.Trim(mydt2.Rows(e.RowIndex)(ColC01)) <> "" Then
                    Dim myA02V As String = ""
                    Dim myC95V As String
                    Dim myV As String = ""
                    Dim TmpDt As New DataTable
                    Dim frm As New frmItemSeAG
                    Dim isSelected As Boolean = frm.gHelp(Nothing, "0", "1", Me.ComboA02.SelectedValue, myV, dx_house, True, "1", Me, TmpDt, False, Me.ComboC63.SelectedValue)
                    frm.Close()
                    frm.Dispose()
                    If isSelected Then
                        ' The service's C20 and C01 are read only after a pick, and they link the
                        ' new items to it.
                        myC95V = Fun_App10.Trim(mydt2.Rows(e.RowIndex)(ColC20))
                        Dim myC01V As String = Fun_App10.Trim(mydt2.Rows(e.RowIndex)(ColC01))
                        Fun_AppSale.SaleItemAdd2_service_item(TmpDt, myC95V, myC01V, mydt3, Me.ComboC05, Me.DataGridView2, ItemColImage, dx_house, 1, Me.Name, False, False, "", 1, myA02V, Me.ComboC63.SelectedValue)
                        '處理服務用料補上備註
                        Fun_AppSale.fun_saleItem_服務用料備註(mydt2, mydt3)
                        SamMoney(True, True, True)
                        '服務、商品資料色彩 -------------------------------------------------------------------------------
                        Fun_App.service_use_ch_color(DataGridView1, DataGridView2, True)
                    End If
                End If
        End Select

    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub

    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        If myDataFlag = 0 Then Exit Sub  '非修改不執行
        If DataGridView2.RowCount <= 0 Then Exit Sub
        Dim column As Integer = e.ColumnIndex
        Select Case column
            Case 0
                ' A click on the header of column 0 in input mode explains how to add items:
                ' double-click any row, and a green unit price can be typed or double-clicked.
                If e.RowIndex < 0 Then
                    Fun_Days.MsgBox_fw("商品名稱任意列點擊2下，即可新增多筆商品。" & strNewLine2 & "點擊【單價】若呈現綠色，可直接輸入，也可點擊2下", MsgBoxStyle.OkOnly, "")

                    Exit Sub
                End If
                ' 再商品新增方法(SaleItemAdd)內設定，不使用這邊開啟

        End Select

    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            subAdd()
            TxtC04.Focus()
        Catch ex As Exception
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Changing is refused when the quotation was deleted meanwhile.</summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        myDataFlag = 2
        Dim msg As String = ChackDataDelete()
        If msg <> "" Then myDataFlag = 0 : MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        UnLocks()
        SetButtons2(False)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        myDataFlag = 0
        subShowData(True, False)
        Locks()
        SetButtons2(True, True, False, False)
    End Sub

    Private Sub cmdPAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPAdd.Click
        Dim frm As New frmItem
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub frmQuotation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID)
    End Sub

    ''' <summary>The quotation's location: items and stock are taken from it from now on.</summary>
    Private Sub ComboC63_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC63.SelectionChangeCommitted
        dx_house = ComboC63.SelectedValue & ""
    End Sub

    ''' <summary>Enter after a customer code fills in the customer and its delivery.</summary>
    Private Sub TxtC04_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC04.KeyPress
        If e.KeyChar <> vbCr OrElse myDataFlag = 0 OrElse TxtC04.Text.Trim = "" Then Exit Sub
        ' Marking the key handled keeps the Enter out of the text box.
        e.Handled = True
        Dim delivery As String = ""
        DailyDaleGetCustomerData(TxtC04.Text.Trim, True, delivery)
        sub_顧客物流方式變更(delivery)
        SamMoney(True, True, True)
    End Sub

    ''' <summary>Opens the customer's record.</summary>
    Private Sub TxtC04L1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TxtC04L1.LinkClicked, TxtC04L.LinkClicked
        If TxtC04.Text.Trim = "" Then Exit Sub
        Dim frm As New frmCusomer
        frm.Owner = Me
        frm.gHelp_Show(TxtC04.Text.Trim, "")
    End Sub

    Private Sub LinkTax2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkTax2.LinkClicked
        SubTax2Click()
    End Sub

    ''' <summary>轉訂單: opens the panel that turns the quotation into an order, dated today.</summary>
    Private Sub linkC45_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkC45.LinkClicked
        If myDataFlag <> 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        TxtBackDay.Text = Cdays()
        panOut.Visible = True : panOut.BringToFront()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        panOut.Visible = False
    End Sub

    Private Sub TxtBackDay_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBackDay.DoubleClick
        TxtBackDay.Text = ShowHelp.SelectDate(TxtBackDay.Text, "", False, False, False)
    End Sub

    Private Sub TxtC53_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC53.DoubleClick
        If TxtC53.ReadOnly Then Exit Sub
        TxtC53.Text = ShowHelp.SelectDate(TxtC53.Text, "", False, False, False)
        TxtC58_KeyUp(TxtC58, Nothing)
    End Sub

    ''' <summary>物流單號: opens the carrier's tracking page for the shipment number.</summary>
    Private Sub linkC60_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkC60.LinkClicked
        Dim url As String = ""
        If TxtC59.Text.Trim = "" OrElse TxtC60.Text.Trim = "" Then Exit Sub
        If Not pub_open_Logistics_http(TxtC59.Text.Trim, TxtC60.Text.Trim, True, url) Then MsgBox_fw(url, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>Picks the carrier (TBA104) and its route.</summary>
    Private Sub TxtC59_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC59.DoubleClick
        If TxtC59.ReadOnly Then Exit Sub
        Dim s As String = ShowHelp.GetHelp("TBA103", "COL2", "", "", "", "", True, Nothing, "", "")
        If s.Trim = "" Then Exit Sub
        Dim a() As String = Split(s, "|_|")
        ' The pick comes back as "code|_|route". Without a route part, C62 is cleared.
        TxtC59.Text = a(0) : TxtC62.Text = IIf(a.Length > 1, a(1), "")
    End Sub

    ''' <summary>A carrier code typed by hand drops the route picked for the previous one.</summary>
    Private Sub TxtC59_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC59.KeyUp
        ' Any key other than Enter or Tab clears C62, so a route stays only when it came from the
        ' picker with its code.
        If e.KeyCode <> Keys.Enter AndAlso e.KeyCode <> Keys.Tab Then TxtC62.Text = ""
    End Sub

    ''' <summary>Once the short click guard after adding lines is over, the grids take clicks again.</summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        leSeleLock = False
    End Sub

    ''' <summary>The saved-message note goes away after its time.</summary>
    Private Sub TimerMSG_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMSG.Tick
        TimerMSG.Enabled = False
        LabelMSG.Visible = False
    End Sub

    ''' <summary>The "no quotation yet" hint shown at load goes away after its time.</summary>
    Private Sub TimerMSG3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMSG3.Tick
        TimerMSG3.Enabled = False
        Labelmsg3.Visible = False
    End Sub

    ''' <summary>Double-clicking a header of the item grid switches it between its normal and its enlarged size.</summary>
    Private Sub DataGridView2_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.ColumnHeaderMouseDoubleClick
        DataGridView2.BringToFront()
        ' Y 55 is where the enlarged grid is placed. Zeroing PrevResizeX makes the resize handler
        ' record the size again and lay both grids out afresh.
        If DataGridView2.Location.Y = 55 Then
            PrevResizeX = 0
            OnResize(System.EventArgs.Empty)
        Else
            reGVitem(DataGridView2, 55, DataGridView1.Width, Size.Height - 85, PuBigImageHight, ItemColImage, True)
        End If
    End Sub

    ''' <summary>Item pictures are read once, on the first scroll of the item grid.</summary>
    Private Sub DataGridView2_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView2.Scroll
        ' load_pic_x counts how many times the pictures have been loaded, so only the first scroll
        ' reads them.
        If PubItemImageShow = False OrElse load_pic_x <> 0 Then Exit Sub
        grid_load_pic(DataGridView2, mydt3, ItemColImage, PuImageHight, "C01")
        load_pic_x += 1
    End Sub

    Private Sub cmdPrn_Click(sender As Object, e As EventArgs) Handles cmdPrn.Click
        If Me.TxtA01.Text.Trim = "" Then
            Exit Sub
        End If

        ' The print uses the logo of the quotation's warehouse, and the logo is set back to
        ' PuWarehouse afterwards.
        subLogoSet(Me.ComboC63.SelectedValue, True, True)

        Dim FrmU_Prtfun As New frmQuotationPrn
        FrmU_Prtfun.Owner = Me
        FrmU_Prtfun.gHelp(Me.TxtA01.Text, "", False)

        subLogoSet(PuWarehouse, True, True)

    End Sub

    ''' <summary>
    ''' Tooltips for item cells: a hint to add items while the first line is empty, otherwise the
    ''' line's C11 note, or 無折扣說明 (no discount note) when C11 is blank.
    ''' </summary>
    Private Sub DataGridView2_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellMouseEnter
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Exit Sub
        End If

        ' Rows past mydt3, such as the new-row line, get no tooltip.
        If e.RowIndex > mydt3.Rows.Count - 1 Then
            Exit Sub
        End If

        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then

            Try
                If mydt3.Rows(0).Item(ItemColC01Name).ToString.Trim = "" Then
                    DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("任意列點擊滑鼠2下，新增商品")


                ElseIf mydt3.Rows(e.RowIndex).Item(ItemColC11).ToString.Trim = "" Then
                    DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("無折扣說明")
                Else
                    DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = mydt3.Rows(e.RowIndex).Item(ItemColC11).ToString.Trim

                End If
            Catch ex As Exception
                DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Err.Description
            Finally
                ' Hovering over any item cell also clears leSeleLock.
                leSeleLock = False
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Works like the item grid tooltip, with C18 as the note of a service line.
    ''' </summary>
    Private Sub DataGridView1_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Exit Sub
        End If

        If e.RowIndex > mydt2.Rows.Count - 1 Then
            Exit Sub
        End If

        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then

            Try
                If mydt2.Rows(0).Item(ColC01Name).ToString.Trim = "" Then
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("任意列點擊滑鼠2下，新增服務")


                ElseIf mydt2.Rows(e.RowIndex).Item(ColC18).ToString.Trim = "" Then
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("無折扣說明")
                Else
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = mydt2.Rows(e.RowIndex).Item(ColC18).ToString.Trim
                End If
            Catch ex As Exception
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Err.Description
            End Try
        End If

    End Sub

    Private Sub TxtC35_Leave(sender As Object, e As EventArgs) Handles TxtC35.Leave

        If Not IsNumeric(Me.TxtC35.Text) Then
            Me.TxtC35.Text = "0"
        End If
        ' A non-number becomes 0 and a positive value is negated, so after leaving the box C35
        ' holds zero or a negative number. For example, 30 becomes −30.
        If Convert.ToDouble(Me.TxtC35.Text) > 0 Then
            Me.TxtC35.Text = (Convert.ToDouble(Me.TxtC35.Text) * -1).ToString
        End If
        SamMoney(True, True, True)

    End Sub

    Private Sub TxtC35_Enter(sender As Object, e As EventArgs) Handles TxtC35.Enter

    End Sub

    Private Sub cmdItem_Click(sender As Object, e As EventArgs) Handles cmdItem.Click


        Dim frmM As New frmItemSetSelect
        Dim frmM_TempText As String()

        If frmItemSetSelect.gHelp(frmM_TempText) = True Then

            ' The picked codes go through SaleICAdd into both line tables at once, with no check
            ' of myDataFlag.
            SaleICAdd(frmM_TempText, mydt2, mydt3, DataGridView1, DataGridView2, ComboC05, ItemColImage, dx_house, "", 1D, 1)

            SamMoney(True, True, True)

        End If

    End Sub

    Private Sub DataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        ' After each rebind of the service grid, the header sum runs and the G1Flag and C43
        ' columns are shown as buttons.
        getGVHeadSum(DataGridView1, mydt2, False, ColC01, ColC01Name, ColC22, False, Nothing, False)
        dg_type_to_btn(DataGridView1, "G1Flag", True)
        dg_type_to_btn(DataGridView1, "C43", True)
        GV_PS_COLOR("A")


    End Sub

    Private Sub DataGridView2_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView2.DataBindingComplete
        ' Skipped while leDaBiCo_dg2 is off during adding or changing lines; those paths call
        ' dg2_DataBindingComplete_sub themselves.
        If leDaBiCo_dg2 Then
            dg2_DataBindingComplete_sub()
        End If


    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ''' <summary>卡片條碼: looks the typed card up (as Enter in the card box does); the link works once a card is typed.</summary>
    Private Sub lKC705C_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lKC705C.LinkClicked
        ' Passes a Return key press to TxtC04Card_KeyPress, so the link does the same as pressing
        ' Enter in the card box.
        TxtC04Card_KeyPress(TxtC04Card, New KeyPressEventArgs(ChrW(Keys.Return)))
    End Sub
    Private Sub TxtC04Card_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC04Card.TextChanged
        lKC705C.Enabled = TxtC04Card.Text.Trim <> ""
    End Sub

    ''' <summary>報價人員: the quoting clerk picked from the staff list while the quotation is typed in.</summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If myDataFlag = 0 Then Exit Sub
        Dim s As String = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC63, "", "")
        If s.Trim = "" Then Exit Sub
        ComboC05.SelectedValue = Split(s, "|_|")(0)
        TxtC05.Text = ComboC05.Text
    End Sub

#Region "轉訂單、通知"
    ''' <summary>轉訂單: the foreign quotation is copied into a new order, dated 訂單日期, with the 訂金 typed (frmCustOrder.QuotationToOrder), and shows 已轉訂單.</summary>
    Private Sub btnOut2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOut2.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim msg As String = ""
        ' Source "Q" marks the quotation as foreign. An empty result means failure, and msg holds
        ' the reason.
        If frmCustOrder.QuotationToOrder(AdoConn1, "Q", TxtA01.Text.Trim, ComboA02.SelectedValue & "", TxtBackDay.Text, If(IsNumeric(TxtMoney.Text), TxtMoney.Text, Nothing), msg) = "" Then
            MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        End If
        panOut.Visible = False
        ' Called with False, so only the header is reloaded, for example to show the new status,
        ' and the grids stay as they are.
        subShowData(False)
    End Sub

    ''' <summary>查看: the order made from this quotation (TBB009L C91 "Q", C88 its number), in the order screen.</summary>
    Private Sub linkQry_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles linkQry.LinkClicked
        If TxtA01.Text.Trim = "" Then Exit Sub
        ' The order is found by its link back to this quotation; an empty result means no order
        ' was made from it.
        Dim no As String = SqlP_Get(AdoConn1, "select A01 from TBB009L where C91='Q' and C88=?", TxtA01.Text.Trim)
        If no = "" Then MsgBox_fw(fw("查無資料"), MsgBoxStyle.OkOnly, "") : Exit Sub
        Dim f As New frmCustOrder
        f.gHelp(no, False)
    End Sub

    ''' <summary>通知顧客報價狀況: the quotation mailed to the customer (frmSMailMsg form "1.1", 國外報價); a sent mail marks it notified (C76 N, C75 the time).</summary>
    Private Sub LinkLabelEMAIL_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelEMAIL.LinkClicked
        If myDataFlag <> 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim ff As New frmSMailMsg
        ff.Owner = Me
        If ff.gHelp(TxtA01.Text.Trim, "1.1", "國外報價單", True, False, "xls", "", "") Then
            lblC75.Text = dayHms()
            ' After a mail is sent, C75 gets the sending time and C76 is set to N for this A01 and
            ' A02.
            SqlP_Exec(AdoConn1, "update TBB009Q set C75=?,C76='N' where A01=? and A02=?", lblC75.Text, TxtA01.Text.Trim, ComboA02.SelectedValue & "")
        End If
    End Sub
#End Region
End Class
