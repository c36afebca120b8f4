' Imports an order spreadsheet and previews it in three linked grids: orders in dtO, products in
' dtP and services in dtS, all keyed by the column 編號. The user picks a file with btnOpen, which
' also remembers the chosen folder in the INI file. btnIn resets the shared counters intErr and
' intRight and clears the tables, runs checkExl, and then hands over to endshow1, which sets the
' Excel object and the buttons according to intErr, END1 and Y. ShowgvO binds the grids, filters
' the detail tables to one order and totals the data through suball. btnAgain returns the form to
' its starting state.
Imports System.IO
Imports System.Runtime.InteropServices
Partial Public Class frmQuotationInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Disposes the two tables mydt2 and mydt3 before disposing and closing the form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        mydt2.Dispose()
        mydt3.Dispose()
        MyBase.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The dialog starts in the folder stored under the INI key, or in the Excel subfolder of the
    ''' startup path when none is stored. When the user confirms, the chosen folder is written back
    ''' so the next open starts there. The full path goes into lblFile, which btnIn reads.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Dim strpath As String = ""
        '-----------------------------------------------------------------------------------------
        '函數功能說明：於指定INI設定檔內讀取開啟檔案資料夾(EZTooL_OpenFile)，如果沒有設定值則傳回空白
        '-----------------------------------------------------------------------------------------

        ini_rw("EZTooL_OpenFile", "frmQuotationInput", strpath, False, True)

        ' Both branches set the same default name, so PuC153 does not change the result here.
        If PuC153 = "A" Then
            OpenFileDialog1.FileName = "Quotation" & ".xlsx"
        Else
            OpenFileDialog1.FileName = "Quotation" & ".xlsx"

        End If
        ' Trim makes a whitespace-only stored value count as blank, so "  " falls back to
        ' StartupPath\Excel\.
        If strpath.Trim = "" Then
            OpenFileDialog1.InitialDirectory = Application.StartupPath & "\Excel\"
        Else
            OpenFileDialog1.InitialDirectory = strpath.Trim & "\"
        End If


        OpenFileDialog1.Filter = "Excel Files(*.xls;*.csv;*.xlsx)|*.xls;*.csv;*.xlsx|All files (*.*)|*.*"
        '顯示的哪一個 Filter 選擇項目
        OpenFileDialog1.FilterIndex = 1

        '設定對話方塊是否可以重新指定目前目錄
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only the directory is stored: picking C:\Data\Quotation.xlsx saves C:\Data.
            strpath = Path.GetDirectoryName(OpenFileDialog1.FileName)
            '-----------------------------------------------------------------------------------------
            '函數功能說明：於指定INI設定檔內寫入開啟檔案資料夾(EZTooL_OpenFile)
            '-----------------------------------------------------------------------------------------
            ini_rw("EZTooL_OpenFile", "frmQuotationInput", strpath, True, True)


            lblFile.Text = OpenFileDialog1.FileName
            Me.lblFile.Refresh()

        End If
    End Sub

    ''' <summary>
    ''' Counters, labels and all three tables are reset first so an earlier run cannot mix into this
    ''' one. The action buttons are hidden while checkExl runs so they cannot be pressed mid-check.
    ''' Afterwards only CheckOPEN and btnClose are restored here; endshow1 decides which of btnOpen,
    ''' btnIn, btnAgain and btnAdd appear.
    ''' </summary>
    Private Sub btnIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIn.Click
        If Me.lblFile.Text = "" Then
            MsgBox_fw("請先選檔", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        intErr = 0
        intRight = 0
        lblRt.Text = "0"
        lblErr.Text = "0"
        dtO.Clear()
        dtP.Clear()
        dtS.Clear()

        btnOpen.Visible = False
        btnIn.Visible = False
        btnAgain.Visible = False
        btnClose.Visible = False
        CheckOPEN.Visible = False
        TL2.Visible = True
        TL2.Text = fw("檢查EXCEL資料中，請稍後‧‧‧")
        ' The explicit Refresh paints the message before the long synchronous checkExl call
        ' occupies the UI thread.
        TL2.Refresh()


        checkExl(Me.lblFile.Text)


        endshow1()
        CheckOPEN.Visible = True
        btnClose.Visible = True
        TL2.Visible = False
        TL2.Refresh()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        frmHelp.gHelp("2-07", "", "")
    End Sub
    ''' <summary>
    ''' Each call updates one label and repaints it immediately so progress shows during the check.
    ''' Step 1 shows Y minus 2 (Y = 12 displays 10), step 2 shows the error count and step 3 the
    ''' success count.
    ''' </summary>
    Private Sub showmsg1(ByVal step1 As Integer)
        If step1 = 1 Then
            lblCount.Text = (Y - 2).ToString()
            lblCount.Refresh()
        End If
        If step1 = 2 Then
            lblErr.Text = intErr
            lblErr.Refresh()
        End If
        If step1 = 3 Then
            lblRt.Text = intRight
            lblRt.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' X1 stays visible when there are errors or CheckOPEN is ticked, so the workbook can be
    ''' inspected. Otherwise its workbooks are closed, it quits and the COM reference is released.
    ''' END1 then chooses between the completed-import path and the stopped-early path.
    ''' </summary>
    Private Sub endshow1()

        If intErr <> 0 Then
            X1.Visible = True
        ElseIf CheckOPEN.Checked Then
            X1.Visible = True
        Else
            Try

                X1.Visible = False
                X1.Workbooks.Close()
                X1.Quit()
                ' ReleaseComObject followed by GC.Collect drops this process's hold on the COM
                ' object so the external application can exit.
                Marshal.ReleaseComObject(X1)
                GC.Collect()
                X1 = Nothing
            Catch ex As Exception
                ' If shutting down X1 throws, every running process named EXCEL is killed,
                ' including ones this form did not start.
                Dim allProcesses() As Process = Process.GetProcesses
                For Each prcOn As Process In allProcesses
                    If prcOn.ProcessName.ToUpper() = "EXCEL" Then
                        prcOn.Kill()
                    End If
                Next
            End Try

        End If
        lblErr.Text = intErr
        lblRt.Text = intRight
        If END1 Then


            ' With no errors the preview is shown and btnAgain and btnAdd become available. With
            ' errors the tables are emptied and only btnAgain is offered, so the source must be
            ' corrected and re-imported.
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

            End If


        Else
            ' When END1 is false and Y is not 3, the message reports Y as the blank row in column
            ' A, and the buttons stay as btnIn left them. When Y is 3, the form returns to its
            ' starting buttons with empty tables.
            If Y <> 3 Then
                MsgBox_fw("EXCEL A欄 " & Y.ToString() & "行 為空白，匯入檢查中止!!", MsgBoxStyle.OkOnly, "")

            Else
                btnOpen.Visible = True
                btnIn.Visible = True
                btnAgain.Visible = False
                btnAdd.Visible = False
                dtO.Clear()
                dtP.Clear()
                dtS.Clear()

            End If

        End If

    End Sub


    ''' <summary>
    ''' Opens the template Quotation.xlsx from Apppath\Excel with its associated program. Both
    ''' branches are identical, so PuC153 does not change the result.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkStyle1.LinkClicked


        If PuC153 = "A" Then
            If My.Computer.FileSystem.FileExists(Apppath & "\Excel\" & "Quotation.xlsx") Then
                Process.Start(Apppath & "\Excel\" & "Quotation.xlsx")
            Else
                MsgBox_fw("找不到檔案:" & Apppath & "\Excel\" & "Quotation.xlsx", MsgBoxStyle.OkOnly, "")
            End If
        Else
            If My.Computer.FileSystem.FileExists(Apppath & "\Excel\" & "Quotation.xlsx") Then
                Process.Start(Apppath & "\Excel\" & "Quotation.xlsx")
            Else
                MsgBox_fw("找不到檔案:" & Apppath & "\Excel\" & "Quotation.xlsx", MsgBoxStyle.OkOnly, "")
            End If

        End If
    End Sub

    ''' <summary>
    ''' clsrow runs first so dtO shows every order and the detail filters are rebuilt. The first
    ''' order's products and services are then shown, the totals are filled and the columns are
    ''' configured.
    ''' </summary>
    Private Sub ShowgvO()
        clsrow()
        gvOrder.DataSource = dtO
        gvOrder.Refresh()

        '===============================
        If dtO.Rows.Count > 0 Then
            ShowgvP(dtO.Rows(0).Item("編號").ToString)
            ShowgvS(dtO.Rows(0).Item("編號").ToString)
        End If
        Dim S1, S2, SS As Double
        S1 = 0
        S2 = 0
        SS = 0
        ' suball reads DataTable.Rows rather than the filtered DefaultView, so the totals cover
        ' all orders even though the detail grids show only one.
        suball(S1, S2, SS)

        Labelorder.Text = S1.ToString
        Labelpro.Text = S2.ToString
        Labelmoney.Text = SS.ToString

        '====================================
        chggrid(gvOrder)
        chggrid(gvP)
        chggrid(gvS)


        ' Grid-level ReadOnly is cleared so the per-column settings decide. Every column starts
        ' unsortable and read-only. Only the price and quantity columns become editable and get
        ' UnLockColor, while the name column gets SelectColor but stays read-only.
        With gvP
            Me.gvP.ReadOnly = False
            Dim intCount As Integer = 0
            For intCount = 0 To .ColumnCount - 1
                .Columns(intCount).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(intCount).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(intCount).ReadOnly = True
                Select Case intCount
                    Case dtp_DLp

                    Case dtp_商品名稱
                        .Columns(intCount).DefaultCellStyle.BackColor = SelectColor
                        .Columns(intCount).DefaultCellStyle.SelectionBackColor = SelectColor
                    Case dtp_商品單價, dtp_商品數量
                        .Columns(intCount).DefaultCellStyle.BackColor = UnLockColor
                        .Columns(intCount).DefaultCellStyle.SelectionBackColor = UnLockColor
                        .Columns(intCount).ReadOnly = False

                    Case Else

                End Select

            Next
        End With

        ' The services grid uses the same column scheme as the products grid, with the service
        ' name, price and quantity columns.
        With gvS
            Me.gvS.ReadOnly = False
            Dim intCount As Integer = 0
            For intCount = 0 To .ColumnCount - 1
                .Columns.Item(intCount).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns.Item(intCount).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns.Item(intCount).ReadOnly = True
                Select Case intCount
                    Case dts_DLp

                    Case dts_服務名稱
                        .Columns.Item(intCount).DefaultCellStyle.BackColor = SelectColor
                        .Columns.Item(intCount).DefaultCellStyle.SelectionBackColor = SelectColor
                    Case dts_服務單價, dts_服務數量
                        .Columns.Item(intCount).DefaultCellStyle.BackColor = UnLockColor
                        .Columns.Item(intCount).DefaultCellStyle.SelectionBackColor = UnLockColor
                        .Columns.Item(intCount).ReadOnly = False

                    Case Else

                End Select


            Next
        End With
    End Sub
    ''' <summary>
    ''' Single quotes are doubled so the value is a valid RowFilter literal; sNo A'1 becomes
    ''' 編號='A''1'. Binding the DefaultView makes the grid show only that order's products.
    ''' </summary>
    Private Sub ShowgvP(ByVal sNo As String)

        dtP.DefaultView.RowFilter = "編號='" + Replace(sNo, "'", "''") + "'"
        gvP.DataSource = dtP.DefaultView

    End Sub
    Private Sub ShowgvS(ByVal sNo As String)

        dtS.DefaultView.RowFilter = "編號='" + Replace(sNo, "'", "''") + "'"

        gvS.DataSource = dtS.DefaultView

    End Sub
    ''' <summary>
    ''' Removes the filters on all three tables; ShowgvO calls it before rebinding.
    ''' </summary>
    Public Sub clsrow()
        dtO.DefaultView.RowFilter = ""
        dtP.DefaultView.RowFilter = ""
        dtS.DefaultView.RowFilter = ""
    End Sub
    ''' <summary>
    ''' Clicking any cell of an order row refilters products and services to that row's 編號. Header
    ''' clicks have RowIndex -1 and are ignored.
    ''' </summary>
    Private Sub gvOrder_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvOrder.CellClick
        Dim iColumnIndex As Integer = 0
        iColumnIndex = e.ColumnIndex
        If gvOrder.RowCount > 0 Then

            If e.RowIndex < 0 Then
                Exit Sub
            End If
            Try
                Application.DoEvents()


                ShowgvP(gvOrder.Item("編號", e.RowIndex).Value & "")
                ShowgvS(gvOrder.Item("編號", e.RowIndex).Value & "")


            Catch ex As Exception
                ShowMsg(Me, ex, Err, "", False)
            Finally
                Application.DoEvents()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Column 0 acts as a delete control. When only one product row is shown, it is reset to
    ''' defaults (序號 1, empty code and name, price 0, quantity 1) instead of being removed, so at
    ''' least one row always stays visible.
    ''' </summary>
    Private Sub gvP_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvP.CellContentClick

        If gvP.RowCount <= 0 Then Exit Sub
        If Me.gvP.CurrentCell.RowIndex < 0 Then
            Exit Sub
        End If


        Dim iColumnIndex As Integer = 0
        iColumnIndex = e.ColumnIndex
        Select Case iColumnIndex
            Case 0


                Try

                    If gvP.RowCount = 1 Then
                        gvP.Rows(e.RowIndex).Cells.Item(dtp_序號).Value = "1"
                        gvP.Rows(e.RowIndex).Cells.Item(dtp_商品代碼).Value = ""
                        gvP.Rows(e.RowIndex).Cells.Item(dtp_商品名稱).Value = ""
                        gvP.Rows(e.RowIndex).Cells.Item(dtp_商品單價).Value = "0"
                        gvP.Rows(e.RowIndex).Cells.Item(dtp_商品數量).Value = "1"
                    Else
                        gvP.Rows.RemoveAt(gvP.CurrentRow.Index)
                    End If
                    Exit Sub
                Catch ex As Exception
                    MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
                End Try


            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Services follow the same rule: the last visible row is reset to defaults rather than
    ''' removed.
    ''' </summary>
    Private Sub gvS_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvS.CellContentClick

        If gvS.RowCount <= 0 Then Exit Sub
        If Me.gvS.CurrentCell.RowIndex < 0 Then
            Exit Sub
        End If


        Dim iColumnIndex As Integer = 0
        iColumnIndex = e.ColumnIndex
        Select Case iColumnIndex
            Case 0


                Try

                    If gvS.RowCount = 1 Then

                        gvS.Rows(e.RowIndex).Cells.Item(dts_序號).Value = "1"
                        gvS.Rows(e.RowIndex).Cells.Item(dts_服務代碼).Value = ""
                        gvS.Rows(e.RowIndex).Cells.Item(dts_服務名稱).Value = ""
                        gvS.Rows(e.RowIndex).Cells.Item(dts_服務單價).Value = "0"
                        gvS.Rows(e.RowIndex).Cells.Item(dts_服務數量).Value = "1"
                    Else
                        gvS.Rows.RemoveAt(gvS.CurrentRow.Index)
                    End If
                    Exit Sub
                Catch ex As Exception
                    MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
                End Try


            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Column 0 deletes an order: first the product and service rows shown in the detail grids
    ''' (that order's rows), then the order row itself. ShowgvO then rebinds and recalculates the
    ''' totals.
    ''' </summary>
    Private Sub gvOrder_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvOrder.CellContentClick

        If gvOrder.RowCount <= 0 Then Exit Sub
        If Me.gvOrder.CurrentCell.RowIndex < 0 Then
            Exit Sub
        End If

        Dim iColumnIndex As Integer = 0
        iColumnIndex = e.ColumnIndex
        Select Case iColumnIndex
            Case 0


                Try

                    If gvP.Rows.Count > 0 Then
                        ' Rows shift after each removal. The catch removes row 0 whenever index i
                        ' is past the end. With 3 rows: i=0 removes row 0, i=1 removes row 1, and
                        ' i=2 fails, so the catch removes the last remaining row.
                        For i As Integer = 0 To gvP.Rows.Count - 1
                            Try
                                gvP.Rows.RemoveAt(i)
                            Catch ex As Exception
                                gvP.Rows.RemoveAt(0)
                            End Try

                        Next

                    End If

                    If gvS.Rows.Count > 0 Then
                        For i As Integer = 0 To gvS.Rows.Count - 1
                            Try
                                gvS.Rows.RemoveAt(i)
                            Catch ex As Exception
                                gvS.Rows.RemoveAt(0)
                            End Try

                        Next

                    End If

                    gvOrder.Rows.RemoveAt(gvOrder.CurrentRow.Index)
                Catch ex As Exception
                    gvOrder.Rows.RemoveAt(0)
                End Try

                ShowgvO()

        End Select
    End Sub


    ''' <summary>
    ''' Restores the starting buttons and clears the tables, the counters, the three totals and
    ''' List2. It also re-enables btnAdd and ComboC122.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgain.Click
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
    ''' All columns size to their content and column 1 is hidden. Freezing one column also keeps the
    ''' columns to its left in view while scrolling horizontally: index 4 for gvOrder and index 3
    ''' for the detail grids. These indexes require enough columns to be bound.
    ''' </summary>
    Private Sub chggrid(ByRef dg1 As DataGridView)
        Dim intCount As Integer = 0
        For intCount = 0 To dg1.Columns.Count - 1
            dg1.Columns.Item(intCount).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Next

        dg1.Columns.Item(1).Visible = False
        Select Case dg1.Name
            Case "gvOrder"
                dg1.Columns.Item(4).Frozen = True
            Case "gvP"
                dg1.Columns.Item(3).Frozen = True
            Case "gvS"
                dg1.Columns.Item(3).Frozen = True
        End Select

    End Sub
    Private Sub suball(ByRef o1 As Double, ByRef p1 As Double, ByRef s1 As Double)
        Dim i As Integer = 0
        o1 = 0

        p1 = 0
        s1 = 0

        o1 = dtO.Rows.Count

        For i = 0 To dtP.Rows.Count - 1
            p1 = p1 + Convert.ToDouble(dtP.Rows(i).Item("商品數量").ToString)
            s1 = s1 + (Convert.ToDouble(dtP.Rows(i).Item("商品數量").ToString) * Convert.ToDouble(dtP.Rows(i).Item("商品單價").ToString))
        Next
        For i = 0 To dtS.Rows.Count - 1
            s1 = s1 + Convert.ToDouble(dtS.Rows(i).Item("服務單價").ToString)

        Next

    End Sub

End Class
