Partial Public Class frmOtherDS1

    Private Sub frmOtherDS1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt1.Dispose() : mydt2.Dispose()
    End Sub

    Private Sub frmOtherDS1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID)
    End Sub

    ''' <summary>Enter in the lines grid moves to the next visible cell of the row instead of the next row.</summary>
    Private Sub frmOtherDS1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If ActiveControl Is DataGridView1 AndAlso e.KeyCode = Keys.Enter AndAlso DataGridView1.CurrentCell IsNot Nothing Then
            e.Handled = True
            Dim c As Integer = DataGridView1.CurrentCell.ColumnIndex + 1
            Do While c < DataGridView1.ColumnCount AndAlso Not DataGridView1.Columns(c).Visible
                c += 1
            Loop
            If c < DataGridView1.ColumnCount Then DataGridView1.CurrentCell = DataGridView1.CurrentRow.Cells(c)
        End If
    End Sub

    ''' <summary>Rescales the screen's controls when its width changes and keeps the lines grid to the form's width.</summary>
    Private Sub frmOtherDS1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If WindowState = FormWindowState.Minimized Then Exit Sub
        If PrevResizeX = 0 Then
            PrevResizeX = Size.Width : PrevResizeY = Size.Height
        ElseIf Math.Abs(PrevResizeX - Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
        DataGridView1.Width = ClientSize.Width - DataGridView1.Left * 2
        DataGridView1.Height = Math.Max(ClientSize.Height - DataGridView1.Top - 5, 50)
    End Sub

    ''' <summary>
    ''' The other-income slips (TBB171) of the last two months at the warehouse, or the one asked for (gHelp), the last one shown with its
    ''' lines (TBB172, the account names from TBA140).
    ''' </summary>
    Private Sub frmOtherDS1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        Try
            ComboLists(ComboC04, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboC04.SelectedValue = PuWarehouse
            EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            cmdAdd.Enabled = pub_add1 : cmdEdit.Enabled = pub_edit1 : cmdDelete.Enabled = pub_del1 : cmdPrn.Enabled = pub_qry1
            ' Opened to look at one slip (gHelp with bolEdit False): nothing is added, changed or deleted.
            If Not PribolEdit Then cmdAdd.Enabled = False : cmdEdit.Enabled = False : cmdDelete.Enabled = False
            mycnStr = fun_FormSQL_formLoad(Me, PriByReceivedID, "", False, "", "", False, "")
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            If mydt1.Columns.Contains("A01") Then mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01")}
            myRS.DataSource = mydt1 : myRS.MoveLast()
            DataGridView1.AutoGenerateColumns = False
            DataGridView1.DataSource = mydt2
            myDataFlag = 0
            subShowData()
            pub_OtherSlipMode(Me, myDataFlag)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ' The record cycle of the slip (its head, lines and voucher) through the routines the two slip screens share (Fun_OtherSlip).
    Private Const IsIncome As Boolean = True

    ''' <summary>Shows the current slip of the list with its lines, voucher and payment state.</summary>
    Private Sub subShowData()
        pub_OtherSlipShow(Me, IsIncome, myRS, mydt2, myDataFlag)
        TxtC08.Text = FormatRound(If(myDataFlag = 0, CDBL_X(TxtC08.Text), pub_OtherSlipTotal(mydt2)))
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

    ''' <summary>A new slip: today, the login site, an empty line, the fields open.</summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        myDataFlag = 1
        pub_OtherSlipNew(Me, mydt2)
        TxtC08.Text = FormatRound(0)
        pub_OtherSlipMode(Me, myDataFlag)
        TxtC02.Focus()
    End Sub

    ''' <summary>Editing is refused once something of the slip is paid or its site's period is closed.</summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim msg As String = ""
        Try
            If pub_OtherSlipPaid(IsIncome, TxtA01.Text) <> 0 Then MsgBox_fw(LabelPAY1.Text & vbCrLf2 & fw("無法修改與刪除."), MsgBoxStyle.OkOnly, "") : Exit Sub
            If Not CheckCloseDate(ComboC04.SelectedValue & "", TxtC01.Text, msg, "") Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
            myDataFlag = 2
            subShowData()
            pub_OtherSlipMode(Me, myDataFlag)
        Catch ex As Exception
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        myDataFlag = 0
        subShowData()
        pub_OtherSlipMode(Me, myDataFlag)
    End Sub

    ''' <summary>Saves the slip (head, lines, voucher) and shows it as stored; a refusal leaves the slip open to correct.</summary>
    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        DataGridView1.EndEdit()
        TxtC08.Text = FormatRound(pub_OtherSlipTotal(mydt2))
        Dim msg As String = pub_OtherSlipCheck(IsIncome, TxtC01.Text, TxtC02.Text.Trim, ComboC04.SelectedValue & "", mydt2)
        If msg <> "" Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        Dim no As String = TxtA01.Text.Trim
        If Not pub_OtherSlipSave(IsIncome, myDataFlag, pub_OtherSlipHead(Me, mydt1, myRS, myDataFlag), mydt2, no, msg) Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        myDataFlag = 0
        PrileByReceivedOK = True
        Try
            pub_OtherSlipReload(IsIncome, mydt1, myRS, no)
            subShowData()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
        pub_OtherSlipMode(Me, myDataFlag)
    End Sub

    ''' <summary>Deletes the slip after asking, unless something of it is paid.</summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim msg As String = ""
        Try
            If pub_OtherSlipPaid(IsIncome, TxtA01.Text) <> 0 Then MsgBox_fw(LabelPAY1.Text & vbCrLf2 & fw("無法修改與刪除."), MsgBoxStyle.OkOnly, "") : Exit Sub
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False) : Exit Sub
        End Try
        If MsgBox_fw(LanguageText("1222", ""), MsgBoxStyle.YesNo, "") <> vbYes Then Exit Sub
        If Not pub_OtherSlipDelete(IsIncome, TxtA01.Text.Trim, msg) Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        PrileByReceivedOK = True
        myRS.RemoveCurrent()
        subShowData()
    End Sub

    ''' <summary>查詢: a slip picked from those of a date range; the list becomes the slips of that range and site.</summary>
    Private Sub Cquest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cquest.Click
        Try
            If pub_OtherSlipQuest(Me, IsIncome, mydt1, myRS, ComboC04.SelectedValue & "") Then subShowData()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>歷史代入: a past slip, picked as 查詢 picks one, becomes a new slip of today with its supplier or customer, memo and lines,
    ''' as the purchase screens' 歷史代入 takes a past document as a new one.</summary>
    Private Sub Ccopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ccopy.Click
        Try
            If Not pub_OtherSlipQuest(Me, IsIncome, mydt1, myRS, ComboC04.SelectedValue & "") Then Exit Sub
            myDataFlag = 1
            subShowData()
            TxtA01.Text = fw("自動編號") : TxtC01.Text = Cdays()
            LabelPAY1.Visible = False
            pub_OtherSlipMode(Me, myDataFlag)
        Catch ex As Exception
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>列印: this slip on the slip print.</summary>
    Private Sub cmdPrn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrn.Click
        If TxtA01.Text.Trim = "" OrElse myDataFlag <> 0 Then Exit Sub
        Dim f As New frmOtherDS1prn With {.Owner = Me}
        f.gHelp(TxtA01.Text.Trim)
    End Sub

    ''' <summary>收支表: the slips of a date range on the same print, as the main window's 其他收支 opens it.</summary>
    Private Sub cmdPrn2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrn2.Click
        Dim f As New frmOtherDS1prn With {.Owner = Me}
        f.gHelp("")
    End Sub

    ''' <summary>商品新增: a line of an account picked from the list.</summary>
    Private Sub cmdPAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPAdd.Click
        Dim code As String = "", name As String = ""
        If myDataFlag = 0 OrElse Not pub_OtherSlipPickAccount(Me, IsIncome, code, name) Then Exit Sub
        pub_OtherSlipSetAccount(mydt2, Nothing, code, name)
        TxtC08.Text = FormatRound(pub_OtherSlipTotal(mydt2))
    End Sub

    ''' <summary>數量清空: every line's quantity (and so its amount) to 0.</summary>
    Private Sub cmdZero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdZero.Click
        If myDataFlag = 0 Then Exit Sub
        For Each r As DataRow In mydt2.Select("C07<>''")
            r("C03") = 0
        Next
        TxtC08.Text = FormatRound(pub_OtherSlipTotal(mydt2))
    End Sub

    ''' <summary>The add button (G1A) or the account (C07) of a line picks its account; DL deletes the line.</summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count Then Exit Sub
        If e.ColumnIndex = ColDel Then
            mydt2.Rows.RemoveAt(e.RowIndex)
            If mydt2.Select("C07 is null or C07=''").Length = 0 Then pub_OtherSlipBlankLine(mydt2)
        ElseIf e.ColumnIndex = ColAdd OrElse e.ColumnIndex = ColC07 Then
            Dim code As String = "", name As String = ""
            If pub_OtherSlipPickAccount(Me, IsIncome, code, name) Then pub_OtherSlipSetAccount(mydt2, mydt2.Rows(e.RowIndex), code, name)
        End If
        TxtC08.Text = FormatRound(pub_OtherSlipTotal(mydt2))
    End Sub

    ''' <summary>A typed price or quantity works out the line's amount and the total again.</summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If myDataFlag = 0 OrElse e.RowIndex < 0 OrElse (e.ColumnIndex <> ColC03 AndAlso e.ColumnIndex <> ColC04) Then Exit Sub
        TxtC08.Text = FormatRound(pub_OtherSlipTotal(mydt2))
    End Sub

    ''' <summary>A grid value that doesn't fit its column is dropped without the grid's own error box.</summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>The supplier or customer of the slip on its own screen.</summary>
    Private Sub LKC02_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LKC02.LinkClicked
        Dim f As New frmCusomer With {.Owner = Me}
        f.gHelp_Show(TxtC02.Text, "")
    End Sub

    ''' <summary>The slip's voucher.</summary>
    Private Sub Linksummons_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles Linksummons.LinkClicked
        If Linksummons.Tag & "" = "" Then Exit Sub
        Dim x As New frmSummons
        x.gHelp(Linksummons.Tag, "", "")
        x.Dispose()
    End Sub

    ''' <summary>The payment state: not (fully) settled opens the batch screen to settle it, else the list of settlements; then shown again.</summary>
    Private Sub LabelPAY1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LabelPAY1.LinkClicked
        If myDataFlag <> 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        pub_OtherSlipPayOpen(Me, IsIncome, LabelPAY1.Tag & "")
        subShowData()
    End Sub

End Class
