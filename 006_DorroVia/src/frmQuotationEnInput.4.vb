' Imports a spreadsheet of orders into three linked tables and lets the user review and trim them
' before adding them. The user picks a workbook, and btnIn_Click runs checkExl on it, which fills
' dtO with orders, dtP with products and dtS with services and updates the intErr, intRight, Y and
' END1 counters. endshow1 then reads those counters and either shows the preview or clears
' everything. The grids are linked through the 編號 column: selecting an order filters the product
' and service grids to that value. The Excel instance X1 is shared with checkExl and is released
' here when it is no longer needed.
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.IO
Imports System.Math

Partial Public Class frmQuotationEnInput
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Releases the two tables mydt2 and mydt3 before the form itself is disposed and closed.
    ''' </summary>
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        mydt2.Dispose()
        mydt3.Dispose()
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets the user pick the workbook, starting in the folder remembered through ini_rw under the
    ''' "EZTooL_OpenFile" / "frmQuotationEnInput" keys.
    ''' </summary>
    Private Sub btnOpen_Click(sender As System.Object, e As System.EventArgs) Handles btnOpen.Click
        Dim filexls As String

        filexls = ""
        ' The call with False loads the remembered folder into filexls; the later call with True
        ' stores the newly chosen folder.
        ini_rw("EZTooL_OpenFile", "frmQuotationEnInput", filexls, False, True)

        ' Both branches suggest the same file name, so PuC153 does not change the default.
        If PuC153 = "A" Then
            OpenFileDialog1.FileName = "QuotationEN.xlsx"
        Else
            OpenFileDialog1.FileName = "QuotationEN.xlsx"
        End If
        ' With no remembered folder, the dialog starts in the Excel subfolder of the application
        ' folder.
        If filexls.Trim = "" Then
            OpenFileDialog1.InitialDirectory = Application.StartupPath & "\Excel\" '預設路徑
        Else
            OpenFileDialog1.InitialDirectory = filexls.Trim & "\" '預設路徑
        End If
        OpenFileDialog1.Filter = "Excel Files(*.xls;*.csv;*.xlsx)|*.xls;*.csv;*.xlsx|" & "All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        Dim result As DialogResult
        result = OpenFileDialog1.ShowDialog
        If result = Windows.Forms.DialogResult.OK Then
            ' Only the folder is remembered; the full path goes into lblFile, which btnIn_Click
            ' requires to be non-empty.
            filexls = Path.GetDirectoryName(OpenFileDialog1.FileName)
            ini_rw("EZTooL_OpenFile", "frmQuotationEnInput", filexls, True, True)
            lblFile.Text = OpenFileDialog1.FileName
            lblFile.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Hides every action button while checkExl runs so a second import cannot start mid-way, and
    ''' shows a wait label. Only CheckOPEN and Close are restored here; endshow1 decides which other
    ''' buttons come back.
    ''' </summary>
    Private Sub btnIn_Click(sender As System.Object, e As System.EventArgs) Handles btnIn.Click
        Dim tEAN13str As String
        Dim L13 As Integer

        If lblFile.Text = "" Then
            MsgBox_fw(("請先選檔"), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        intErr = 0
        intRight = 0
        lblRt.Text = "0"
        lblErr.Text = "0"
        ' Clears the three tables so rows from an earlier run do not mix with this one.
        dtO.Clear()
        dtP.Clear()
        dtS.Clear()
        btnOpen.Visible = False
        btnIn.Visible = False
        btnAgain.Visible = False
        btnClose.Visible = False
        CheckOPEN.Visible = False
        TL2.Visible = True
        TL2.Text = fw(("檢查EXCEL資料中，請稍後‧‧‧"))
        ' Refresh paints the label now, before checkExl holds the UI thread for the whole check.
        TL2.Refresh()

        checkExl(lblFile.Text)
        endshow1()
        CheckOPEN.Visible = True
        btnClose.Visible = True

        TL2.Visible = False
        TL2.Refresh()


    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        frmHelp.gHelp("2-07", "", "")
    End Sub

    ''' <summary>
    ''' Progress display chosen by step1: 1 shows Y - 2 (Y = 10 displays 8), 2 shows the error count
    ''' and 3 shows the success count.
    ''' </summary>
    Private Sub showmsg1(ByVal step1 As Integer)
        If step1 = 1 Then
            lblCount.Text = (Y - 2).ToString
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
    ''' Runs after checkExl. X1 stays visible when there are errors or CheckOPEN is ticked, so the
    ''' user can inspect the sheet; otherwise Excel is shut down.
    ''' </summary>
    Private Sub endshow1()

        If intErr <> 0 Then
            X1.Visible = True
        Else
            If CheckOPEN.Checked = True Then
                X1.Visible = True
            Else
                Try

                    X1.Visible = False
                    ' Closing the workbooks, quitting, releasing the COM reference and collecting
                    ' garbage all come before clearing X1, so that the Excel process can exit.
                    X1.Workbooks.Close()

                    X1.Quit()
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
                    GC.Collect()

                    X1 = Nothing

                Catch ex As Exception
                    Dim MyProcess() As Process = System.Diagnostics.Process.GetProcesses
                    Dim myProc As Process
                    For Each myProc In MyProcess
                        If myProc.ProcessName.ToUpper = "EXCEL" Then
                            myProc.Kill()
                        End If
                    Next
                End Try

            End If
        End If
        lblErr.Text = (intErr)
        lblRt.Text = (intRight)

        ' END1 marks that checkExl reached the end of the data. With no errors, the preview is
        ' shown and btnAdd is offered; with errors, the tables are emptied and only btnAgain is
        ' offered.
        If END1 = True Then
            If intErr = 0 Then
                MsgBox_fw(("匯入完畢，預覽如沒問題請接著按【匯入訂單】"), MsgBoxStyle.OkOnly, "")
                ShowgvO()
                btnAgain.Visible = True
                btnAdd.Visible = True
            Else

                MsgBox_fw(("資料來源有誤，請先更正後，再重新匯入!!"), MsgBoxStyle.OkOnly, "")
                btnOpen.Visible = False
                btnIn.Visible = False
                btnAgain.Visible = True
                btnAdd.Visible = False
                dtO.Clear()
                dtP.Clear()
                dtS.Clear()
            End If

        Else
            ' With END1 false and Y not 3, a blank column A cell at row Y stopped the check, and
            ' the buttons hidden by btnIn stay hidden. Y = 3 is treated as nothing read, so the
            ' form returns to choosing a file.
            If Y <> 3 Then
                MsgBox_fw(("EXCEL A欄 " & Y.ToString & "行 為空白，匯入檢查中止!!"), MsgBoxStyle.OkOnly, "")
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
    ''' Opens the template workbook in its associated program; both PuC153 branches use the same
    ''' path.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkStyle1.LinkClicked

        If PuC153 = "A" Then
            If My.Computer.FileSystem.FileExists(Apppath & "\Excel\QuotationEN.xlsx") Then
                System.Diagnostics.Process.Start(Apppath & "\Excel\QuotationEN.xlsx")
            Else
                MsgBox_fw("找不到檔案:" + Apppath + "\Excel\QuotationEN.xlsx", MsgBoxStyle.OkOnly, "")
            End If

        Else
            If My.Computer.FileSystem.FileExists(Apppath & "\Excel\QuotationEN.xlsx") Then
                System.Diagnostics.Process.Start(Apppath & "\Excel\QuotationEN.xlsx")
            Else
                MsgBox_fw("找不到檔案:" + Apppath + "\Excel\QuotationEN.xlsx", MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds the order grid with all filters cleared and shows the first order's products and
    ''' services. It then updates the totals and styles the grids, after binding, because that
    ''' styling indexes the columns the binding creates.
    ''' </summary>
    Private Sub ShowgvO()

        clsrow()

        gvOrder.DataSource = dtO

        gvOrder.Refresh()
        If dtO.Rows.Count > 0 Then
            ShowgvP(dtO.Rows(0)("編號").ToString)
            ShowgvS(dtO.Rows(0)("編號").ToString)
        End If

        Dim o1, p1, s1 As Double

        suball(o1, p1, s1)
        Labelorder.Text = o1.ToString
        Labelpro.Text = p1.ToString
        Labelmoney.Text = s1.ToString

        chggrid(gvOrder)
        chggrid(gvP)
        chggrid(gvS)

        ' In the product grid every column is read-only except unit price and quantity, which get
        ' UnLockColor. The name column is marked with SelectColor, and the dtp_DLp column keeps
        ' the default style.
        With gvP
            gvP.ReadOnly = False
            For g = 0 To .ColumnCount - 1 '資料數
                .Columns(g).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(g).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(g).ReadOnly = True
                Select Case g
                    Case dtp_DLp

                    Case dtp_商品名稱
                        '---顯示選取格---
                        .Columns(g).DefaultCellStyle.BackColor = SelectColor
                        .Columns(g).DefaultCellStyle.SelectionBackColor = SelectColor
                    Case dtp_商品單價, dtp_商品數量
                        '設定 解凍欄位 的顏色為白色
                        .Columns(g).DefaultCellStyle.BackColor = UnLockColor
                        .Columns(g).DefaultCellStyle.SelectionBackColor = UnLockColor
                        .Columns(g).ReadOnly = False
                End Select
            Next
        End With

        With gvS
            gvS.ReadOnly = False
            For g = 0 To .ColumnCount - 1 '資料數
                .Columns(g).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(g).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(g).ReadOnly = True
                Select Case g
                    Case dts_DLp

                    Case dts_服務名稱
                        '---顯示選取格---
                        .Columns(g).DefaultCellStyle.BackColor = SelectColor
                        .Columns(g).DefaultCellStyle.SelectionBackColor = SelectColor
                    Case dts_服務單價, dts_服務數量
                        '設定 解凍欄位 的顏色為白色
                        .Columns(g).DefaultCellStyle.BackColor = UnLockColor
                        .Columns(g).DefaultCellStyle.SelectionBackColor = UnLockColor
                        .Columns(g).ReadOnly = False
                End Select
            Next
        End With
    End Sub

    Private Sub ShowgvP(ByVal sNo As String)
        ' Doubling single quotes keeps the RowFilter expression valid; for example, A'1 becomes
        ' 編號='A''1'.
        dtP.DefaultView.RowFilter = "編號='" & Replace(sNo, "'", "''") & "'"
        gvP.DataSource = dtP.DefaultView
    End Sub

    Private Sub ShowgvS(ByVal sNo As String)
        dtS.DefaultView.RowFilter = "編號='" & Replace(sNo, "'", "''") & "'"
        gvS.DataSource = dtS.DefaultView
    End Sub

    ''' <summary>
    ''' Removing all three filters makes every row visible again before the order grid is rebound.
    ''' </summary>
    Sub clsrow()
        dtO.DefaultView.RowFilter = ""
        dtP.DefaultView.RowFilter = ""
        dtS.DefaultView.RowFilter = ""


    End Sub

    ''' <summary>
    ''' Clicking any cell of an order row shows that order's products and services. The &amp; ""
    ''' turns a null cell value into an empty string.
    ''' </summary>
    Private Sub gvOrder_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvOrder.CellClick
        Dim J2 As Integer
        J2 = e.ColumnIndex
        If gvOrder.RowCount > 0 Then
            If e.RowIndex >= 0 Then
                Try
                    System.Windows.Forms.Application.DoEvents()
                    ShowgvP(gvOrder.Item("編號", e.RowIndex).Value & "")
                    ShowgvS(gvOrder.Item("編號", e.RowIndex).Value & "")
                Catch ex As Exception
                    ShowMsg(Me, ex, Err, "", False)
                Finally
                    System.Windows.Forms.Application.DoEvents()
                End Try


            End If
        End If


    End Sub

    ''' <summary>
    ''' Column 0 is the delete column. When only one row is left, it is reset to blanks (sequence 1,
    ''' price 0, quantity 1) instead of removed, so the grid keeps a row. Otherwise the current row
    ''' is removed, which may differ from e.RowIndex.
    ''' </summary>
    Private Sub gvP_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvP.CellContentClick
        Dim col As Integer

        Dim f As Single
        Dim dte As DateTime
        Dim Flag As Boolean
        If gvP.RowCount > 0 Then
            If gvP.CurrentCell.RowIndex < 0 Then
                Exit Sub
            End If
        Else
            Exit Sub
        End If
        col = e.ColumnIndex
        Select Case col
            Case 0 '"DEL"
                Try
                    If gvP.RowCount = 1 Then
                        gvP.Rows(e.RowIndex).Cells(dtp_序號).Value = "1"
                        gvP.Rows(e.RowIndex).Cells(dtp_商品代碼).Value = ""
                        gvP.Rows(e.RowIndex).Cells(dtp_商品名稱).Value = ""
                        gvP.Rows(e.RowIndex).Cells(dtp_商品單價).Value = "0"
                        gvP.Rows(e.RowIndex).Cells(dtp_商品數量).Value = "1"

                    Else
                        gvP.Rows.RemoveAt(gvP.CurrentRow.Index)
                    End If


                Catch ex As Exception
                    MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
                End Try


        End Select


    End Sub

    ''' <summary>
    ''' Same delete rule as the product grid, applied to the service grid and its dts_ columns.
    ''' </summary>
    Private Sub gvS_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvS.CellContentClick
        Dim col As Integer

        Dim f As Single
        Dim dte As DateTime
        If gvS.RowCount > 0 Then
            If gvS.CurrentCell.RowIndex < 0 Then
                Exit Sub
            End If
        Else
            Exit Sub
        End If
        col = e.ColumnIndex
        Select Case col
            Case 0 '"DEL"
                Try
                    If gvS.RowCount = 1 Then
                        gvS.Rows(e.RowIndex).Cells(dts_序號).Value = "1"
                        gvS.Rows(e.RowIndex).Cells(dts_服務代碼).Value = ""
                        gvS.Rows(e.RowIndex).Cells(dts_服務名稱).Value = ""
                        gvS.Rows(e.RowIndex).Cells(dts_服務單價).Value = "0"
                        gvS.Rows(e.RowIndex).Cells(dts_服務數量).Value = "1"

                    Else
                        gvS.Rows.RemoveAt(gvS.CurrentRow.Index)
                    End If


                Catch ex As Exception
                    MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
                End Try
        End Select


    End Sub

    ''' <summary>
    ''' Deleting an order first removes the visible product and service rows, which the filter
    ''' limits to that order. It then removes the order row and rebuilds the view with ShowgvO.
    ''' </summary>
    Private Sub gvOrder_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvOrder.CellContentClick
        Dim col As Integer

        Dim f As Single
        Dim dte As DateTime
        If gvOrder.RowCount > 0 Then
            If gvOrder.CurrentCell.RowIndex < 0 Then
                Exit Sub
            End If
        Else
            Exit Sub
        End If
        col = e.ColumnIndex
        Select Case col
            Case 0 '"DEL"
                Try
                    If gvP.Rows.Count > 0 Then
                        ' The upper bound is fixed when the loop starts, while rows shift on each
                        ' removal. With 3 rows, h = 0 and h = 1 remove rows, h = 2 is out of
                        ' range, and the catch removes row 0, so all 3 are removed.
                        For h As Integer = 0 To gvP.Rows.Count - 1
                            Try
                                gvP.Rows.RemoveAt(h)
                            Catch ex As Exception
                                gvP.Rows.RemoveAt(0)

                            End Try

                        Next
                    End If
                    If gvS.Rows.Count > 0 Then
                        For h As Integer = 0 To gvS.Rows.Count - 1
                            Try
                                gvS.Rows.RemoveAt(h)
                            Catch ex As Exception
                                gvS.Rows.RemoveAt(0)
                            End Try

                        Next
                    End If
                    gvOrder.Rows.RemoveAt(gvOrder.CurrentRow.Index)
                Catch ex As Exception
                    ' If removing the current order row fails, the first order row is removed
                    ' instead.
                    gvOrder.Rows.RemoveAt(0)
                End Try
                ShowgvO()
        End Select


    End Sub

    ''' <summary>
    ''' Resets the form for a new import: tables, counters, totals and List2 are cleared, and btnAdd
    ''' and ComboC122 are enabled again.
    ''' </summary>
    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnAgain.Click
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
    ''' Sizes every column to its content and hides column 1. It freezes column 4 of gvOrder or
    ''' column 3 of gvP and gvS, chosen by control name, so the left columns stay in view while
    ''' scrolling.
    ''' </summary>
    Private Sub chggrid(ByRef dg1 As DataGridView)
        Dim k1 As Integer = 0
        For k1 = 0 To dg1.Columns.Count - 1
            dg1.Columns(k1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Next
        dg1.Columns(1).Visible = False
        Select Case dg1.Name
            Case "gvOrder"
                dg1.Columns(4).Frozen = True
            Case "gvP", "gvS"
                dg1.Columns(3).Frozen = True
        End Select

    End Sub

    ''' <summary>
    ''' o1 is the order count, and p1 is the sum of product quantities. s1 adds quantity × unit
    ''' price for each product plus each service's unit price, with no service quantity applied. For
    ''' one product of quantity 2 at 100 and one service at 50: o1 = 1, p1 = 2, s1 = 250.
    ''' </summary>
    Private Sub suball(ByRef o1 As Double, ByRef p1 As Double, ByRef s1 As Double)
        Dim k1 As Integer = 0
        o1 = 0
        p1 = 0
        s1 = 0
        With dtO
            o1 = .Rows.Count
        End With

        With dtP
            For k1 = 0 To .Rows.Count - 1
                p1 = p1 + Convert.ToDouble(.Rows(k1)("商品數量").ToString)
                s1 = s1 + Convert.ToDouble(.Rows(k1)("商品數量").ToString) * Convert.ToDouble(.Rows(k1)("商品單價").ToString)
            Next

        End With
        With dtS
            For k1 = 0 To .Rows.Count - 1
                s1 = s1 + Convert.ToDouble(.Rows(k1)("服務單價").ToString)
            Next

        End With
    End Sub


End Class
