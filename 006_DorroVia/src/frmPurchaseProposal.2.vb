' Drives the interactive parts of a purchase-suggestion form. The suggestion grid DataGridView4
' shows mydt_d, which holds one page of rows. mydt_Insert holds every row, numbered by KA01, and a
' page is cut from it with a RowFilter. Column 0 of each row holds a selection flag, and a value
' of 1 paints the row navy. Grid clicks toggle that flag, open item or order views, or let the
' user choose a supplier, which fills the name (column 10), the code (column 30) and a looked-up
' price (column 11). The paging buttons call mydtdTomydtInsert before replacing mydt_d, and the
' other handlers set the supplier, warehouse and sort filters.
Partial Public Class frmPurchaseProposal
    Inherits System.Windows.Forms.Form

    '進貨廠商("Gz" + "進貨廠商")
    Private Const Gz進貨廠商 As Integer = 10
    '進貨價("Gz" + "進貨價")
    Private Const Gz進貨價 As Integer = 11
    '建議採購量("Gz" + "建議採購量")
    Private Const Gz建議採購量 As Integer = 12
    '供應商量("Gz" + "供應商量")
    Private Const Gz供應商量 As Integer = 14
    '廠商代碼("Gz" + "廠商代碼")
    Private Const Gz廠商代碼 As Integer = 30
    '最早缺貨日("Gz" + "最早缺貨日")
    Private Const Gz最早缺貨日 As Integer = 32
    '最近缺貨日("Gz" + "最近缺貨日")
    Private Const Gz最近缺貨日 As Integer = 33
    '庫別("Gz" + "庫別")

    Private Sub DataGridView4_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellContentClick
        ' Both guards stop the handler when the grid is empty or has no current row, because every
        ' branch below indexes mydt_d through CurrentRow.
        If DataGridView4.RowCount > 0 Then
            If DataGridView4.CurrentCell.RowIndex >= 0 Then
                '不用到編輯狀態，也會有這個事件
                DataGridView4.EndEdit()

                ' Each case handles one clickable column: 0 is the selection flag, 2 and 3 are
                ' item views, 7 and 14 are quantity details, 10 is the supplier picker, and 32 and
                ' 33 are the shortage dates.
                Select Case e.ColumnIndex
                    Case 0
                        ' EndEdit has already committed the checkbox to mydt_d, so the flag read
                        ' here is the new value. A string "1" matches 1 through VB's loose
                        ' comparison, and any other value resets the row to black.
                        If mydt_d.Rows(DataGridView4.CurrentRow.Index).Item(0).ToString().Trim() = 1 Then
                            DataGridView4.Rows(DataGridView4.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.Navy
                            DataGridView4.Rows(DataGridView4.CurrentRow.Index).DefaultCellStyle.SelectionForeColor = Color.Navy
                        Else
                            DataGridView4.Rows(DataGridView4.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.Black
                            DataGridView4.Rows(DataGridView4.CurrentRow.Index).DefaultCellStyle.SelectionForeColor = Color.Black
                        End If
                    Case 2
                        ' Opens the item list for the row's item code from column 2, in mode "1".
                        Dim tmpFrm As New prnItemList
                        tmpFrm.Owner = Me
                        tmpFrm.gHelp(mydt_d.Rows(DataGridView4.CurrentRow.Index).Item(2).ToString().Trim(), "", "1")
                    Case 3
                        Dim tmpFrm As New frmItem
                        tmpFrm.Owner = Me

                        ' The item code is put into pubA01 before ShowDialog, so anything that
                        ' reads it while the dialog is open sees this row's item.
                        pubA01 = mydt_d.Rows(DataGridView4.CurrentRow.Index).Item(2).ToString().Trim()
                        ' 修正庫存商品帶出叫貨商品後, 在新增新品跳畫面會一直跳
                        tmpFrm.ShowDialog()
                    ' Supplier picker for the clicked row, or for every selected row when two or
                    ' more rows are flagged.
                    Case Gz進貨廠商 '10
                        Dim ViewSql, upstr1 As String()
                        Dim NeedTitle As String(), NeedWidth As Double()
                        Dim M_str As String = ""
                        Dim strT As String = ""

                        M_str = MBastIn.LanguageText("1298", "")

                        ' The arrays are sized 0..3, but only indices 1 to 3 are used. They line
                        ' up with the three columns A01, C01 and C02 of the query below, so
                        ' upstr1(1) returns the supplier code and upstr1(3) returns the third
                        ' column.
                        ReDim NeedTitle(3)
                        ReDim NeedWidth(3)
                        ReDim upstr1(3), ViewSql(3)

                        NeedTitle(1) = Fun_frmAuto.fw("代碼") : NeedWidth(1) = "1"
                        NeedTitle(2) = Fun_frmAuto.fw("簡稱") : NeedWidth(2) = "1"
                        NeedTitle(3) = Fun_frmAuto.fw("名稱") : NeedWidth(3) = "1"

                        ' Lists only suppliers whose C19 is 'A', ordered by code.
                        strT = " Select  a.A01,a.C01,a.C02 "
                        strT = strT + " From TBA006 a Where 1=1  and a.C19='A' "
                        strT = strT + " order by a.A01  "

                        Dim tmpFrm As New frmSupplierQuest

                        ' FirstItem turns True as soon as a second flagged row is found, and the
                        ' loop stops there. For example, flags 1,0,1 reach a count of 2 at the
                        ' third row. With one or no flagged rows it stays False, and only the
                        ' clicked row is changed.
                        Dim FirstItem As Boolean = False
                        Dim Counter_ As Integer = 0
                        For i As Integer = 0 To DataGridView4.Rows.Count - 1
                            If DataGridView4.Rows(i).Cells(0).Value = 1 Then
                                Counter_ = Counter_ + 1
                                If Counter_ >= 2 Then
                                    FirstItem = True : Exit For
                                End If
                            End If
                        Next

                        ' A True result means a supplier was chosen. The dialog also receives
                        ' FirstItem.
                        If tmpFrm.gHelp(M_str, strT, NeedTitle, NeedWidth, upstr1, ViewSql, "A", FirstItem) = True Then

                            ' The clicked row always gets the chosen supplier's name and code,
                            ' whichever branch follows.
                            mydt_d.Rows(DataGridView4.CurrentRow.Index).Item(Gz進貨廠商) = Fun_App10.Trim(upstr1(3) & "")
                            mydt_d.Rows(DataGridView4.CurrentRow.Index).Item(Gz廠商代碼) = Fun_App10.Trim(upstr1(1) & "")
                            If FirstItem = False Then
                                ' Looks up this supplier's price for the row's item in TBA006Item.
                                ' Ft_IIF_Isnull turns a null price into 0, and single quotes in
                                ' the item code are doubled so the code stays a valid SQL literal.
                                strT = "select " & MLogin.Ft_IIF_Isnull("a.C01", "0") & " as 進價"
                                strT = strT & " from TBA006Item a where a.A01=" & Fun_Days.SqlInsert(upstr1(1) & "", False) : strT = strT & " and a.A02='" & Replace(Fun_App10.Trim(mydt_d.Rows(DataGridView4.CurrentRow.Index).Item(2)), "'", "''") & "'"
                                Dim Str_Prc As String = "" : Str_Prc = Fun_Days.Fun_GetData(Fun_Days.AdoConn1, strT, False)
                                ' The existing price is replaced only by a non-empty, non-zero
                                ' result. If the supplier has no price row, or its price is 0,
                                ' column 11 keeps its old value.
                                If Fun_App10.Trim(Str_Prc) <> "" Then
                                    If Fun_App.CDBL_X(Str_Prc) <> 0 Then
                                        mydt_d.Rows(DataGridView4.CurrentRow.Index).Item(Gz進貨價) = Fun_Days.FormatRound(Str_Prc, False, False)
                                    End If
                                End If
                            Else
                                ' Multi-row case: every flagged row on the current page gets the
                                ' same supplier and its own price, using the same non-zero rule.
                                For i As Integer = 0 To DataGridView4.Rows.Count - 1
                                    If DataGridView4.Rows(i).Cells(0).Value = 1 Then
                                        mydt_d.Rows(i).Item(Gz進貨廠商) = Fun_App10.Trim(upstr1(3) & "")
                                        mydt_d.Rows(i).Item(Gz廠商代碼) = Fun_App10.Trim(upstr1(1) & "")

                                        strT = "select " & MLogin.Ft_IIF_Isnull("a.C01", "0") & " as 進價"
                                        strT = strT & " from TBA006Item a where a.A01=" & Fun_Days.SqlInsert(upstr1(1) & "", False) : strT = strT & " and a.A02='" & Replace(Fun_App10.Trim(mydt_d.Rows(i).Item(2)), "'", "''") & "'"
                                        Dim Str_Prc As String = "" : Str_Prc = Fun_Days.Fun_GetData(Fun_Days.AdoConn1, strT, False)
                                        If Fun_App10.Trim(Str_Prc) <> "" Then
                                            If Fun_App.CDBL_X(Str_Prc) <> 0 Then
                                                mydt_d.Rows(i).Item(Gz進貨價) = Fun_Days.FormatRound(Str_Prc, False, False)
                                            End If
                                        End If
                                    End If
                                Next
                                ' mydt_d is a separate table made by ToTable, so flagged rows in
                                ' the full mydt_Insert are updated as well. This also reaches rows
                                ' on pages that are not shown.
                                Try
                                    BP_BeginEnd(True)
                                    ' Each pass advances the progress display by one. DoEvents
                                    ' runs at i = 0, 10, 20 and so on, which keeps the window
                                    ' responsive on large tables. An exception ends the loop, and
                                    ' Finally still closes the progress display.
                                    For i As Integer = 0 To mydt_Insert.Rows.Count - 1
                                        If mydt_Insert.Rows(i).Item(0) = 1 Then
                                            mydt_Insert.Rows(i).Item(Gz進貨廠商) = Fun_App10.Trim(upstr1(3) & "")
                                            mydt_Insert.Rows(i).Item(Gz廠商代碼) = Fun_App10.Trim(upstr1(1) & "")
                                            '未點選供應商，且是後補部分 的資料，處理進貨價

                                            strT = "select " & MLogin.Ft_IIF_Isnull("a.C01", "0") & " as 進價"
                                            strT = strT & " from TBA006Item a where a.A01=" & Fun_Days.SqlInsert(upstr1(1) & "", False) : strT = strT & " and a.A02='" & Replace(Fun_App10.Trim(mydt_Insert.Rows(i).Item(2)), "'", "''") & "'"
                                            Dim Str_Prc As String = "" : Str_Prc = Fun_Days.Fun_GetData(Fun_Days.AdoConn1, strT, False)
                                            If Fun_App10.Trim(Str_Prc) <> "" Then
                                                If Fun_App.CDBL_X(Str_Prc) <> 0 Then
                                                    mydt_Insert.Rows(i).Item(Gz進貨價) = Fun_Days.FormatRound(Str_Prc, False, False)
                                                End If
                                            End If
                                        End If
                                        BP1(1)
                                        If i Mod 10 = 0 Then
                                            Application.DoEvents()
                                        End If
                                    Next
                                Catch ex As Exception
                                Finally
                                    BP_BeginEnd(False)
                                End Try
                            End If
                            ' After a successful pick the clicked row is always flagged and shown
                            ' in navy, even if it was not flagged before.
                            mydt_d.Rows(DataGridView4.CurrentRow.Index).Item(0) = 1
                            DataGridView4.Rows(DataGridView4.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.Navy
                            DataGridView4.Rows(DataGridView4.CurrentRow.Index).DefaultCellStyle.SelectionForeColor = Color.Navy
                            DataGridView4.Refresh()
                        Else
                            ' When the picker is cancelled, TxtC02 and Label3 are cleared and the
                            ' grid is left unchanged.
                            TxtC02.Text = ""
                            Label3.Text = ""
                        End If
                        ' The picker is closed and disposed in both outcomes.
                        tmpFrm.Close()
                        tmpFrm.Dispose()
                    Case 7
                        ' prnPurDiff opens only when column 7 holds a value above 0. The trimmed
                        ' string is converted to a number for the comparison.
                        If mydt_d.Rows(DataGridView4.CurrentRow.Index).Item(7).ToString().Trim() > 0 Then
                            Dim tmpFrm As New prnPurDiff
                            tmpFrm.Owner = Me
                            tmpFrm.ShowDialog()
                        End If
                    Case 14 '14
                        ' The item list opens in mode "3" only when column 14 exceeds 1 and the
                        ' PuUC06 setting is "Y".
                        If mydt_d.Rows(DataGridView4.CurrentRow.Index).Item(14).ToString().Trim() > 1 Then
                            '修改採購商品時，應詢問
                            If PuUC06 = "Y" Then
                                Dim tmpFrm As New prnItemList
                                tmpFrm.Owner = Me
                                tmpFrm.gHelp(mydt_d.Rows(DataGridView4.CurrentRow.Index).Item(2).ToString().Trim(), "", "3")
                            End If
                        End If
                    Case 32
                        ' Finds an order whose detail line (TBB011L.C01) is this item and whose
                        ' header date (TBB009L.C01) equals the earliest shortage date, limited to
                        ' headers with C45 = '1'.
                        Dim A02 As String = mydt_d.Rows(DataGridView4.CurrentRow.Index).Item(2).ToString().Trim()
                        Dim C01P As String = mydt_d.Rows(DataGridView4.CurrentRow.Index).Item(Gz最早缺貨日).ToString().Trim()
                        Dim strT As String, A01 As String
                        strT = "" : A01 = ""
                        strT = " select a.A01 from TBB009L a inner join TBB011L b on a.A01=b.A01"
                        strT &= " where b.C01=" & Fun_Days.SqlInsert(A02, False)
                        strT &= " and a.C01=" & Fun_Days.SqlInsert(C01P, False) : strT &= " and a.C45='1'"

                        ' The warehouse condition is added only when str紀錄_WH is not blank.
                        ' Otherwise orders from all warehouses can match.
                        If str紀錄_WH.Trim <> "" Then
                            strT &= " and a.C63=" & Fun_Days.SqlInsert(str紀錄_WH, False)
                        End If

                        A01 = Fun_Days.AdoConn1.GetData(AdoConn1, strT, False)
                        ' frmCustOrder opens only if an order number came back. An empty result
                        ' does nothing.
                        If A01.Trim() <> "" Then
                            Dim tmpFrm As New frmCustOrder
                            tmpFrm.Owner = Me
                            tmpFrm.gHelp(A01, False, False, False, False, False, "", "")
                        End If
                    Case 33 'Gz最近缺貨日
                        ' Same lookup as the earliest-date column, but it matches on the latest
                        ' shortage date in column 33.
                        Dim A02 As String = mydt_d.Rows(DataGridView4.CurrentRow.Index).Item(2).ToString().Trim()
                        Dim C01P As String = mydt_d.Rows(DataGridView4.CurrentRow.Index).Item(Gz最近缺貨日).ToString().Trim()
                        Dim strT As String, A01 As String
                        strT = "" : A01 = ""
                        strT = " select a.A01 from TBB009L a inner join TBB011L b on a.A01=b.A01"
                        strT &= " where b.C01=" & Fun_Days.SqlInsert(A02, False)
                        strT &= " and a.C01=" & Fun_Days.SqlInsert(C01P, False) : strT &= " and a.C45='1'"

                        If str紀錄_WH.Trim <> "" Then
                            strT &= " and a.C63=" & Fun_Days.SqlInsert(str紀錄_WH, False)
                        End If

                        A01 = Fun_Days.AdoConn1.GetData(AdoConn1, strT, False)

                        If A01.Trim() <> "" Then
                            Dim tmpFrm As New frmCustOrder
                            tmpFrm.Owner = Me
                            tmpFrm.gHelp(A01, False, False, False, False, False, "", "")
                        End If
                End Select
            End If
        End If
    End Sub

    Private Sub DataGridView4_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellContentDoubleClick
        ' Double-clicks count only on a real row that has a non-empty item code in column 2.
        If e.RowIndex >= 0 AndAlso DataGridView4.Rows.Count > 0 AndAlso (DataGridView4(2, e.RowIndex).Value & "") <> "" Then
            Select Case e.ColumnIndex
                Case 1
                    ' The image path is Apppath plus "\Image\Item" plus the item code, with no
                    ' extension added. For example, code A100 becomes ...\Image\ItemA100. The
                    ' viewer opens only if that file exists.
                    Dim f As String = Apppath & "\Image\Item" & DataGridView4.Rows(e.RowIndex).Cells(2).Value
                    If My.Computer.FileSystem.FileExists(f) Then
                        frmLoadImage.gHelp(f)
                    End If
            End Select
        End If
    End Sub
    Private Sub TextBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxday.DoubleClick
        ' Replaces the text with the date chosen in the date picker, starting from the current
        ' text.
        TextBoxday.Text = ShowHelp.SelectDate(TextBoxday.Text, "", False, False, False)
    End Sub
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' When CheckBox2 is checked, the supplier filter box, its name label and the sort link are
        ' hidden. Unchecking shows them again.
        If CheckBox2.Checked = True Then
            lkSort.Visible = False : TxtSub1.Visible = False : Label15.Visible = False
        Else
            lkSort.Visible = True : TxtSub1.Visible = True : Label15.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' A read-only box ignores the double-click. Otherwise it runs the same supplier query as the
    ''' grid picker, with single selection only.
    ''' </summary>
    Private Sub TxtSub1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSub1.DoubleClick
        If TxtSub1.ReadOnly = True Then Exit Sub
        Dim ViewSql, upstr1 As String()
        Dim NeedTitle As String(), NeedWidth As Double()
        Dim M_str As String = ""
        Dim HelpSql As String = ""

        M_str = MBastIn.LanguageText("1298", "")
        ReDim NeedTitle(3)
        ReDim NeedWidth(3)
        ReDim upstr1(3), ViewSql(3)
        NeedTitle(1) = Fun_frmAuto.fw("代碼") : NeedWidth(1) = "1"
        NeedTitle(2) = Fun_frmAuto.fw("名稱") : NeedWidth(2) = "1"
        NeedTitle(3) = Fun_frmAuto.fw("簡稱") : NeedWidth(3) = "1"

        HelpSql = " Select  a.A01,a.C01,a.C02 "
        HelpSql = HelpSql + " From TBA006 a Where 1=1  and a.C19='A' "
        HelpSql = HelpSql + " order by a.A01  "

        If frmSupplierQuest.gHelp(M_str, HelpSql, NeedTitle, NeedWidth, upstr1, ViewSql, "A", False) = True Then
            ' Shows the chosen supplier's code (first column) and its third column as the label. A
            ' cancel clears both.
            TxtSub1.Text = upstr1(1)
            Label15.Text = upstr1(3)
        Else
            TxtSub1.Text = ""
            Label15.Text = ""
        End If
    End Sub


    Private Sub lkSort_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkSort.LinkClicked
        ' The Tag alternates between empty and " Desc", and the link text switches between the two
        ' wording options to match.
        If lkSort.Tag = "" Then
            lkSort.Tag = " Desc" : lkSort.Text = Fun_frmAuto.fw("空白廠商一律為")
        Else
            lkSort.Tag = "" : lkSort.Text = Fun_frmAuto.fw("採購廠商一律為")
        End If
    End Sub



    Private Sub TxtC08_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC08.DoubleClick
        ' The help result comes back as "code|_|name" and is split on "|_|". An empty result
        ' leaves the current code and label unchanged.
        If TxtC08.ReadOnly = True Then Exit Sub
        Dim RSstr As String, strA() As String
        RSstr = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC09, "", "")
        If RSstr.Trim() <> "" Then
            strA = Split(RSstr, "|_|")
            TxtC08.Text = strA(0)
            LabC08.Text = strA(1)
        End If
    End Sub
    Private Sub TxtC08_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC08.KeyUp
        ' Any key typed in the code box clears the name label, so a name from an earlier lookup
        ' does not stay beside a code typed by hand.
        LabC08.Text = ""
    End Sub

    Private Sub DataGridView4_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellValueChanged
        ' Changes count only after the user has clicked a cell, so values loaded into the grid by
        ' code do not flag rows.
        If (mouse_flg = True) Then
            If DataGridView4.RowCount > 0 Then
                If DataGridView4.CurrentCell.RowIndex >= 0 Then
                    If e.ColumnIndex <> 0 Then
                        Select Case e.ColumnIndex
                            ' Editing the price, the suggested quantity or the supplier code flags
                            ' the row and paints it navy.
                            Case 0, Gz進貨價, Gz建議採購量, Gz廠商代碼
                                mydt_d.Rows(DataGridView4.CurrentRow.Index).Item(0) = 1
                                DataGridView4.Rows(DataGridView4.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.Navy
                                DataGridView4.Rows(DataGridView4.CurrentRow.Index).DefaultCellStyle.SelectionForeColor = Color.Navy
                        End Select
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub DataGridView4_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellClick
        ' Sets the flag that CellValueChanged checks. Nothing in this file sets it back to False.
        mouse_flg = True
    End Sub

    Private Sub panOut_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pan轉採購單.VisibleChanged
        ' When the convert-to-order panel opens, its warehouse combo takes the main warehouse
        ' selection, unless that selection is empty.
        If pan轉採購單.Visible Then
            If ComboWarehouse.SelectedValue <> "" Then
                ComboC09.SelectedValue = ComboWarehouse.SelectedValue
            End If
        End If
    End Sub
    Private Sub 教學說明ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 教學說明ToolStripMenuItem.Click
        Call frmHelp.gHelp("8-01-3", "", "")
    End Sub
    Private Sub 採購建議設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 採購建議設定ToolStripMenuItem.Click
        Dim tmpFrm As New frmInvtryAutoQty
        tmpFrm.Owner = Me
        tmpFrm.ShowDialog()
    End Sub
    Private Sub 採購建議設為不使用ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 採購建議設為不使用ToolStripMenuItem.Click
        ' Stores "B" in PuC51 and saves it to column C51 through UpTBA001, which turns the
        ' purchase suggestion off.
        PuC51 = "B"
        UpTBA001("C51", PuC51, False)

        ' The link to this form on frmMain is hidden only when frmMain is the owner.
        If Not Me.Owner Is Nothing Then
            If Me.Owner.Name = "frmMain" Then
                CType(Me.Owner, frmMain).LinkLabelpur.Visible = False
            End If
        End If

        MsgBox_fw("設定成功" & strNewLine2 & "若需重新開啟採購建議，請至【設定】【進貨】【功能使用】" & strNewLine2 & "將【採購建議】設為【使用】", MsgBoxStyle.OkOnly, "")
    End Sub
    Private Sub ComboBoxTYPE_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxTYPE.SelectionChangeCommitted
        ' ComboBoxCK appears only for type "A". The grid is rebuilt only when data has already
        ' been loaded into mydt.
        If ComboBoxTYPE.SelectedValue = "A" Then
            ComboBoxCK.Visible = True
        Else
            ComboBoxCK.Visible = False
        End If
        If mydt.Rows.Count > 0 Then
            ShowGrid(False)
        End If
    End Sub
    Private Sub LinkLabType_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabType.LinkClicked
        gItemTypeAll_Prnfrom(Me, ComboC04, TxtType, "", "I")
    End Sub
    Private Sub ComboC04_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboC04.SelectedIndexChanged
        gItemTypeAll_PrnfromClear(ComboC04, TxtType)
    End Sub
    Private Sub ComboBoxCK_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxCK.SelectionChangeCommitted
        ' Changing this option redraws the grid only when there is loaded data.
        If mydt.Rows.Count > 0 Then
            ShowGrid(False)
        End If
    End Sub

    Private Sub ButtonPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click
        ' Paging needs the full row set in mydt_Insert. When it is empty the click does nothing.
        If mydt_Insert.Rows.Count > 0 Then
            sub_FormLoadMose(True)
            Try
                ' On page 1, Err.Raise jumps to Catch, which restores the cursor state and shows
                ' the "first page" message.
                If myPage - 1 <= 0 Then
                    Err.Description = "這是第一頁資料!!!"
                    Err.Raise(1)
                End If
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                GroupBox3.Enabled = False
                DataGridView4.Visible = False

                ' The current page's edits are passed to mydtdTomydtInsert before mydt_d is
                ' replaced by the new page.
                mydtdTomydtInsert()

                myPage -= 1
                ' Page bounds are counted from 1 on KA01. For example, with myPageCount 50, going
                ' from page 3 to page 2 gives KA01 from 51 to 100.
                myPageL = (myPage - 1) * myPageCount + 1
                myPageR = myPage * myPageCount
                TL.Text = FunPage(myPage, Int(mydt_Insert.Rows.Count), myPageCount)
                mydt_Insert.DefaultView.RowFilter = " KA01>=" & myPageL & " AND KA01<=" & myPageR
                ' ToTable copies the filtered rows into a new mydt_d. The filter is then cleared,
                ' so mydt_Insert's default view shows every row again.
                mydt_d = mydt_Insert.DefaultView.ToTable
                mydt_Insert.DefaultView.RowFilter = ""
                Bold_index = -1
                DataGridView4.DataSource = mydt_d
                DataGridView4.Refresh()
                showGd()
                DataGridView4.Visible = True
                GroupBox1.Enabled = True
                GroupBox2.Enabled = True
                GroupBox3.Enabled = True
            Catch ex As Exception
                sub_FormLoadMose(False)
                MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
            End Try
        End If
    End Sub

    Private Sub ButtonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click
        '防止二次點擊按鈕
        If mydt_Insert.Rows.Count > 0 Then
            sub_FormLoadMose(True)
            Try
                ' VB's "/" divides as floating point, so Ceiling rounds up a partial page. For
                ' example, 120 rows at 50 per page gives 3 pages.
                Dim myPageC As Integer = Math.Ceiling(mydt_Insert.Rows.Count / myPageCount)

                ' Moving past the last page raises the "last page" message through the Catch
                ' block, and the current page stays as it is.
                If myPage + 1 > myPageC Then
                    Err.Description = "這是最後一頁資料!!!"
                    Err.Raise(1)
                End If
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                GroupBox3.Enabled = False

                DataGridView4.Visible = False


                ' The current page is passed to mydtdTomydtInsert before the page number moves
                ' forward.
                mydtdTomydtInsert()

                myPage += 1
                myPageL = (myPage - 1) * myPageCount + 1
                myPageR = myPage * myPageCount
                TL.Text = FunPage(myPage, Int(mydt_Insert.Rows.Count), myPageCount)
                ' Same slicing as Previous, but one page later. For example, going from page 1 to
                ' page 2 at 50 per page selects KA01 from 51 to 100.
                mydt_Insert.DefaultView.RowFilter = " KA01>=" & myPageL & " AND KA01<=" & myPageR
                mydt_d = mydt_Insert.DefaultView.ToTable
                mydt_Insert.DefaultView.RowFilter = ""
                Bold_index = -1
                DataGridView4.DataSource = mydt_d
                DataGridView4.Refresh()
                showGd()
                DataGridView4.Visible = True
                GroupBox1.Enabled = True
                GroupBox2.Enabled = True
                GroupBox3.Enabled = True
            Catch ex As Exception
                sub_FormLoadMose(False)
                MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
            End Try
        End If
    End Sub

End Class
