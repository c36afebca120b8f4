Partial Public Class frmCostFeedback6

    ''' <summary>Deletes the current promotion with all its detail tables, then shows the list again.</summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If myRS.Count <= 0 Then Exit Sub
            If MsgBox_fw(MBastIn.LanguageText("1219", "") & " " & myRS.Current("A01"), MsgBoxStyle.OkCancel, "") <> 1 Then Exit Sub
            Try
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
                For Each t As String In {"TBA160", "TBA161", "TBA162", "TBA163", "TBA164", "TBA165"}
                    SqlExecP(AdoConn1, "delete from " & t & " where A01=?", (myRS.Current("A01") & "").Trim)
                Next
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Raise(1)
            End Try
            mydt1.Clear()
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.MoveLast()
            myRS.ResetBindings(False)
            myDataFlag = 0
            subShowData(True)
            Locks()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub Cquest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cquest.Click
        Dim colSort_Ans() As String = Nothing
        Dim colSort_Code() As String = Nothing
        Dim where_order_String As String = ""
        Dim myfrm As New frmCostFeedbackQuest5
        If myfrm.gHelp(MBastIn.LanguageText("1298", ""), my商品_分類, colSort_Ans, colSort_Code, "A", where_order_String) Then
            mydt1.Clear()
            mycnStr = " Select a.* " & Fun_App10.Pub_SetWhereStr_from(where_order_String) & Fun_App10.Pub_SetWhereStr_where(where_order_String) & Fun_App10.Pub_SetWhereStr_order(where_order_String)
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            If colSort_Ans IsNot Nothing Then myRS.Position = myRS.Find("A01", colSort_Ans(0))
            subShowData(True)
        End If
    End Sub

    ''' <summary>
    ''' The promotion's name, while it is new and not typed by hand (leC01Auto): the first item, the
    ''' first tier's basis, kind and value, then the days, stores and customer types it is limited to.
    ''' </summary>
    Private Sub pri_nameadd()
        If myDataFlag <> 1 OrElse Not leC01Auto Then Exit Sub
        Dim s As String = ""
        Dim r1 As DataRow = mydt2.AsEnumerable().FirstOrDefault(Function(r) Trim(r("G1類別名稱") & "") <> "")
        If r1 IsNot Nothing Then s &= Trim(r1("G1類別名稱") & "") & "," & Trim(r1("G1項目名稱") & "") & ","
        Dim r2 As DataRow = mydt6.AsEnumerable().FirstOrDefault(Function(r) Trim(r("G2數量") & "") <> "")
        If r2 IsNot Nothing Then
            Dim kind As String = Choose(Array.IndexOf({"A", "B", "C"}, Trim(r2("G2折扣類型") & "")) + 2, "", fw("特價"), fw("折價"), fw("折數"))
            If kind <> "" Then s &= Choose(Array.IndexOf({"A", "C"}, Trim(r2("G2折扣依據") & "")) + 2, "", fw("單價"), fw("總價")) & "," & kind & "," & FormatRound(r2("G2金額折數")) & ","
        End If
        Dim lim As String = ""
        For Each g In {New With {.dt = mydt5, .c = "G5指定日期"}, New With {.dt = mydt3, .c = "G3據點名稱"}, New With {.dt = mydt4, .c = "G4顧客身份名稱"}}
            For Each r As DataRow In g.dt.Rows
                If Trim(r(g.c) & "") <> "" Then lim &= Trim(r(g.c) & "") & ","
            Next
        Next
        If lim <> "" Then s &= fw("限定：") & lim
        If s <> "" Then s = s.Substring(0, s.Length - 1)
        TxtC01.Text = Strings.Left(s, 250)
    End Sub

    ''' <summary>Double-clicking the item name picks items or categories into the first grid, one of each combination.</summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.ColumnIndex <> Col項目名稱 Then Exit Sub
        Dim nowDT As New DataTable
        Dim myfrm As New frmCostFeedbackItem4 With {.Owner = Me}
        If myfrm.gHelp(nowDT, TxtA01.Text.Trim, myDataFlag, "", "I") Then
            For Each r As DataRow In nowDT.Rows
                Dim n As DataRow = mydt2.NewRow
                n("G1D") = "DL" : n("G1類別代號") = r("代碼").ToString.Substring(0, 1) : n("G1類別名稱") = r("類型").ToString
                n("G1項目代號") = r("項目代碼").ToString : n("G1項目名稱") = r("項目名稱").ToString : n("G1組合數量") = 1 : n("G1紅藍標") = ""
                mydt2.Rows.InsertAt(n, 0)
            Next
            pri_nameadd()
        End If
    End Sub

    ''' <summary>The pickable column of each grid is shown in the pick colour, a typed one is opened for editing.</summary>
    Private Sub DataGridView_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter,
            DataGridView2.CellEnter, DataGridView3.CellEnter, DataGridView4.CellEnter, DataGridView5.CellEnter
        If myDataFlag = 0 Then Exit Sub
        Dim g As DataGridView = CType(sender, DataGridView)
        Dim pick() As Integer = If(g Is DataGridView1, {Col項目名稱}, If(g Is DataGridView2, {Co2贈品一, Co2贈品二, Co2贈品三}, If(g Is DataGridView5, {Co5指定日期}, {2})))
        Dim typed() As Integer = If(g Is DataGridView1, {Col組合數量}, If(g Is DataGridView2, {Co2數量, Co2金額折數, Co2數量1, Co2數量2, Co2數量3, Co2紅標數, Co2藍標數}, New Integer() {}))
        If Array.IndexOf(pick, e.ColumnIndex) >= 0 Then
            g.DefaultCellStyle.SelectionBackColor = SelectColor
        ElseIf Array.IndexOf(typed, e.ColumnIndex) >= 0 Then
            g.DefaultCellStyle.SelectionBackColor = UnLockColor
            g(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
            g.BeginEdit(True)
        Else
            g.DefaultCellStyle.SelectionBackColor = Color.White
        End If
    End Sub

    Private Sub DataGridView_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave,
            DataGridView2.CellLeave, DataGridView3.CellLeave, DataGridView4.CellLeave, DataGridView5.CellLeave
        If myDataFlag = 0 Then Exit Sub
        Dim g As DataGridView = CType(sender, DataGridView)
        g.DefaultCellStyle.SelectionBackColor = Color.White
        g(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
    End Sub

    Private Sub DataGridView_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated,
            DataGridView2.CellValidated, DataGridView3.CellValidated, DataGridView4.CellValidated, DataGridView5.CellValidated
        CType(sender, DataGridView).Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    ''' <summary>Bad cell values are refused by CellValidating; the grid's own error dialog is kept away.</summary>
    Private Sub DataGridView_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError,
            DataGridView2.DataError, DataGridView3.DataError, DataGridView4.DataError, DataGridView5.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>Quantities, amounts and label counts must be numbers.</summary>
    Private Sub DataGridView_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating,
            DataGridView2.CellValidating
        If myDataFlag = 0 OrElse e.FormattedValue.ToString.Length = 0 Then Exit Sub
        Dim g As DataGridView = CType(sender, DataGridView)
        Dim nums() As Integer = If(g Is DataGridView1, {Col組合數量}, {Co2數量, Co2金額折數, Co2數量1, Co2數量2, Co2數量3, Co2紅標數, Co2藍標數})
        If Array.IndexOf(nums, e.ColumnIndex) >= 0 AndAlso Not Fun_App.IsNumeric_X(e.FormattedValue.ToString) Then
            Dim msg As String = If(e.ColumnIndex = Co2金額折數 AndAlso g Is DataGridView2, "錯誤!!金額折數，請輸入數值，勿輸入全形字體。", "錯誤!!數量，請輸入數值，勿輸入全形字體。")
            g.Rows(e.RowIndex).ErrorText = msg
            e.Cancel = True
            g.CancelEdit()
            MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    Private Sub DataGridView_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged,
            DataGridView2.CellValueChanged
        If myDataFlag = 0 Then Exit Sub
        pri_nameadd()
    End Sub

    ''' <summary>Double-clicking a gift name picks the gift item of that tier.</summary>
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex <> Co2贈品一 AndAlso e.ColumnIndex <> Co2贈品二 AndAlso e.ColumnIndex <> Co2贈品三 Then Exit Sub
        Dim ItemCode() As String = Nothing
        Dim strColSort() As String = Nothing
        Dim nowisQuery As Boolean = False
        itemqryhead(ItemCode, strColSort, nowisQuery, New DataTable, Me, "", "", False)
        With DataGridView2.Rows(e.RowIndex)
            .Cells(e.ColumnIndex - 1).Value = If(nowisQuery, ItemCode(1), "")
            .Cells(e.ColumnIndex).Value = If(nowisQuery, ItemCode(2), "")
        End With
    End Sub

    ''' <summary>Double-clicking picks a store (grid 3), a customer type (grid 4) or a date (grid 5) into its limit list.</summary>
    Private Sub DataGridView345_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellDoubleClick,
            DataGridView4.CellDoubleClick, DataGridView5.CellDoubleClick
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        Dim n As DataRow
        If sender Is DataGridView5 Then
            If e.ColumnIndex <> Co5指定日期 Then Exit Sub
            Dim d As String = ShowHelp.SelectDate("", "", False, False, False)
            If d = "" Then Exit Sub
            n = mydt5.NewRow : n("G5D") = "DL" : n("G5指定日期") = d
            mydt5.Rows.InsertAt(n, 0)
        Else
            If e.ColumnIndex <> 2 Then Exit Sub
            Dim is3 As Boolean = sender Is DataGridView3
            Dim ColSort As String = "", st As String = "", ed As String = ""
            Dim got As String = ShowHelp.GetHelp(If(is3, "TBA106", "TBA011PrTy"), "COL2", "", ColSort, st, ed, True, Nothing, "", "")
            If got = "" Then Exit Sub
            Dim dt As DataTable = If(is3, mydt3, mydt4)
            Dim p As String = If(is3, "G3", "G4")
            n = dt.NewRow : n(p & "D") = "DL"
            n(If(is3, "G3據點代號", "G4顧客身份代號")) = got.Split("|")(0)
            n(If(is3, "G3據點名稱", "G4顧客身份名稱")) = got.Split("|")(2)
            dt.Rows.InsertAt(n, 0)
        End If
        pri_nameadd()
    End Sub

    ''' <summary>The DL column takes a line off its grid after confirmation; the last line of a grid is only blanked.</summary>
    Private Sub DataGridView_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick,
            DataGridView2.CellContentClick, DataGridView3.CellContentClick, DataGridView4.CellContentClick, DataGridView5.CellContentClick
        Dim g As DataGridView = CType(sender, DataGridView)
        If myDataFlag = 0 OrElse e.ColumnIndex <> 0 OrElse g.RowCount <= 0 OrElse g.CurrentRow Is Nothing Then Exit Sub
        Dim dt As DataTable = CType(g.DataSource, DataTable)
        Dim i As Integer = g.CurrentRow.Index
        Dim codeCol As Integer = If(g Is DataGridView1, Col項目代號, 1)
        Dim nameCol As Integer = If(g Is DataGridView1, Col項目名稱, If(g Is DataGridView5 OrElse g Is DataGridView2, 1, 2))
        If g IsNot DataGridView2 AndAlso dt.Rows.Count = 1 AndAlso dt.Rows(i)(codeCol).ToString.Trim = "" Then Exit Sub
        If MsgBox_fw(MBastIn.LanguageText("1219", "") & strNewLine & dt.Rows(i)(nameCol) & If(nameCol = codeCol, "", "，[" & dt.Rows(i)(codeCol).ToString.Trim & "]"), MsgBoxStyle.OkCancel, "") = 1 Then
            If dt.Rows.Count = 1 AndAlso g IsNot DataGridView2 Then
                For c As Integer = 1 To If(g Is DataGridView1, Col項目名稱, nameCol)
                    dt.Rows(i)(c) = ""
                Next
            Else
                dt.Rows.RemoveAt(i)
            End If
        End If
        pri_nameadd()
    End Sub

    Private Sub TxtC01_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC01.KeyUp
        leC01Auto = False
    End Sub

    Private Sub TxtC02_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC02.DoubleClick
        If TxtC02.ReadOnly Then Exit Sub
        TxtC02.Text = ShowHelp.SelectDate(TxtC02.Text, "", True, False, False)
    End Sub

    Private Sub TxtC03_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC03.DoubleClick
        If TxtC03.ReadOnly Then Exit Sub
        TxtC03.Text = ShowHelp.SelectDate(TxtC03.Text, "", True, False, False)
    End Sub

    Private Sub cmdInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInput.Click
        Dim f As New frmItemInput6
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub cmdOutput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOutput.Click
        Dim f As New frmCostFeedback5DataOut With {.Owner = Me}
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(If(PuC957 = "B", "4-09", "4-08"), "4", "")
    End Sub

    Private Sub frmCostFeedback6_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, False, myFromID)
    End Sub

End Class
