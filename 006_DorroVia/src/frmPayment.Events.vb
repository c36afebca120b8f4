Partial Public Class frmPayment

    ' The record cycle of the slip (its head, lines and voucher): the buttons', links' and lines grid's handlers that the two slip screens share.
    Private mySlip As OtherSlipScreen

    Private Sub frmPayment_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt1.Dispose() : mydt2.Dispose()
    End Sub

    Private Sub frmPayment_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID)
    End Sub

    ''' <summary>Enter in the lines grid moves to the next visible cell of the row instead of the next row.</summary>
    Private Sub frmPayment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
    Private Sub frmPayment_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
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
    ''' The payment requests (TBB167) of the last two months at the warehouse, the one asked for (gHelp), or those of the document the
    ''' screen was opened from (gHelp_備註來源: C05 its table, C06 its number, which a new request takes), the last one shown with its
    ''' lines (TBB168, the account names from TBA140).
    ''' </summary>
    Private Sub frmPayment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        mySlip = New OtherSlipScreen(Me, False, mydt1, mydt2, myRS)
        Try
            If my備註來源單號 <> "" Then mySlip.Source = {pub_OtherSlipSourceTable(my備註來源類型), my備註來源單號}
            ComboLists(ComboC04, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboC04.SelectedValue = If(my備註來源倉庫 <> "", my備註來源倉庫, PuWarehouse)
            EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            cmdAdd.Enabled = pub_add1 : cmdEdit.Enabled = pub_edit1 : cmdDelete.Enabled = pub_del1 : cmdPrn.Enabled = pub_qry1
            ' Opened to look at one slip (gHelp with bolEdit False): nothing is added, changed or deleted.
            If Not PribolEdit Then cmdAdd.Enabled = False : cmdEdit.Enabled = False : cmdDelete.Enabled = False
            If my備註來源單號 <> "" Then
                mydt1.Merge(SqlTableP(AdoConn1, "select " & fun_FormColHand(Name, False) & " from TBB167 a where a.C05=? and a.C06=? order by a.A01", mySlip.Source(0), mySlip.Source(1)), False, MissingSchemaAction.Add)
            Else
                mycnStr = fun_FormSQL_formLoad(Me, PriByReceivedID, "", False, "", "", False, "")
                AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            End If
            If mydt1.Columns.Contains("A01") Then mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01")}
            myRS.DataSource = mydt1 : myRS.MoveLast()
            DataGridView1.AutoGenerateColumns = False
            DataGridView1.DataSource = mydt2
            mySlip.Browse()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

End Class
