' Imports customer orders from a spreadsheet into a preview made of three tables. The user picks a
' file, btnIn runs checkExl on it, and endshow1 turns the shared counters (intErr, intRight) and
' END1 into messages, button states and the preview. endshow1 reads what checkExl leaves behind,
' so it must run after it. In the preview, dtO feeds gvOrder, and dtP and dtS are filtered by the
' selected order's 編號 into gvP and gvS. btnAgain clears everything so the user can start again.
Partial Public Class frmCustOrderInput
    Inherits Form

    ''' <summary>
    ''' Disposes mydt2 and mydt3 before disposing and closing the form, so neither can be used after
    ''' this point.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        mydt2.Dispose()
        mydt3.Dispose()
        MyBase.Dispose()
        Me.Close()
    End Sub


    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        Dim mypath As String = ""
        ' mypath starts blank and is read back after this call; if it is still blank, the dialog
        ' falls back to the Excel folder under the startup path.
        ini_rw("EZTooL_OpenFile", "frmCustOrderInput", mypath, False, True)
        ' PuC153 equal to "A" suggests the OrderGB.xlsx name, otherwise Order.xlsx; the template
        ' link handler makes the same choice.
        If PuC153 = "A" Then
            OpenFileDialog1.FileName = "OrderGB.xlsx"
        Else
            OpenFileDialog1.FileName = "Order.xlsx"
        End If

        If mypath.Trim = "" Then
            OpenFileDialog1.InitialDirectory = System.Windows.Forms.Application.StartupPath & "\Excel\"
        Else
            OpenFileDialog1.InitialDirectory = mypath.Trim & "\"
        End If

        OpenFileDialog1.Filter = "Excel Files(*.xls;*.csv;*.xlsx)|*.xls;*.csv;*.xlsx|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only the folder is passed to the second ini_rw call, not the file name.
            mypath = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
            ini_rw("EZTooL_OpenFile", "frmCustOrderInput", mypath, True, True)
            ' lblFile holds the chosen path, and btnIn refuses to run while it is empty.
            lblFile.Text = OpenFileDialog1.FileName
            lblFile.Refresh()
        End If
    End Sub

    Private Sub btnIn_Click(sender As Object, e As EventArgs) Handles btnIn.Click
        If lblFile.Text = "" Then
            MsgBox_fw("請先選檔", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        ' The counters, labels and all three tables are reset, so a second import does not add to
        ' the results of the first.
        intErr = 0
        intRight = 0
        lblRt.Text = "0"
        lblErr.Text = "0"
        dtO.Clear()
        dtP.Clear()
        dtS.Clear()
        ' The action buttons stay hidden while the check runs. Afterwards only CheckOPEN and
        ' btnClose are shown here, and endshow1 sets the rest. If checkExl throws, endshow1 is
        ' skipped and btnOpen and btnIn stay hidden.
        btnOpen.Visible = False
        btnIn.Visible = False
        btnAgain.Visible = False
        btnClose.Visible = False
        CheckOPEN.Visible = False

        TL2.Visible = True
        TL2.Text = fw("檢查EXCEL資料中，請稍後‧‧‧")
        ' Refresh paints the message now, because the check runs on the UI thread and the form
        ' cannot repaint until it returns.
        TL2.Refresh()
        gvOrder.Visible = False
        gvP.Visible = False
        gvS.Visible = False
        Try
            checkExl(lblFile.Text)
            endshow1()
        Catch ex As Exception
            ' Err.Description holds the message of the exception just caught.
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        Finally
            gvOrder.Visible = True
            gvP.Visible = True
            ' gvS is shown again only when PuC110 is not "A".
            If PuC110 <> "A" Then
                gvS.Visible = True
            End If

        End Try

        CheckOPEN.Visible = True
        btnClose.Visible = True
        TL2.Visible = False
        TL2.Refresh()
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        frmHelp.gHelp("2-07", "", "")
    End Sub

    ''' <summary>
    ''' Updates one label per step and repaints it at once. Step 1 shows Y - 2 in lblCount (Y = 5
    ''' shows 3), step 2 shows the error count and step 3 the success count. Any other value does
    ''' nothing.
    ''' </summary>
    Private Sub showmsg1(ByVal step1 As Integer)
        If step1 = 1 Then
            lblCount.Text = (Y - 2).ToString()
            lblCount.Refresh()
        ElseIf step1 = 2 Then
            lblErr.Text = intErr
            lblErr.Refresh()
        ElseIf step1 = 3 Then
            lblRt.Text = intRight
            lblRt.Refresh()
        End If
    End Sub

    Private Sub endshow1()
        ' X1 stays visible when there are errors or CheckOPEN is ticked. Otherwise it is hidden,
        ' its workbooks are closed, it is quit and its COM reference is released.
        If intErr <> 0 Then
            X1.Visible = True
        Else
            If CheckOPEN.Checked = True Then
                X1.Visible = True
            Else
                Try
                    X1.Visible = False
                    X1.Workbooks.Close()
                    X1.Quit()
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
                    GC.Collect()
                    X1 = Nothing
                Catch ex As Exception
                    ' If that shutdown throws, every process whose upper-cased name is EXCEL is
                    ' killed.
                    For Each aProcess As Process In System.Diagnostics.Process.GetProcesses()
                        If aProcess.ProcessName.ToUpper = "EXCEL" Then
                            aProcess.Kill()
                        End If
                    Next
                End Try
            End If

        End If
        lblErr.Text = intErr
        lblRt.Text = intRight
        ' With END1 set and no errors, the preview is built and btnAdd is offered. With errors,
        ' the tables are cleared so nothing partial can be imported, and only btnAgain is left.
        If END1 = True Then
            If intErr = 0 Then
                MsgBox_fw("匯入完畢，預覽如沒問題請接著按【匯入訂單】", MsgBoxStyle.OkOnly, "")

                ShowgvO()

                btnAgain.Visible = True
                btnAdd.Visible = True
            Else
                MsgBox_fw("資料來源有誤，請先更正後，再重新匯入!!", MsgBoxStyle.OkOnly, "")
                btnOpen.Visible = False
                btnIn.Visible = False
                btnAgain.Visible = True
                btnAdd.Visible = False
                dtO.Clear()
                dtP.Clear()
                dtS.Clear()
                Exit Sub
            End If
        Else
            ' When END1 is false and Y is not 3, the message names row Y and the method exits,
            ' leaving btnOpen and btnIn hidden. When Y is 3, no message is shown and the form
            ' returns to the file-pick state.
            If Y <> 3 Then
                MsgBox_fw("EXCEL A欄 " & Y.ToString & "行 為空白，匯入檢查中止!!", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
            btnOpen.Visible = True
            btnIn.Visible = True
            btnAgain.Visible = False
            btnAdd.Visible = False
            dtO.Clear()
            dtP.Clear()
            dtS.Clear()
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lkStyle1.LinkClicked
        If PuC153 = "A" Then
            ' Process.Start opens the template with whatever application is associated with its
            ' extension.
            If My.Computer.FileSystem.FileExists(Apppath & "\Excel\OrderGB.xlsx") = True Then
                Process.Start(Apppath & "\Excel\OrderGB.xlsx")
            Else
                MsgBox_fw("找不到檔案:" & Apppath & "\Excel\OrderGB.xlsx", MsgBoxStyle.OkOnly, "")
            End If
        Else
            If My.Computer.FileSystem.FileExists(Apppath & "\Excel\Order.xlsx") = True Then
                Process.Start(Apppath & "\Excel\Order.xlsx")
            Else
                MsgBox_fw("找不到檔案:" & Apppath & "\Excel\Order.xlsx", MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears every row filter, binds dtO, then fills the three total labels from suball. chggrid
    ''' runs first; the loops below then set per-column read-only rules and colours for gvP and gvS.
    ''' </summary>
    Private Sub ShowgvO()


        clsrow()
        gvOrder.DataSource = dtO
        gvOrder.Refresh()
        If dtO.Rows.Count > 0 Then
            ' Only the first order's detail rows are shown at first; gvOrder_CellClick switches
            ' them when another row is clicked.
            ShowgvP(dtO.Rows(0)("編號").ToString)
            ShowgvS(dtO.Rows(0)("編號").ToString)
        End If

        Dim n1 As Double = 0
        Dim n2 As Double = 0
        Dim n3 As Double = 0
        ' n1 to n3 start at zero and are read back afterwards, so their values come only from
        ' suball.
        suball(n1, n2, n3)

        Labelorder.Text = n1.ToString
        Labelpro.Text = n2.ToString
        Labelmoney.Text = n3.ToString

        chggrid(gvOrder)
        chggrid(gvP)
        chggrid(gvS)

        ' The grid itself is editable, but every column is first made read-only. Only the
        ' unit-price and quantity columns are then unlocked and given UnLockColor. The name column
        ' gets SelectColor but stays read-only, and dtp_DLp keeps its defaults.
        With gvP
            .ReadOnly = False
            For j As Integer = 0 To .ColumnCount - 1
                .Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(j).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(j).ReadOnly = True
                Select Case j
                    Case dtp_DLp
                    Case dtp_商品名稱
                        .Columns(j).DefaultCellStyle.BackColor = SelectColor
                        .Columns(j).DefaultCellStyle.SelectionBackColor = SelectColor
                    Case dtp_商品單價, dtp_商品數量
                        .Columns(j).DefaultCellStyle.BackColor = UnLockColor
                        .Columns(j).DefaultCellStyle.SelectionBackColor = UnLockColor
                        .Columns(j).ReadOnly = False
                End Select

            Next
        End With

        ' Same rule for gvS, using the service columns.
        With gvS
            .ReadOnly = False
            For j As Integer = 0 To .ColumnCount - 1
                .Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(j).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(j).ReadOnly = True
                Select Case j
                    Case dts_DLp
                    Case dts_服務名稱
                        .Columns(j).DefaultCellStyle.BackColor = SelectColor
                        .Columns(j).DefaultCellStyle.SelectionBackColor = SelectColor
                    Case dts_服務單價, dts_服務數量
                        .Columns(j).DefaultCellStyle.BackColor = UnLockColor
                        .Columns(j).DefaultCellStyle.SelectionBackColor = UnLockColor
                        .Columns(j).ReadOnly = False
                End Select

            Next
        End With

    End Sub
    Private Sub ShowgvP(ByVal sNo As String)
        ' Single quotes are doubled so the value stays a valid filter literal: A'1 becomes
        ' 編號='A''1'.
        dtP.DefaultView.RowFilter = "編號='" & Replace(sNo, "'", "''") & "'"
        ' The grid is bound to the DefaultView rather than the table, which is what makes the
        ' filter show in the grid.
        gvP.DataSource = dtP.DefaultView
    End Sub

    Private Sub ShowgvS(ByVal sNo As String)
        dtS.DefaultView.RowFilter = "編號='" & Replace(sNo, "'", "''") & "'"
        gvS.DataSource = dtS.DefaultView
    End Sub
    Public Sub clsrow()
        ' ShowgvO calls this first, so dtO is always shown unfiltered in the preview.
        dtO.DefaultView.RowFilter = ""
        dtP.DefaultView.RowFilter = ""
        dtS.DefaultView.RowFilter = ""
    End Sub
    Private Sub gvOrder_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gvOrder.CellClick
        If gvOrder.RowCount <= 0 Then Exit Sub
        ' Row index -1 is the header row, so header clicks are ignored.
        If e.RowIndex < 0 Then Exit Sub

        Try
            Application.DoEvents()
            ' Appending "" turns an empty cell value into an empty string, so the filter looks for
            ' a blank 編號 instead of failing.
            ShowgvP(gvOrder("編號", e.RowIndex).Value & "")
            ShowgvS(gvOrder("編號", e.RowIndex).Value & "")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            Application.DoEvents()
        End Try


    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        frmHelp.gHelp("B-09", "4", "")
    End Sub

    ''' <summary>
    ''' Column 0 acts as a delete control. With one row left, the row is reset to defaults (序號 1,
    ''' blank code and name, price 0, quantity 1, 折扣 100) instead of removed. Otherwise the current
    ''' row, not necessarily e.RowIndex, is removed.
    ''' </summary>
    Private Sub gvP_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gvP.CellContentClick
        If gvP.RowCount <= 0 Then Exit Sub
        If gvP.CurrentCell.RowIndex < 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case 0
                Try
                    If gvP.RowCount = 1 Then
                        gvP.Rows.Item(e.RowIndex).Cells(dtp_序號).Value = "1"
                        gvP.Rows.Item(e.RowIndex).Cells(dtp_商品代碼).Value = ""
                        gvP.Rows.Item(e.RowIndex).Cells(dtp_商品名稱).Value = ""
                        gvP.Rows.Item(e.RowIndex).Cells(dtp_商品單價).Value = "0"
                        gvP.Rows.Item(e.RowIndex).Cells(dtp_商品數量).Value = "1"
                        gvP.Rows.Item(e.RowIndex).Cells(dtp_商品折扣).Value = "100"
                    Else
                        gvP.Rows.RemoveAt(gvP.CurrentRow.Index)
                    End If
                Catch ex As Exception
                    MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
                End Try
        End Select

    End Sub

    ''' <summary>
    ''' Same delete-or-reset rule, applied to service rows.
    ''' </summary>
    Private Sub gvS_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gvS.CellContentClick
        If gvS.RowCount <= 0 Then Exit Sub
        If gvS.CurrentCell.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 0
                Try
                    If gvS.RowCount = 1 Then
                        gvS.Rows.Item(e.RowIndex).Cells(dts_序號).Value = "1"
                        gvS.Rows.Item(e.RowIndex).Cells(dts_服務代碼).Value = ""
                        gvS.Rows.Item(e.RowIndex).Cells(dts_服務名稱).Value = ""
                        gvS.Rows.Item(e.RowIndex).Cells(dts_服務單價).Value = "0"
                        gvS.Rows.Item(e.RowIndex).Cells(dts_服務數量).Value = "1"
                        gvS.Rows.Item(e.RowIndex).Cells(dts_服務折扣).Value = "100"
                    Else
                        gvS.Rows.RemoveAt(gvS.CurrentRow.Index)
                    End If
                Catch ex As Exception
                    MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
                End Try
        End Select

    End Sub

    Private Sub gvOrder_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gvOrder.CellContentClick
        If gvOrder.RowCount <= 0 Then Exit Sub
        If gvOrder.CurrentCell.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 0
                Try
                    ' Removes every product and service row visible under the current filter. With
                    ' 3 rows: i=0 removes one, i=1 removes one, and i=2 throws, so the catch
                    ' removes row 0 and the grid ends empty.
                    If gvP.Rows.Count > 0 Then
                        For i As Integer = 0 To gvP.Rows.Count - 1
                            Try

                                gvP.Rows.RemoveAt(i)
                            Catch ex As Exception
                                gvP.Rows.RemoveAt(0)
                            End Try
                        Next
                    End If
                    If gvS.Rows.Count > 0 Then
                        For J As Integer = 0 To gvS.Rows.Count - 1
                            Try

                                gvS.Rows.RemoveAt(J)
                            Catch ex As Exception
                                gvS.Rows.RemoveAt(0)
                            End Try
                        Next
                    End If
                    ' The order row goes last, after its detail rows; ShowgvO then rebuilds the
                    ' preview and the totals.
                    gvOrder.Rows.RemoveAt(gvOrder.CurrentRow.Index)
                Catch ex As Exception
                    ' If removing the current row throws, row 0 is removed instead.
                    gvOrder.Rows.RemoveAt(0)
                End Try
                ShowgvO()
        End Select

    End Sub


    ''' <summary>
    ''' Returns the form to the file-pick state and zeroes every counter and total label. It also
    ''' re-enables btnAdd and ComboC122 and empties List2.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnAgain.Click
        btnOpen.Visible = True
        btnIn.Visible = True
        btnAgain.Visible = False
        lblErr.Text = "0"
        lblRt.Text = "0"
        lblCount.Text = "0"
        dtO.Clear()
        dtP.Clear()
        dtS.Clear()
        btnAdd.Enabled = True
        ComboC122.Enabled = True
        List2.Items.Clear()
        Labelorder.Text = "0"
        Labelpro.Text = "0"
        Labelmoney.Text = "0"
    End Sub

    ''' <summary>
    ''' Every column becomes unsortable and auto-sized, and column 1 is hidden. Freezing a column
    ''' also freezes the columns to its left, so up to index 4 in gvOrder and index 3 in gvP and gvS
    ''' stay in view while scrolling. This needs at least five columns in gvOrder and four in the
    ''' other two grids.
    ''' </summary>
    Private Sub chggrid(ByRef dg1 As DataGridView)
        Dim i As Integer = 0
        For i = 0 To dg1.Columns.Count - 1
            dg1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            dg1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Next
        dg1.Columns(1).Visible = False
        Select Case dg1.Name
            Case "gvOrder"
                dg1.Columns(4).Frozen = True
            Case "gvP"
                dg1.Columns(3).Frozen = True
            Case "gvS"
                dg1.Columns(3).Frozen = True
        End Select
    End Sub

End Class
