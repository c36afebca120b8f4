Partial Public Class frmLease

    ''' <summary>租借單 (TBB184, services TBB185, items TBB186): lists, rights of screen 1106, the leases of the last month or the one
    ''' asked for (PriByCustOrderID), the last shown in browse mode.</summary>
    Private Sub frmLease_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        Try
            EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            cmdAdd.Enabled = pub_add1 : cmdEdit.Enabled = pub_edit1 : cmdDelete.Enabled = pub_del1 : cmdPrn.Enabled = pub_qry1
            ComboLists_dt(ComboA02, pub_dt_TBA004)
            ComboA02.SelectedValue = "A"
            ComboLists(ComboC63, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboC63.SelectedValue = PuWarehouse
            CheckBox2.Tag = IIf(Pub_use_barcode, "A", "B")
            CheckBox2.Text = IIf(Pub_use_barcode, fw("商品條碼"), fw("商品代碼"))
            mycnStr = fun_FormSQL_formLoad(Me, PriByCustOrderID, "A", False, "", "", True, "")
            If PriByCustOrderID.Trim <> "" Then
                cmdAdd.Enabled = False : Cquest.Enabled = False : Ccopy.Enabled = False
                cmdEdit.Enabled = cmdEdit.Enabled AndAlso PribolEdit : cmdDelete.Enabled = cmdDelete.Enabled AndAlso PribolDel
            End If
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01"), mydt1.Columns("A02")}
            myRS.DataSource = mydt1 : myRS.MoveLast() : myRS.ResetBindings(False)
            myDataFlag = 0
            subShowData(True, False)
            pub_LockInputs(Me, True)
            pub_SetButtons2(Me, True, True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        End Try
    End Sub

    Private Sub frmLease_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt1.Dispose() : mydt2.Dispose() : mydt3.Dispose() : mydt4.Dispose()
    End Sub

    Private Sub frmLease_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If WindowState = FormWindowState.Minimized Then Exit Sub
        If PrevResizeX = 0 Then
            PrevResizeX = Size.Width : PrevResizeY = Size.Height
        ElseIf Math.Abs(PrevResizeX - Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
    End Sub

    ''' <summary>Enter in a lines grid moves to the next visible cell of the row instead of the next row.</summary>
    Private Sub frmLease_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim g As DataGridView = TryCast(ActiveControl, DataGridView)
        If g Is Nothing OrElse e.KeyCode <> Keys.Enter OrElse g.CurrentCell Is Nothing Then Exit Sub
        e.Handled = True
        Dim c As Integer = g.CurrentCell.ColumnIndex + 1
        Do While c < g.ColumnCount AndAlso Not g.Columns(c).Visible
            c += 1
        Loop
        If c < g.ColumnCount Then g.CurrentCell = g.CurrentRow.Cells(c)
    End Sub

    ''' <summary>F8 shows the screen's rights, as on the other hubs; Esc closes it in browse mode.</summary>
    Private Sub frmLease_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, False, "")
        If e.KeyCode = Keys.Escape AndAlso myDataFlag = 0 Then Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ''' <summary>The four moves through the leases loaded.</summary>
    Private Sub cmdMove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFirst.Click, cmdPrevious.Click, cmdNext.Click, cmdLast.Click
        If myRS.Count = 0 Then Exit Sub
        Dim back As Boolean = (sender Is cmdFirst OrElse sender Is cmdPrevious)
        If (back AndAlso myRS.Position = 0) OrElse (Not back AndAlso myRS.Position = myRS.Count - 1) Then
            MsgBox_fw(LanguageText(If(back, "1221", "1220"), ""), MsgBoxStyle.OkOnly, "") : Exit Sub
        End If
        If sender Is cmdFirst Then myRS.MoveFirst() Else If sender Is cmdPrevious Then myRS.MovePrevious() Else If sender Is cmdNext Then myRS.MoveNext() Else myRS.MoveLast()
        subShowData(True, False)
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
    Private Sub Grids_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError, DataGridView2.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>列印: the lease on its Excel template (TBB184).</summary>
    Private Sub cmdPrn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrn.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim f As String = "", t As String = "", show As Boolean = False, msg As String = ""
        If Not fun_Exceldefprn2_Npoi("TBB184", TxtA01.Text.Trim, True, f, t, show, msg) Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>The import panel (Excel, quotations) opens from 報價、Excel; the X buttons close the shipping and import panels.</summary>
    Private Sub cmdInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInput.Click
        panOut1.Visible = True
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        panOut.Visible = False
    End Sub
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        panOut1.Visible = False
    End Sub

    ''' <summary>A panel that opens comes in front of the grids.</summary>
    Private Sub panOut_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panOut.VisibleChanged, panOut1.VisibleChanged
        If CType(sender, Panel).Visible Then CType(sender, Panel).BringToFront()
    End Sub

    ''' <summary>While editing, the total discount (C35) and fee (C36) change the total; card (C12), stored value (C25, C26), deposit (C46)
    ''' and tax change the amount due.</summary>
    Private Sub Amounts_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC35.KeyUp, TxtC36.KeyUp, TxtC12.KeyUp, TxtC25.KeyUp, TxtC26.KeyUp, txtC46.KeyUp, Txttax2.KeyUp
        If myDataFlag = 0 Then Exit Sub
        Dim total As Boolean = (sender Is TxtC35 OrElse sender Is TxtC36)
        SamMoney(total, total, True)
    End Sub

    Private Sub TxtC35_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC35.Enter
        TxtC35.SelectAll()
    End Sub

    ''' <summary>Leaving the total discount shows the totals it gives.</summary>
    Private Sub TxtC35_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC35.Leave
        If myDataFlag = 0 Then Exit Sub
        SamMoney(True, True, True)
    End Sub

    ''' <summary>Only digits, a point and a minus go into the tax.</summary>
    Private Sub Txttax2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Txttax2.KeyPress
        If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = "." OrElse e.KeyChar = "-") Then e.Handled = True
    End Sub

End Class
