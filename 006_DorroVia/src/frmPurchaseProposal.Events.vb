Partial Public Class frmPurchaseProposal

    Private Sub frmPurchaseProposal_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt.Dispose() : mydt2.Dispose() : mydt_d.Dispose() : mydt_Insert.Dispose() : tb1.Dispose()
    End Sub

    Private Sub frmPurchaseProposal_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID)
    End Sub

    ''' <summary>A grid value that doesn't fit its column is dropped without the grid's own error box.</summary>
    Private Sub DataGridView4_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView4.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>Item pictures of the page are read once, on its first scroll.</summary>
    Private Sub DataGridView4_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView4.Scroll
        If PubItemImageShow = False OrElse load_pic_x <> 0 Then Exit Sub
        lblimg.Visible = True : lblimg.Refresh()
        grid_load_pic(DataGridView4, mydt_d, GzG2Image, PuImageHight, "A01")
        lblimg.Visible = False
        load_pic_x += 1
    End Sub

    ''' <summary>Ticks (or clears) every suggestion of the page.</summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        For Each r As DataRow In mydt_d.Rows
            r(GzCK) = IIf(CheckBox1.Checked, 1, 0)
        Next
        For Each gr As DataGridViewRow In DataGridView4.Rows
            gr.DefaultCellStyle.ForeColor = IIf(CheckBox1.Checked, Color.Navy, Color.Black)
            gr.DefaultCellStyle.SelectionForeColor = gr.DefaultCellStyle.ForeColor
        Next
    End Sub

    ''' <summary>Picks the supplier the suggestions are limited to.</summary>
    Private Sub TxtC02_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC02.DoubleClick
        If TxtC02.ReadOnly Then Exit Sub
        Dim aRet() As String = Nothing, aWhere() As String = Nothing
        If frmSupplierQuest.gHelp(LanguageText("1298", ""), " Select a.A01,a.C01,a.C02 From TBA006 a Where 1=1 and a.C19='A' order by a.A01 ",
                                  New String() {"", fw("代碼"), fw("名稱"), fw("簡稱")}, New Double() {0, 1, 1, 1}, aRet, aWhere, "A", False) Then
            TxtC02.Text = aRet(1) : lblC02.Text = aRet(3)
        End If
    End Sub

    ''' <summary>A supplier code typed by hand drops the name of the one picked before.</summary>
    Private Sub TxtC02_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC02.KeyUp
        lblC02.Text = ""
    End Sub

    ''' <summary>轉採購單: the panel for the buyer, date and location of the purchase orders to make.</summary>
    Private Sub btnToPruchase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnToPruchase.Click
        If mydt_Insert.Rows.Count = 0 Then Exit Sub
        TxtC08.Text = Pub鎖定員工碼.Trim : LabC08.Text = Pub鎖定員工姓名.Trim
        If Pub不鎖定員工 = False Then TxtC08.Enabled = False : TxtC08.BackColor = LockColor
        If TextBoxday.Text.Trim = "" Then TextBoxday.Text = Cdays()
        pan轉採購單.Left = Me.Width / 3 : pan轉採購單.Top = DataGridView4.Top
        pan轉採購單.Visible = True : pan轉採購單.BringToFront()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        pan轉採購單.Visible = False
    End Sub

    ''' <summary>
    ''' Makes one purchase order per supplier from the ticked suggestions (their suggested quantity at
    ''' their purchase price), in one transaction, and lists the new order numbers.
    ''' </summary>
    Private Sub btnOut2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOut2.Click
        If TxtC08.Text.Trim = "" Then MsgBox_fw("請使用滑鼠左鍵點二下" & vbCrLf2 & "選取相關採購人員。") : Exit Sub
        pan轉採購單.Enabled = False
        Application.DoEvents()
        Dim strMsg As String = "", nos As String = ""
        Try
            mydtdTomydtInsert()
            Dim dt As New DataTable
            dt.Columns.Add("A01", GetType(String)) : dt.Columns.Add("C01", GetType(Double))
            dt.Columns.Add("C02", GetType(String)) : dt.Columns.Add("C03", GetType(Double))
            For Each r As DataRow In mydt_Insert.Rows
                If CINT_X(r(GzCK)) <> 1 OrElse CDBL_X(r(Gz建議採購量)) <= 0 Then Continue For
                If Trim(r(Gz廠商代碼) & "") = "" Then
                    Err.Description = fw("商品:") & r(GzA01) & vbCrLf2 & fw(" 未輸入進貨廠商，無法轉採購單。")
                    Err.Raise(1)
                End If
                dt.Rows.Add(Trim(r(GzA01) & ""), CDBL_X(r(Gz建議採購量)), Trim(r(Gz廠商代碼) & ""), CDBL_X(r(Gz進貨價)))
            Next
            If dt.Rows.Count = 0 Then
                Err.Description = fw("沒有勾選建議採購量大於零的商品" & vbCrLf2 & "無法產生採購單。")
                Err.Raise(1)
            End If
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            Try
                If Not fun_AD_PurMinSupp(AdoConn1, TxtC08.Text.Trim, TextBoxday.Text, ComboC09.SelectedValue & "", dt, "【採購建議】", nos, strMsg) Then
                    Err.Description = strMsg
                    Err.Raise(1)
                End If
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = ex.Message
                Err.Raise(1)
            End Try
            nos = nos.Replace("N", "").Replace("'", "")
            MsgBox_fw(fw("執行成功，已產生 ") & nos.Split(","c).Length & fw(" 張採購單:") & vbCrLf2 & nos.Replace(",", strNewLine))
        Catch ex As Exception
            MsgBox_fw(Err.Description)
        Finally
            pan轉採購單.Enabled = True
            pan轉採購單.Visible = False
        End Try
    End Sub

    ''' <summary>Prints the suggestions: the grid goes out to Excel.</summary>
    Private Sub toolPrn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles toolPrn.Click
        If DataGridView4.RowCount = 0 Then Exit Sub
        SubGridToExlcel2(Apppath & "\Excel\book2.xlsx", DataGridView4, False, 0)
    End Sub

    Private Sub frmPurchaseProposal_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        Fun_frmAuto.SubAutoFromX(Me, PrevResizeX, PrevResizeY)
    End Sub

    ''' <summary>After each binding (a page, a sort) the ticked rows are coloured again.</summary>
    Private Sub DataGridView4_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView4.DataBindingComplete
        showGd()
    End Sub

    ''' <summary>A right click on a row opens that item (frmItem reads pubA01 from this owner).</summary>
    Private Sub DataGridView4_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView4.CellMouseClick
        If e.Button <> MouseButtons.Right OrElse e.RowIndex < 0 OrElse (DataGridView4(2, e.RowIndex).Value & "") = "" Then Exit Sub
        pubA01 = DataGridView4(2, e.RowIndex).Value & ""
        Dim f As New frmItem With {.Owner = Me}
        f.ShowDialog()
    End Sub

End Class
