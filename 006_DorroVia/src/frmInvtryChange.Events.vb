Partial Public Class frmInvtryChange

    ' The browsing part of the stock adjustment (TBB006 head, TBB007 lines), in the shape of frmItemReceived2's.

    ''' <summary>Shows the current adjustment of the list (TBB006) and its lines (TBB007), read only.</summary>
    Private Sub subShowData()
        Dim cur As DataRowView = If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing)
        pub_ShowRecord(Me, cur)
        mydt2 = SqlTableP(AdoConn1, "select 'DL' as G1D,b.*,c.C01 as C01Name," & Ft_IIF_Isnull("x.C01", "''") & " as Unit from ((TBB007 b left join TBA011 c on b.C01=c.A01) left join TBA105 x on c.C07=x.A01)" &
            " where b.A01=? order by b.A03", If(cur Is Nothing, "", Trim(cur("A01") & "")))
        mydt2.Columns.Add("G1Image", GetType(Object))
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = mydt2
        LabEditEND.Text = If(cur Is Nothing, "", fun_User最後修改者資訊(AdoConn1, "TBB006", Trim(cur("A01") & ""), ""))
    End Sub

    ''' <summary>Fills the store and warehouse lists, applies the rights of screen 1030 and loads the adjustments of the default days (or PA01).</summary>
    Private Sub frmInvtryChange_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        If PubItemImageShow = True Then DataGridView1.RowTemplate.Height = PuImageHight
        Try
            EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            ComboLists_dt(ComboA02, pub_dt_TBA004)
            ComboA02.SelectedValue = "A"
            ComboLists(ComboC13, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboC13.SelectedValue = PuWarehouse
            CheckBox2.Tag = IIf(Pub_use_barcode, "A", "B")
            CheckBox2.Text = IIf(Pub_use_barcode, fw("商品條碼"), fw("商品代碼"))
            mycnStr = fun_FormSQL_formLoad(Me, PA01, "A", False, "", "", False, "")
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            If mydt1.Columns.Contains("A02") Then mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01"), mydt1.Columns("A02")}
            myRS.DataSource = mydt1 : myRS.MoveLast() : myRS.ResetBindings(False)
            myDataFlag = 0
            subShowData()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        End Try
        ToolTip2.SetToolTip(TxtIn, fw("使用條碼機刷條碼，或直接輸入商品代碼按ENTER尋找商品"))
    End Sub

    Private Sub frmInvtryChange_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt1.Dispose() : mydt2.Dispose()
    End Sub

    Private Sub frmInvtryChange_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If WindowState = FormWindowState.Minimized Then Exit Sub
        If PrevResizeX = 0 Then
            PrevResizeX = Size.Width : PrevResizeY = Size.Height
        ElseIf Math.Abs(PrevResizeX - Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
    End Sub

    Private Sub frmInvtryChange_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    Private Sub cmdFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MoveFirst() : subShowData() Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MovePrevious() : subShowData() Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then myRS.MoveNext() : subShowData() Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then myRS.MoveLast() : subShowData() Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>查詢 finds an adjustment through its lookup screen (frmInvtryChangeQuest) and shows it.</summary>
    Private Sub Cquest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cquest.Click
        Dim aField() As String = Nothing, aLen() As Double = Nothing, aWhere() As String = Nothing, aWhereE() As String = Nothing
        Try
            Dim strSQL As String = fun_FormSQL(Me, aField, aLen, aWhere, aWhereE, False, "", False)
            If Not frmInvtryChangeQuest.gHelp(LanguageText("1298", ""), strSQL, aField, aLen, aWhere, aWhereE, "A", ComboC13.SelectedValue & "") Then Exit Sub
            mydt1.Clear()
            mycnStr = fun_FormSQL_QuestToForm(Me.Name, aWhereE, False, "", "")
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1 : myRS.ResetBindings(False)
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {aWhere(1), aWhere(5)}))
            subShowData()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Opens the barcode screen on the adjustment's items.</summary>
    Private Sub Cbarcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbarcode.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim frm As New frmBarcode2 With {.Owner = Me}
        frm.TextBoxIN.Text = TxtA01.Text
        frm.ShowDialog()
    End Sub

    ''' <summary>Switches the scan box between item barcode (Tag A) and item code (Tag B).</summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Tag = "A" Then
            CheckBox2.Tag = "B" : CheckBox2.Text = fw("商品代碼")
        Else
            CheckBox2.Tag = "A" : CheckBox2.Text = fw("商品條碼")
        End If
    End Sub

    Private Sub TxtC01_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01.DoubleClick
        If Not TxtC01.ReadOnly Then TxtC01.Text = ShowHelp.SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    ''' <summary>A grid value that doesn't fit its column is dropped without the grid's own error box.</summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>Item pictures are read once, on the first scroll or binding of the lines.</summary>
    Private Sub DataGridView1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView1.Scroll
        If Not PubItemImageShow OrElse load_pic_x <> 0 Then Exit Sub
        grid_load_pic(DataGridView1, mydt2, ColImage, 0, "C01")
        load_pic_x += 1
    End Sub

    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        DataGridView1.Columns(ColImage).Visible = PubItemImageShow
        load_pic_x = 0
        DataGridView1_Scroll(DataGridView1, Nothing)
    End Sub

    ''' <summary>Picks the adjusting staff (TxtC09; Label3 shows the name): one click when puC9001 is "A", else a double click, as frmItemReceived picks its staff.</summary>
    Private Sub TxtC09_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC09.Click, TxtC09.DoubleClick
        If TxtC09.ReadOnly Then Exit Sub
        Dim isClick As Boolean = Not TypeOf e Is MouseEventArgs OrElse CType(e, MouseEventArgs).Clicks = 1
        If (puC9001 = "A") <> isClick Then Exit Sub
        Dim strGetValue As String = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC13, "", "")
        If strGetValue.Trim = "" Then Exit Sub
        Dim a() As String = Split(strGetValue, "|_|")
        TxtC09.Text = a(0)
        If a.Length > 1 Then Label3.Text = a(1)
    End Sub

    ''' <summary>Enter in the lines grid moves to the next visible cell of the row instead of the next row.</summary>
    Private Sub frmInvtryChange_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If ActiveControl Is DataGridView1 AndAlso e.KeyCode = Keys.Enter AndAlso DataGridView1.CurrentCell IsNot Nothing Then
            e.Handled = True
            Dim c As Integer = DataGridView1.CurrentCell.ColumnIndex + 1
            Do While c < DataGridView1.ColumnCount AndAlso Not DataGridView1.Columns(c).Visible
                c += 1
            Loop
            If c < DataGridView1.ColumnCount Then DataGridView1.CurrentCell = DataGridView1.CurrentRow.Cells(c)
        End If
    End Sub

    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If myDataFlag = 0 OrElse e.RowIndex < 0 Then Exit Sub
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = UnLockColor
    End Sub

    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If e.RowIndex < 0 Then Exit Sub
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Empty
    End Sub

    ''' <summary>A double click on a line's picture shows it large.</summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex < 0 OrElse e.ColumnIndex <> ColImage Then Exit Sub
        Dim f As String = Apppath & "\Image\Item" & Trim(DataGridView1.Rows(e.RowIndex).Cells(ColC01).Value & "")
        If My.Computer.FileSystem.FileExists(f) Then frmLoadImage.gHelp(f)
    End Sub

    ''' <summary>Double-clicking a column header switches the grid between its normal and its enlarged size.</summary>
    Private Sub DataGridView1_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseDoubleClick
        DataGridView1.BringToFront()
        If DataGridView1.Location.Y = 55 Then
            reGVitem(DataGridView1, TxtIn.Location.Y + 45, Size.Width - 15, Size.Height - (TxtIn.Location.Y + 45 + 35), PuImageHight, ColImage, False)
        Else
            reGVitem(DataGridView1, 55, Size.Width - 15, Size.Height - 85, PuBigImageHight, ColImage, True)
        End If
    End Sub

End Class
