' Handles the item grid (DataGridView2) and the customer field of the quotation form. Item rows
' are kept in mydt3 and are looked up by the grid's current row index, so grid rows and table rows
' must stay in the same order. Removing an item or changing the customer rebuilds the
' discount-activity free items from a row-less copy of mydt3. The new free items are added to both
' mydt3 and mydt2, and then SamMoney recalculates the totals. The flags leSeleLock, TimerFIX and
' myDataFlag decide which click actions are allowed to run.
Imports EZTSlogic.Fun_Days
Imports EZTSlogic.Fun_App
Imports EZTSlogic.Fun_Appdef
Imports EZTSlogic.Fun_AppSale
Imports EZTSlogic.Fun_Apptmp
Imports EZTSlogic.Fun_App10
Imports EZTSlogic.Fun_Appdefchk
Imports EZTSlogic.Fun_Appmain

Partial Public Class frmQuotation
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' 分類輸入欄
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridView2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridView2.KeyPress
        ' Keys are ignored while myDataFlag is 0 or when the grid has no current row; only a
        ' backspace in the item code or item name columns is singled out.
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
    ''' Clicks on the header row arrive with RowIndex -1 and are ignored before the Try, so
    ''' leSeleLock is not cleared for them.
    ''' </summary>
    Private Sub DataGridView2_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        Try
            Select Case e.ColumnIndex
                ' Column 0 is the delete button: after confirmation the row is blanked if it is
                ' the only row, or removed otherwise.
                Case 0   ''Button ''1200 項目說明：
                    If myDataFlag = 0 Then Exit Sub
                    If DataGridView2.RowCount <= 0 Then Exit Sub
                    If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub

                    Dim bolnoteLock001 As Boolean  '是否強制輸入品號
                    ' A lone row must hold an item code before it can be cleared, because it is
                    ' reset in place rather than removed. The And evaluates both sides, so mydt3
                    ' is indexed even when there are several rows.
                    bolnoteLock001 = (mydt3.Rows.Count = 1)
                    If ((bolnoteLock001 = True) And mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01).ToString.Trim = "") Then Exit Sub
                    Dim s As String
                    s = LanguageText("1219", "") & strNewLine
                    s = s & mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01Name) & "，"
                    s = s & "[" & mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01).ToString.Trim & "]"
                    Dim strcodeB As String
                    ' A result of 1 from the OK/Cancel prompt counts as confirmation; any other
                    ' value leaves the rows unchanged.
                    strcodeB = MsgBox_fw(s, MsgBoxStyle.OkCancel, "")
                    If strcodeB = 1 Then
                        ' The last row is kept so the grid never becomes empty: its text columns
                        ' are blanked, quantities and prices set to 0, the image cleared, and
                        ' ItemColC06 reset to 100.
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
                            mydt3.Rows.RemoveAt(DataGridView2.CurrentRow.Index)
                            Dim message As String = ""
                            ' After the removal, comp_start is run over both tables and both grids
                            ' before the free items are recomputed.
                            Fun_App.comp_start(mydt2, mydt3, AdoConn1, Me.DataGridView1, Me.DataGridView2, Me.ComboC05, ItemColImage, message, Me.ComboC63.SelectedValue, True, True, True, 1)

                            Dim mydtfree As New DataTable
                            Dim MSGfree As String = ""
                            ' Copy followed by Clear leaves mydtfree with mydt3's columns and no
                            ' rows, ready for fun_折扣活動 to fill with free items.
                            mydtfree = mydt3.Copy
                            mydtfree.Clear()
                            '折扣活動第二序號 用料帶出
                            If Fun_Appdef.fun_折扣活動(AdoConn1, mydt3, mydtfree, Me.TxtC53.Text, Me.ComboC63.SelectedValue, Me.TxtC04.Text, MSGfree, False) Then
                                Fun_AppSale.SaleItemAddfree(mydtfree, mydt3, Me.ComboC05, Me.DataGridView2, ItemColImage, dx_house, Me.Name, "", 1, "", Me.ComboC63.SelectedValue)
                                Fun_AppSale.SaleCodeAdd2free(mydtfree, mydt2, Me.ComboC05, Me.DataGridView1, "", 1, "")
                            Else
                                ' If the discount check fails, its message in MSGfree is shown and
                                ' no free items are added.
                                Fun_Days.MsgBox_fw(MSGfree, MsgBoxStyle.OkOnly, "")
                            End If
                        End If
                        ' Both the blank-row and the delete paths end by refreshing the
                        ' service-material notes and recalculating totals.
                        Fun_AppSale.fun_saleItem_服務用料備註(mydt2, mydt3)
                        SamMoney(True, True, True)
                    End If
                ' The item code cell opens a lookup unless another selection is in progress, the
                ' fix timer is running, or the code is blank.
                Case ItemColC01 ''"品號"   品號 
                    If leSeleLock Then Exit Sub
                    If TimerFIX.Enabled = True Then Exit Sub
                    If DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(ItemColC01).Value.ToString.Trim = "" Then Exit Sub
                    ' A row with a C17 value opens the group list with its code, name, warehouse
                    ' and ItemColC02 value; any other row opens the item list owned by this form.
                    ' The check reads the cell by the literal name "C17", while the next line uses
                    ' ItemColC17.
                    If DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells("C17").Value.ToString.Trim <> "" Then
                        If DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(ItemColC17).Value.ToString.Trim = "" Then Exit Sub
                        ' The form's default instance is used here instead of a new object.
                        Dim prgitemgro As frmItemGropList = frmItemGropList
                        prgitemgro.gHelp(mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01) & "", mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01Name) & "", Me.dx_house, Me.dx_house_name, mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC02) & "")

                    Else
                        Dim prgitem2 As prnItemList = New prnItemList
                        prgitem2.Owner = Me
                        prgitem2.gHelp(DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(ItemColC01).Value.ToString.Trim, "", "0")
                    End If
                ' The flag column opens a flag dialog with the row's current flag; the lone-row
                ' rule from the delete button applies here too.
                Case ItemColFlag ''"標示"
                    If leSeleLock Then Exit Sub
                    If DataGridView2.RowCount <= 0 Then Exit Sub
                    If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub
                    Dim bolnoteLock001 As Boolean  '是否強制輸入品號
                    bolnoteLock001 = (mydt3.Rows.Count = 1)
                    If ((bolnoteLock001 = True) And mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01).ToString.Trim = "") Then Exit Sub
                    Dim dg1 As frmQuotationFlag2 = New frmQuotationFlag2
                    Dim samstr As Boolean
                    dg1.Owner = Me
                    Dim NoteCombo_Value1 As String = mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColFlag)
                    samstr = dg1.gHelp(mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01), mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01Name), "1", NoteCombo_Value1)
                    ' When gHelp returns True, NoteCombo_Value1 is written back to the row.
                    If samstr Then
                        Dim mydtNo As String
                        ' When myDataFlag is 0, the flag is also saved straight to the database.
                        ' C18 is updated in TBB011LGR when the row has a C17 value, otherwise in
                        ' TBB011L.
                        If Me.myDataFlag = 0 Then
                            '' 輸入方式 0-輸入  1-查詢
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColFlag) = NoteCombo_Value1
                            If Fun_App10.Trim(mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC17) & "") <> "" Then
                                ' mydtNo starts as Nothing, which concatenates as an empty string.
                                ' Single quotes are doubled, so O'K is stored through 'O''K'.
                                mydtNo = mydtNo + " Update TBB011LGR set C18='" + Replace(NoteCombo_Value1, "'", "''") + "'"

                            Else
                                ''修改自動轉存到異動資料檔
                                mydtNo = mydtNo + " Update TBB011L set C18='" + Replace(NoteCombo_Value1, "'", "''") + "'"
                            End If
                            ' The update targets one line only, keyed by the header number in
                            ' TxtA01 and the row's A03 value.
                            mydtNo = mydtNo + String.Format(" where A01={0}", SqlInsert(Me.TxtA01.Text, False))
                            mydtNo = mydtNo + String.Format(" and A03={0}", SqlInsert(mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColA03), True))
                            AdoConn1.objCmd.CommandText = mydtNo
                            AdoConn1.objCmd.ExecuteNonQuery()
                        Else
                            ' In the other mode only the in-memory row changes, and saving is left
                            ' to the rest of the form.
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColFlag) = NoteCombo_Value1
                        End If
                    End If
            End Select
        Catch ex As Exception
        Finally
            ' Exceptions are swallowed, and leSeleLock is cleared after every data-row click,
            ' whichever branch ran.
            leSeleLock = False
        End Try
    End Sub

    ''' <summary>
    ''' Handling DataError with an empty body stops the grid's default error dialog from appearing
    ''' for bad cell values.
    ''' </summary>
    Private Sub DataGridView2_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError

    End Sub

    Private Sub ComboA02_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles ComboA02.SelectionChangeCommitted

    End Sub

    Private Sub TxtC04_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC04.DoubleClick
        ' A read-only customer field disables the lookup.
        If Me.TxtC04.ReadOnly = True Then Exit Sub
        Dim ss(), ArrMallname() As String
        Dim SumNewTotel2() As Double
        Dim a01_bedit As Boolean
        Dim Fun_message As String = ""
        Dim Fun_cocntrolview As String = ""
        Dim ctrview As System.Windows.Forms.Form
        Dim dtCus As New DataTable
        Call cusqryhead(ss, SumNewTotel2, ArrMallname, Nothing, a01_bedit, Fun_message, Fun_cocntrolview, ctrview, Nothing, Nothing, Me.TxtC04.Text, False, False, "")
        ' a01_bedit set by cusqryhead means a customer was chosen. ArrMallname(1) is then used to
        ' reload the customer data, and ArrMallname(11) carries the payment method.
        If a01_bedit = True Then

            Dim Fun_message2 As String = ""
            '' 送貨方式改變
            DailyDaleGetCustomerData(ArrMallname(1), True, Fun_message2, "")

            ' Changing the customer can change which discount activities apply, so free items are
            ' rebuilt the same way as after a row deletion.
            Dim mydtfree As New DataTable
            Dim MSGfree As String = ""
            mydtfree = mydt3.Copy
            mydtfree.Clear()

            ''折扣活動第二序號 用料帶出
            If Fun_Appdef.fun_折扣活動(AdoConn1, mydt3, mydtfree, Me.TxtC53.Text, Me.ComboC63.SelectedValue, Me.TxtC04.Text, MSGfree, False) Then
                Fun_AppSale.SaleItemAddfree(mydtfree, mydt3, Me.ComboC05, Me.DataGridView2, ItemColImage, dx_house, Me.Name, "", 1, "", Me.ComboC63.SelectedValue)
                Fun_AppSale.SaleCodeAdd2free(mydtfree, mydt2, Me.ComboC05, Me.DataGridView1, "", 1, "")
            Else
                Fun_Days.MsgBox_fw(MSGfree, MsgBoxStyle.OkOnly, "")
            End If

            ' offtable is applied to both tables and grids before the delivery change and the
            ' totals. Those later steps therefore see the rebuilt rows.
            offtable(True, True, Me.TxtC04, mydt2, mydt3, Me.DataGridView2, ItemColImage, Me.DataGridView1, True, Me.ComboC05, Me.ComboC63.SelectedValue, 1)

            sub_顧客物流方式變更(Fun_message2)
            SamMoney(True, True, True)

            '' 1155-顧客付款方式變更
            If Fun_App10.Trim(ArrMallname(11)) <> "" Then
                sub_顧客付款方式變更(ArrMallname(11))
            End If
        End If
        dtCus.Dispose()
    End Sub
End Class
