' Lists orders by date range, location and invoice state, lets the user tick them, and issues
' their invoices in the way the invoice kind PuC111 sets. Load fills the filter lists and runs the
' query once. Button3_Click fills the order grid from mydt, then gathers the listed order numbers
' into strOrderA01 for the detail lines in mydt2. btnPrnVIP_Click gathers the locations of the
' ticked orders into mydtWH and then issues by kind. FormClosed stops Timer1 and disposes the
' shared tables.
Partial Public Class frmDSInvoiceBatch

    ''' <summary>
    ''' Fills the state, void-state and location lists, sets the date range to today, lays the
    ''' form out for the invoice kind of PuC111 and lists today's orders.
    ''' </summary>
    Private Sub frmDSInvoiceBatch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = AppFromIcon()
            Call SetFontSize(Me)
            Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text
            ComboListsNotDB(ComboC10, New String() {"0", "Y"}, New String() {fw("未開立"), fw("已開立")})
            ComboC10.SelectedValue = "0"
            ' Setting SelectedValue in code does not raise SelectionChangeCommitted, so the
            ' handler is called here to apply the "0" choice.
            ComboC10_SelectionChangeCommitted(ComboC10, System.EventArgs.Empty)
            ' The empty first entry lets the void-state filter start with nothing chosen.
            ComboListsNotDB(ComboC101, New String() {"", "0", "N"}, New String() {"", fw("未開立"), fw("已作廢")})
            ComboC101.SelectedValue = ""
            ComboLists(ComboC43, fun_ComboWarehouseTSQL(""), pub_全據點)
            ComboC43.SelectedValue = ""
            TxtC01L.Text = Cdays()
            TxtC01R.Text = Cdays()
            sub2or3_show(PuC111)
            Timer1.Enabled = True
            ' Text boxes get half-width input, except the two date boxes and txtC12, where the IME
            ' is turned off.
            ImeSet(Me, "TextBox", System.Windows.Forms.ImeMode.OnHalf, "TxtC01L,TxtC01R,txtC12", System.Windows.Forms.ImeMode.Disable)
            Button3_Click(Button3, System.EventArgs.Empty)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub frmDSInvoiceBatch_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
        ' Every table is disposed here, so no handler may use them after the form closes.
        mydt.Dispose() : mydt2.Dispose() : mydt2X.Dispose() : mydt3.Dispose() : mydtWH.Dispose()
    End Sub

    ''' <summary>Lists the orders of the chosen dates, location and state, and their invoice lines.</summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            AA03.Visible = True
            ' DoEvents lets the busy label AA03 paint before the query holds the UI thread.
            Application.DoEvents()
            ' If the box was ticked, unticking it runs CheckBox2_CheckedChanged on the old rows,
            ' and the new list then starts with select-all off.
            CheckBox2.Checked = False
            ShowGrid1()
            strOrderA01 = ""
            ' Each A01 is followed by "','". For example, orders 101 and 102 give "101','102','".
            For ix As Integer = 0 To mydt.Rows.Count - 1
                strOrderA01 &= mydt.Rows(ix).Item("A01").ToString & "','"
            Next
            ' Cleared first, so a query with no orders leaves the detail grid empty instead of
            ' showing the earlier lines.
            mydt2.Clear()
            If strOrderA01 <> "" Then getGrid2Data()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' The busy label is hidden whether the query succeeded or failed.
            AA03.Visible = False
        End Try
    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>整批勾選: checks or clears the first column of every listed order.</summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        For Each gRow As DataGridViewRow In DataGridView1.Rows
            gRow.Cells(GCK).Value = IIf(CheckBox2.Checked, 1, 0)
            ' Ticked rows turn navy, and the selection colour matches, so a ticked row still looks
            ' ticked when it is selected.
            gRow.DefaultCellStyle.ForeColor = IIf(CheckBox2.Checked, Color.Navy, Color.Black)
            gRow.DefaultCellStyle.SelectionForeColor = gRow.DefaultCellStyle.ForeColor
        Next
    End Sub

    Private Sub TxtC01L_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01L.DoubleClick
        TxtC01L.Text = ShowHelp.SelectDate(TxtC01L.Text, "", False, False, False)
    End Sub

    Private Sub TxtC01R_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01R.DoubleClick
        TxtC01R.Text = ShowHelp.SelectDate(TxtC01R.Text, "", False, False, False)
    End Sub

    ''' <summary>Enter in the keyword box runs the query.</summary>
    Private Sub txtKW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        ' Chr(13) is Enter. Setting Handled keeps the key from reaching the box.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Button3_Click(Button3, System.EventArgs.Empty)
        End If
    End Sub

    ''' <summary>會員載具: the ticked sales' invoices issued to the customers' member carriers, as 手機載具 (btnPrnIp_Click) issues them to phone carriers.</summary>
    Private Sub btnPrnVIP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrnVIP.Click
        Try
            ' mydtWH is rebuilt to hold each location of the ticked orders once. For example,
            ' ticked rows at W1, W1 and W2 give two rows, W1 and W2.
            mydtWH.Clear()
            For Each r As DataRow In mydt.Rows
                ' Column 0 of mydt holds the tick.
                If Not CBool(r(0)) Then Continue For
                mydtWH.DefaultView.RowFilter = " WHID='" & r("WHID") & "'"
                If mydtWH.DefaultView.Count <= 0 Then
                    Dim w As DataRow = mydtWH.NewRow()
                    w("WHID") = Trim(r("WHID") & "")
                    mydtWH.Rows.Add(w)
                End If
            Next
            ' Kinds A, B and C each open their own routine, and E, F and H issue electronically.
            ' Any other kind issues nothing but is still reset below.
            Select Case PuC111
                Case "A" : open_2()
                Case "B" : open_3()
                Case "C" : open_h()
                Case "F", "E", "H"
                    Try
                        ' The buttons are disabled and the grids hidden while invoices are issued,
                        ' so no second run can start and no tick can change meanwhile.
                        For Each b As Control In {btnPrn, btnPrnVIP, btnPrnIp, Cancel, Button3} : b.Enabled = False : Next
                        DataGridView1.Visible = False : DataGridView2.Visible = False
                        Application.DoEvents()
                        If PuC111 = "H" Then open_電子_光貿(True, False) Else open_電子(True, False)
                    Catch ex As Exception
                    Finally
                        ' The grids and buttons come back whatever the issuing did.
                        DataGridView1.Visible = True : DataGridView2.Visible = True
                        For Each b As Control In {btnPrn, btnPrnVIP, btnPrnIp, Cancel, Button3} : b.Enabled = True : Next
                        Application.DoEvents()
                    End Try
            End Select
            ' The run's state is cleared after any kind: the first sale number, the link, open_one
            ' and the three money totals.
            first_saleno = "" : LinkLabel1.Visible = False : open_one = False
            money_1 = 0.0 : money_2 = 0.0 : money_3 = 0.0
            ' When the form was opened from frmCustOrderIn2 and no orders are listed, it closes.
            If my_來源frmName.ToLower = "frmCustOrderIn2".ToLower AndAlso mydt.Rows.Count <= 0 Then Me.Close()
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly)
        End Try
    End Sub

End Class
