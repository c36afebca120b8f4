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

End Class
