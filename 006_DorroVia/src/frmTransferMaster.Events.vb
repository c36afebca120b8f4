Partial Public Class frmTransferMaster

    ''' <summary>The navigation buttons, as in the other documents (message 1221/1220 at either end).</summary>
    Private Sub cmdFirst_Click(sender As Object, e As EventArgs) Handles cmdFirst.Click, cmdPrevious.Click, cmdNext.Click, cmdLast.Click
        If myRS.Count <= 0 Then Exit Sub
        Dim back As Boolean = sender Is cmdFirst Or sender Is cmdPrevious
        If back AndAlso myRS.Position = 0 Then MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "") : Exit Sub
        If Not back AndAlso myRS.Position >= myRS.Count - 1 Then MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "") : Exit Sub
        If sender Is cmdFirst Then
            myRS.MoveFirst()
        ElseIf sender Is cmdPrevious Then
            myRS.MovePrevious()
        ElseIf sender Is cmdNext Then
            myRS.MoveNext()
        Else
            myRS.MoveLast()
        End If
        subShowData(True)
    End Sub

    ''' <summary>
    ''' 調出查詢 / 調入查詢: picks transfers by the out location (C02) or the in location (C03, flag B)
    ''' in frmTransferMasterQuest and lists them, showing the picked one.
    ''' </summary>
    Private Sub Cquest_Click(sender As Object, e As EventArgs) Handles Cquest.Click, Cquest1.Click
        Dim flag As String = IIf(sender Is Cquest1, "B", "")
        Dim cols() As String = Nothing, lens() As Double = Nothing, aRet() As String = Nothing, aSel() As String = Nothing
        Try
            Dim sql As String = fun_FormSQL(Me, cols, lens, aRet, aSel, False, flag, False)
            Dim q As New frmTransferMasterQuest
            If Not q.gHelp(MBastIn.LanguageText("1298", ""), sql, cols, lens, aRet, aSel, "", IIf(flag = "B", ComboC03.SelectedValue, ComboC02.SelectedValue) & "", IIf(flag = "B", "B", "A")) Then Exit Sub
            sub_FormLoadMose(True)
            mycnStr = fun_FormSQL_QuestToForm(Me.Name, aSel, False, flag, "")
            mydt1 = SqlTableP(AdoConn1, mycnStr)
            mydt1.PrimaryKey = {mydt1.Columns("A01")}
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            myRS.Position = Math.Max(0, mydt1.Rows.IndexOf(mydt1.Rows.Find(aRet(1))))
            subShowData(True)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            sub_FormLoadMose(False)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the shown transfer once both locations are open for its date: its stock movement is
    ''' taken back (as cmdUpdate does before rewriting the lines), then its lines and header go, in
    ''' one transaction; the list is read again.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        If myRS.Count <= 0 Then Exit Sub
        Dim msg As String = ""
        Try
            For Each wh As ComboBox In {ComboC02, ComboC03}
                If Not CheckCloseDate(wh.SelectedValue & "", TxtC01.Text, msg, "") Then Err.Description = msg : Err.Raise(1)
            Next
            If MsgBox_fw(MBastIn.LanguageText("1219", "") & " " & TxtA01.Text, MsgBoxStyle.OkCancel, PuMsgHand) <> vbOK Then Exit Sub
            Try
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
                If Not fun_whstock(AdoConn1, "TBB108", "TBB108", True, 1, TxtA01.Text, "", msg) Then Err.Description = msg : Err.Raise(1)
                If Not fun_whstock_GS(AdoConn1, "TBB108GS", "TBB108GS", TxtC01.Text, 1, TxtA01.Text, msg) Then Err.Description = msg : Err.Raise(1)
                For Each t As String In {"TBB108GS", "TBB108", "TBB107"}
                    SqlExecP(AdoConn1, "Delete From " & t & " Where A01=?", TxtA01.Text.Trim)
                Next
                If PuC41 = "Y" Then
                    Dim myLogDt As DataTable = Nothing
                    funLog(pufunLog_調撥單, TxtA01.Text.Trim, 0, 0, fw("D|調出:") & ComboC02.Text & fw(" 調入:") & ComboC03.Text & fw(" 人員:") & Label3.Text, ComboC02.SelectedValue, "", "", "", myLogDt, "")
                End If
                Pub_Free_Sellp(AdoConn1)
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            End Try
            mydt1.Clear()
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.MoveLast()
            myRS.ResetBindings(False)
            subShowData(True)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>The scan box reads item barcodes (Tag A) or item codes (Tag B), as frmPurchase0.</summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Tag = "A" Then
            CheckBox2.Tag = "B" : CheckBox2.Text = fw("商品代碼")
        Else
            CheckBox2.Tag = "A" : CheckBox2.Text = fw("商品條碼")
        End If
    End Sub

    ''' <summary>Enter adds the scanned item (with its batch and expiry) as a line, while the transfer is typed in.</summary>
    Private Sub TxtIn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtIn.KeyPress
        If e.KeyChar <> Chr(13) OrElse TxtIn.Text.Trim = "" OrElse myDataFlag = 0 Then Exit Sub
        Dim dt As DataTable = Nothing, msg As String = ""
        Try
            If Not fun_TSQL_ItemBaCode(CheckBox2.Tag, CheckBox2.Text, Me.Name, TxtIn.Text, dt, msg) Then Err.Description = msg : Err.Raise(1)
            SaleCodeAdd({dt.Rows(0)("A01") & ""}, Nothing, True, 1, dt.Rows(0)("批號") & "", dt.Rows(0)("有效日") & "", dt.Rows(0)("GS") & "")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            TxtIn.Text = ""
        End Try
    End Sub

    ''' <summary>While typing in: 刪 (G1D) drops the line, the item button (C01) picks the line's item.</summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count OrElse myDataFlag = 0 Then Exit Sub
        Select Case DataGridView1.Columns(e.ColumnIndex).Name
            Case "G1D"
                If MsgBox_fw(LanguageText("1219", "") & strNewLine & mydt2.Rows(e.RowIndex)("C01Name") & "", MsgBoxStyle.OkCancel, "") = MsgBoxResult.Ok Then mydt2.Rows.RemoveAt(e.RowIndex)
            Case "C01"
                Dim aRet() As String = Nothing, aSel() As String = Nothing, lRet As Boolean, tb As DataTable = Nothing
                itemqryhead(aRet, aSel, lRet, tb, Me, mydt2.Rows(e.RowIndex)("C01") & "")
                If Not lRet OrElse aRet(1) & "" = "" Then Exit Sub
                If mydt2.Rows(e.RowIndex)("C01") & "" <> "" Then mydt2.Rows.RemoveAt(e.RowIndex)
                SaleCodeAdd({aRet(1)})
        End Select
    End Sub

    ''' <summary>The quantity (C02) takes numbers only, as in the other documents.</summary>
    Private Sub DataGridView1_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        If myDataFlag = 0 OrElse DataGridView1.Columns(e.ColumnIndex).Name <> "C02" OrElse e.FormattedValue.ToString = "" Then Exit Sub
        If Fun_App.IsNumeric_X(e.FormattedValue.ToString) Then Exit Sub
        Dim MyStr As String = fw("錯誤!!數量，請輸入數值，勿輸入全形字體。")
        DataGridView1.Rows(e.RowIndex).ErrorText = MyStr
        e.Cancel = True
        DataGridView1.CancelEdit()
        MsgBox_fw(MyStr, MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdHelp_Click(sender As Object, e As EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ''' <summary>The transfer date is picked from the calendar while the document is being typed in.</summary>
    Private Sub TxtC01_DoubleClick(sender As Object, e As EventArgs) Handles TxtC01.DoubleClick
        If TxtC01.ReadOnly Then Exit Sub
        TxtC01.Text = ShowHelp.SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>設定: the print defaults (TBA001M C789 out, C790 in) used when the clerk is locked to a warehouse.</summary>
    Private Sub cmdsetup_Click(sender As Object, e As EventArgs) Handles cmdsetup.Click
        For Each c As ComboBox In {ComboC789, ComboC790}
            If c.Items.Count = 0 Then ComboListsNotDB(c, {"A", "B"}, {fw("列印"), fw("不列印")})
        Next
        ComboC789.SelectedValue = PuC789 : ComboC790.SelectedValue = PuC790
        panOut1.Visible = True
        panOut1.BringToFront()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        panOut1.Visible = False
    End Sub

    Private Sub ComboC789_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC789.SelectionChangeCommitted, ComboC790.SelectionChangeCommitted
        Dim c789 As String = ComboC789.SelectedValue & "", c790 As String = ComboC790.SelectedValue & ""
        SqlExecP(AdoConn1, "update TBA001M set C789=?,C790=?", c789, c790)
        PuC789 = c789 : PuC790 = c790
    End Sub

    Dim load_pic_x As Integer = 0

    ''' <summary>條碼: the barcode labels of the shown transfer's items, as frmPurchase0.</summary>
    Private Sub Cbarcode_Click(sender As Object, e As EventArgs) Handles Cbarcode.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim f As New frmBarcode2 With {.Owner = Me}
        f.TextBoxIN.Text = TxtA01.Text
        f.ShowDialog()
    End Sub

    ''' <summary>查詢 (btnR) shows the line item's stock in the out location; a click on the 刪 header tells how to add many items.</summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex < 0 Then
            If e.ColumnIndex = 0 Then MsgBox_fw("商品名稱任意列點擊2下，即可新增多筆商品。", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        If e.RowIndex >= mydt2.Rows.Count OrElse DataGridView1.Columns(e.ColumnIndex).Name <> "btnR" Then Exit Sub
        Dim item As String = mydt2.Rows(e.RowIndex)("C01") & ""
        If item.Trim = "" Then Exit Sub
        Dim f As New prnItemList With {.Owner = Me}
        f.gHelp(item.Trim, ComboC02.SelectedValue & "", "0")
    End Sub

    ''' <summary>While typing in, a double click on an item name picks several items at once.</summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse DataGridView1.Columns(e.ColumnIndex).Name <> "C01Name" Then Exit Sub
        Dim aItems() As String = Nothing, outCode As String = ""
        If frmItemSelectAll.gHelp(aItems, "1", "2", ComboC02.SelectedValue, outCode, ComboC02.SelectedValue, False, "", Me, Nothing, False, "", False) Then SaleCodeAdd(aItems)
    End Sub

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = UnLockColor
    End Sub

    Private Sub DataGridView1_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If e.RowIndex < 0 Then Exit Sub
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Empty
    End Sub

    ''' <summary>The header sums follow the typed quantities (column 6).</summary>
    Private Sub DataGridView1_CellValidated(sender As Object, e As EventArgs) Handles DataGridView1.CellValidated, DataGridView1.DataBindingComplete
        If DataGridView1.RowCount = 0 Then Exit Sub
        getGVHeadSum(DataGridView1, mydt2, True, 2, 3, 6, False, Nothing, False)
        If TypeOf e Is DataGridViewBindingCompleteEventArgs Then reGVHight(DataGridView1, PuBigImageHight, 55, 3)
    End Sub

    ''' <summary>A blank or typed-over quantity becomes 0, so DtillUpdate sees a number.</summary>
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count OrElse e.ColumnIndex <> 6 Then Exit Sub
        If Not IsNumeric(mydt2.Rows(e.RowIndex)(6)) Then mydt2.Rows(e.RowIndex)(6) = 0
    End Sub

    ''' <summary>A double click on a header enlarges the grid or puts it back under the scan box.</summary>
    Private Sub DataGridView1_ColumnHeaderMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseDoubleClick
        DataGridView1.BringToFront()
        If DataGridView1.Location.Y = 55 Then
            reGVitem(DataGridView1, TxtIn.Location.Y + 45, Size.Width - 15, Size.Height - (TxtIn.Location.Y + 45 + 35), PuImageHight, 1, False)
        Else
            reGVitem(DataGridView1, 55, Size.Width - 15, Size.Height - 85, PuBigImageHight, 1, True)
        End If
    End Sub

    ''' <summary>Item pictures load on the first scroll.</summary>
    Private Sub DataGridView1_Scroll(sender As Object, e As ScrollEventArgs) Handles DataGridView1.Scroll
        If Not PubItemImageShow Then Exit Sub
        DataGridView1.Columns(1).Width = If(DataGridView1.Location.Y = 55, PuBigImageHight, 60)
        If load_pic_x <> 0 Then Exit Sub
        lblimg.Visible = True : lblimg.Refresh()
        grid_load_pic(DataGridView1, mydt2, 1, 0, "C01")
        lblimg.Visible = False : lblimg.Refresh()
        load_pic_x += 1
    End Sub

    ''' <summary>The transfer clerk (調撥人員) is picked from the staff list while typing in.</summary>
    Private Sub TxtC04_DoubleClick(sender As Object, e As EventArgs) Handles TxtC04.Click, TxtC04.DoubleClick
        If TxtC04.ReadOnly Then Exit Sub
        Dim s As String = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC02, "", "")
        If s.Trim = "" Then Exit Sub
        Dim a() As String = Split(s, "|_|")
        TxtC04.Text = a(0) : Label3.Text = a(1)
    End Sub

    ''' <summary>
    ''' 匯入: items from an Excel sheet (item code in column A, quantity in column F) become lines of
    ''' a new transfer; rows whose code is no item are skipped by SaleCodeAdd_TraMas.
    ''' </summary>
    Private Sub cmdInput_Click(sender As Object, e As EventArgs) Handles cmdInput.Click
        Dim dt As DataTable = TransferSheet(Me)
        If dt Is Nothing Then Exit Sub
        If myDataFlag = 0 Then cmdAdd_Click(cmdAdd, EventArgs.Empty)
        If myDataFlag <> 0 Then SaleCodeAdd_TraMas(dt)
    End Sub

    ''' <summary>Asks for an Excel file and reads its first sheet's columns A to F into a table, until column A is blank.</summary>
    Friend Shared Function TransferSheet(ByVal owner As Form) As DataTable
        Dim ofd As New OpenFileDialog With {.Filter = "Excel Files(*.xls;*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"}
        If ofd.ShowDialog(owner) <> DialogResult.OK Then Return Nothing
        Return ReadTransferSheet(ofd.FileName)
    End Function

    Friend Shared Function ReadTransferSheet(ByVal file As String) As DataTable
        Dim X1 As Object = Nothing, msg As String = ""
        Dim dt As New DataTable
        For Each c As String In {"A", "B", "C", "D", "E", "F"}
            dt.Columns.Add(c, GetType(String))
        Next
        Try
            If Not PubOpenExcel(X1, file, False, msg) Then Throw New Exception(msg)
            Dim ws As Object = X1.Worksheets(1)
            Dim y As Integer = 1
            Do While Trim(CStr(ws.Range("A" & y).Value & "")) <> ""
                Dim r As DataRow = dt.NewRow
                For Each c As String In {"A", "B", "C", "D", "E", "F"}
                    r(c) = Trim(CStr(ws.Range(c & y).Value & ""))
                Next
                dt.Rows.Add(r)
                y += 1
            Loop
        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
            dt = Nothing
        Finally
            If X1 IsNot Nothing Then X1.Workbooks.Close() : X1.Quit()
        End Try
        Return dt
    End Function

    ''' <summary>列印: the transfer on its print format (TBB107), as the other documents print.</summary>
    Private Sub cmdPrn_Click(sender As Object, e As EventArgs) Handles cmdPrn.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        PrintTransfer("TBB107", TxtA01.Text.Trim, Me)
    End Sub

    ''' <summary>Prints document no of table tb on its saved format (Npoi, or the Excel formats 2/3); then offers the format settings when asked.</summary>
    Friend Shared Sub PrintTransfer(ByVal tb As String, ByVal no As String, ByVal owner As Form)
        Dim f1 As String = "", f2 As String = "", showSet As Boolean = False, msg As String = "", fmt3 As Boolean = False
        sub_FormLoadMose(True)
        Try
            Dim ok As Boolean
            If pub_套印跑法(tb, fmt3) Then
                ok = fun_Exceldefprn2_Npoi(tb, no, True, f1, f2, showSet, msg)
            ElseIf fmt3 Then
                ok = fun_Exceldefprn3(tb, no, True, f1, f2, showSet, msg)
            Else
                ok = fun_Exceldefprn2(tb, no, True, f1, f2, showSet, msg)
            End If
            If Not ok Then Err.Description = msg : Err.Raise(1)
        Catch ex As Exception
            ShowMsg(owner, ex, Err, "", False)
        Finally
            sub_FormLoadMose(False)
        End Try
        If showSet Then
            Dim f As New afrmTExcel
            f.gHelp(tb)
            f.Dispose()
        End If
    End Sub

    ''' <summary>調撥統計: the item movement report, which counts the transfers out and in (調撥).</summary>
    Private Sub cmdPrn1_Click(sender As Object, e As EventArgs) Handles cmdPrn1.Click
        Dim f As New prnItemSaleMoth With {.Owner = Me}
        f.Show()
        f.CheckBox8.Checked = True
    End Sub

    ''' <summary>備註: the transfer's note (TxtC05, TBB107 C05), changed in the message screen outside of editing, as the receipts' note link; saved at once.</summary>
    Private Sub LKC03_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC03.LinkClicked
        If myDataFlag = 1 OrElse myDataFlag = 2 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        frmMessage.EditDocumentNote(Me, TxtC05, myRS, "TBB107", "C05", TxtA01.Text)
    End Sub

    ''' <summary>標籤: labels of the lines' items, as many as each line's quantity, with the shelf places of the receiving site (調入據點), as frmInvtryChange's.</summary>
    Private Sub CprnLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CprnLabel.Click
        pri_datatable_item_itemname_qty(mydt2, "C01", "C01Name", "C02", ComboC03.SelectedValue & "")
    End Sub

    ''' <summary>The transfer request (TBB109) that 申請轉入 took into the new transfer; saving the transfer records it (C06, kind PuTBB107申請單) and marks it 已轉調撥單.</summary>
    Private priAliNo As String = ""
    Private Sub priAliNo_Clear(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click, cmdCancel.Click
        priAliNo = ""
    End Sub

    ''' <summary>
    ''' 申請轉入 (調撥申請單同意轉調撥單): a transfer request picked in frmTransferRequisition and not yet transferred (C07 "1")
    ''' becomes a new transfer with its sites, staff, note and lines (TBB110 item and quantity), to be checked and saved.
    ''' </summary>
    Private Sub cmdaliInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdaliInput.Click
        If myDataFlag <> 0 OrElse Not cmdAdd.Enabled Then Exit Sub
        Dim no As Object = ""
        Using f As New frmTransferRequisition With {.Owner = Me}
            If Not f.gHelp(no) Then Exit Sub
        End Using
        Dim h As DataTable = SqlTableP(AdoConn1, "select * from TBB109 where A01=?", Trim(no & ""))
        If h.Rows.Count = 0 Then Exit Sub
        If Trim(h.Rows(0)("C07") & "") = "1" Then MsgBox_fw(fw("此調撥申請單已轉調撥單，無法異動!!"), MsgBoxStyle.OkOnly, "") : Exit Sub
        cmdAdd_Click(cmdAdd, EventArgs.Empty)
        If myDataFlag <> 1 Then Exit Sub
        ComboC02.SelectedValue = Trim(h.Rows(0)("C02") & "") : ComboC03.SelectedValue = Trim(h.Rows(0)("C03") & "")
        TxtC04.Text = Trim(h.Rows(0)("C04") & "") : TxtC05.Text = h.Rows(0)("C05") & ""
        Label3.Text = SqlValueP(AdoConn1, "select C02 from TBA007 where A01=?", TxtC04.Text)
        SaleCodeAdd_TraMas(SqlTableP(AdoConn1, "select C01 as A,C02 as F from TBB110 where A01=? order by A02", Trim(no & "")))
        priAliNo = Trim(no & "")
    End Sub

End Class
