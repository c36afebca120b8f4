''' <summary>
''' Lets the user collect products into the grid table tbG, set a label count (張數) for each, then
''' print, preview or export labels through two templates keyed "TBA011_01" and "TBA011_02".
''' Products reach tbG in one of two ways. A caller can pass a table to gHelp, which Load hands to
''' subitem. Or the user picks interactively: a category choice or keyword search fills tb (bound to
''' ListBox1), entries move between tb and tb1 (bound to ListBox2), and Button4 turns tb1's codes
''' into an IN list for AddBarcode, which appends to tbG. The print and export buttons walk the grid
''' rows and pass each product code, count, warehouse and chosen printer to fun_Exceldefprn_Item or
''' fun_Exceldefprn2_ITEM_save_all, with Lock/LockUn bracketing each loop.
''' </summary>
Public Class frmLabel
    Private pub1 As New Pub
    Private msg1 As String
    Private STATE As String
    Private STATE1 As String
    ''' <summary>
    ''' Candidate list bound to ListBox1; it is replaced with a new table by every category change
    ''' and every keyword search.
    ''' </summary>
    Private tb As DataTable
    Private tbx As DataTable
    ''' <summary>
    ''' Chosen list bound to ListBox2; Load adds its 代碼/名稱 columns before binding, and Button4
    ''' empties it after turning its codes into a query.
    ''' </summary>
    Public tb1 As New DataTable
    ''' <summary>
    ''' Holds a copy of the raw query result in subitem, so each caller code can be looked up while
    ''' tbG is rebuilt.
    ''' </summary>
    Public tb2 As New DataTable
    ''' <summary>
    ''' Rows shown in DataGrid1; the print, preview and export handlers all read the products and
    ''' counts from here through the grid.
    ''' </summary>
    Private tbG As New DataTable
    Private tbc As DataTable
    Private prPrintStr As String = ""
    Private PrPrnName As String
    Public xi As Integer = 0
    Public xj As Integer = 0
    Private cPrn As String = ""
    Private cPrn1 As String = ""
    Private cPrn2 As String = ""
    Private prtxtPhoto As String = ""
    Private ofd As OpenFileDialog
    Private mainFont As Font
    Private mainFont1 As Font
    Private tbd As DataTable
    Private S3 As String = "", S100 As String = ""
    Private GX As Decimal = 0, GY As Decimal = 0
    ''' <summary>
    ''' Last keyword searched with Enter; pressing Enter again on the same text adds the results
    ''' instead of searching again.
    ''' </summary>
    Private Fstr As String = ""
    Private status As Boolean = True
    ''' <summary>
    ''' Chooses the data source for every product query: True reads TBA011 keyed by A01, False reads
    ''' TBA011PrTyX keyed by C05.
    ''' </summary>
    Public bolTBA011 As Boolean = True
    ''' <summary>
    ''' Copied wholesale into tbG by AddBarcode1.
    ''' </summary>
    Private BarCodeTable As New DataTable() '打印條碼記錄表
    Private ColBarCode As Integer = 0 '序列
    Private ColItemSN As Integer = 1 '序列
    Private ColItemName As Integer = 2 '名稱
    Private ColMoney As Integer = 3 '金額
    Private ColPage As Integer = 4 '打印總數
    '
    Private ColDL As Integer = 0 'ID
    ''' <summary>
    ''' Indices 0 to 6 follow the column order of the SELECT in subitem and in AddBarcode's TBA011
    ''' branch (DL, 商品代碼, 商品名稱, 張數, 資料設定, 預覽一, 預覽二); change both together.
    ''' </summary>
    Private ColA01 As Integer = 1 '商品代碼
    Private ColC01 As Integer = 2 '商品名稱
    Private ColQty As Integer = 3 '張數
    Private ColDataSet As Integer = 4 '資料設定
    Private ColView1 As Integer = 5 '預覽一
    Private ColView2 As Integer = 6 '預覽二
    ''' <summary>
    ''' Caller-supplied items; subitem reads its A01 (product code) and Qty (count) columns.
    ''' </summary>
    Private mydtItem As New DataTable
    ''' <summary>
    ''' Sort flag from gHelp: "B" orders subitem's query by product code; any other value orders it
    ''' by name.
    ''' </summary>
    Private cm1 As String
    Private leOK As Boolean = True
    Private msg3 As Integer = 0
    '
    Private my編輯 As Boolean = True
    ''' <summary>
    ''' Filled by sub_商標資料 and emptied by Button8 and AddBarcode1.
    ''' </summary>
    Private my_商標1 As New DataTable
    Private my_商標2 As New DataTable
    ''' <summary>
    ''' Warehouse value passed to every fun_Exceldefprn_Item call; gHelp turns Nothing into an empty
    ''' string.
    ''' </summary>
    Private my架位倉庫 As String = ""
    '
    Public Function gHelp(ByRef refdt As DataTable, ByVal by_s架位倉庫 As String, Optional ByVal cm As String = "A") As Boolean
        Try
            'cm="B"由商品代碼排序
            my架位倉庫 = If(by_s架位倉庫, "")
            mydtItem = refdt
            cm1 = cm
            Me.ShowDialog()
            Return True
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Configures the grid and shows the form only when DocNum is empty; any other value returns
    ''' True without showing anything.
    ''' </summary>
    Public Function gHelp1(ByVal DocNum As String) As Boolean
        Try
            If DocNum = "" Then
                DataGrid1.ReadOnly = False

                With DataGrid1
                    .RowHeadersWidth = 25   '與數理化保持一致
                    Dim swid As Short = Int((DataGrid1.Width - 55) / 7) 'fixed width of columns
                    For i As Integer = 0 To .ColumnCount - 1
                        .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable '不能排序
                        ' Code and name columns keep the fixed widths set below; every other
                        ' column auto-sizes to its contents.
                        Select Case i
                            Case ColA01, ColC01
                            Case Else
                                .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells 'fill
                        End Select
                    Next
                    .Columns(ColDL).Width = 50
                    .Columns(ColA01).Width = 190
                    .Columns(ColC01).Width = 350
                    .Columns(ColA01).ReadOnly = True '不能編輯
                    .Columns(ColC01).ReadOnly = True '不能編輯
                End With
                Me.ShowDialog()
            End If
            Return True
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Order matters: categories load first, then printers, then tb1's schema and the ListBox2
    ''' binding, then the first category query. Caller items load last, so the grid formatting at
    ''' the end applies to them.
    ''' </summary>
    Private Sub frmBarcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer = 0
        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text
        SetFontSize(Me)
        Call setComboBox()
        Panel2.Visible = False
        Dim ahi As New DataColumn
        Dim by As String = PrintDocument1.PrinterSettings.PrinterName
        ' Both arrays are sized to the installed printer count; each printer name serves as both
        ' the value and the display text.
        Dim strY As String() = New String(System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1) {}
        Dim strYA As String() = New String(System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1) {}
        For Each strPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            strY(i) = strPrinter
            strYA(i) = strPrinter
            i = i + 1
        Next
        ComboListsNotDB(ComboPrn, strY, strYA)
        ' The document's printer is set from the combo before the saved choice is restored below.
        PrintDocument1.PrinterSettings.PrinterName = Me.ComboPrn.SelectedValue
        Dim gh As Graphics = Me.CreateGraphics
        Dim bl_fun_comboAutoWith As Boolean = fun_comboAutoWith(gh, ComboPrn)
        ' puC9026 holds the printer saved by setBarcode on an earlier close; if it is empty, the
        ' first installed printer is selected.
        If puC9026 <> "" Then
            ComboPrn.SelectedValue = puC9026
        Else
            If ComboPrn.Items.Count > 0 Then ComboPrn.SelectedIndex = 0
        End If

        ' tb1 needs its 代碼 and 名稱 columns before ListBox2 binds to those member names.
        Dim tbc1 As DataColumn
        tbc1 = New DataColumn
        tbc1.DataType = System.Type.GetType("System.String")
        tbc1.ColumnName = "代碼"
        tb1.Columns.Add(tbc1)
        tbc1 = New DataColumn
        tbc1.DataType = System.Type.GetType("System.String")
        tbc1.ColumnName = "名稱"
        tb1.Columns.Add(tbc1)

        Me.ListBox2.ValueMember = "代碼" '實際資料庫名稱
        Me.ListBox2.DisplayMember = "名稱" '要顯示中文
        Me.ListBox2.DataSource = tb1
        DataGrid1.DataMember = "tbG"
        DataGrid1.DataSource = tbG
        '
        Call ComboBox1_SelectionChangeCommitted(ComboBox1, EventArgs.Empty)
        txtKW.BackColor = UnLockColor
        ComboPrn.BackColor = UnLockColor

        Me.ListBox1.BackColor = UnLockColor
        Me.ListBox2.BackColor = UnLockColor
        ' subitem runs only when gHelp supplied at least one item row.
        If mydtItem.Rows.Count > 0 Then subitem()

        fw_gridhand(DataGrid1)
        ' Any failure here, such as the grid not yet having a 張數 column, is ignored so loading can
        ' finish.
        Try
            DataGrid1.Columns(ColQty).DefaultCellStyle.Format = PubNumericGrid
            DataGrid1.Columns(ColQty).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads categories into tbc and binds ComboBox1. The query must return at least one row,
    ''' because Rows(0) is read for the default selection.
    ''' </summary>
    Private Sub setComboBox()
        tbc = New DataTable

        Dim strsqlc As String = get_combo_TBA013_ItemTypeTSQL("", "代碼", "名稱", "")
        AdoConn1.objCmd.CommandText = strsqlc
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(tbc)

        Me.ComboBox1.DataSource = tbc
        Me.ComboBox1.ValueMember = "代碼" '實際資料庫名稱
        Me.ComboBox1.DisplayMember = "名稱" '要顯示中文
        Me.ComboBox1.SelectedValue = tbc.Rows(0).Item(0) '預設值
    End Sub

    ''' <summary>
    ''' Closes the form; when a printer is selected, it is saved first so the next Load can restore
    ''' it.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If Me.ComboPrn.SelectedValue = Nothing Then
            Me.Close()
            Return
        End If
        Call setBarcode()
        Me.Close()
    End Sub
    Private Sub setBarcode()
        ' Saves the printer under key "C9026" and updates puC9026, which Load reads.
        Call UpTBA001USER_notWH("C9026", ComboPrn.SelectedValue, False)
        puC9026 = ComboPrn.SelectedValue
    End Sub
    ''' <summary>
    ''' Keeps the row-count label ldg2 in step with tbG as the user moves around the grid.
    ''' </summary>
    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        If DataGrid1.CurrentRow IsNot Nothing Then '非find時，傳回值會==nothing
            If tbG.Rows.Count > 0 Then
                ldg2.Text = tbG.Rows.Count.ToString
            Else
                ldg2.Text = "0"
            End If

            Dim srow As DataGridViewRow = DataGrid1.CurrentRow
        End If
    End Sub
    ''' <summary>
    ''' Prints template TBA011_02 for each grid row whose 張數 is above zero, sending the count and
    ''' the selected printer. The first failure stops the loop and shows its message.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If tbG.Rows.Count = 0 Then
            MsgBox_fw(fw("請先選擇商品"), MsgBoxStyle.OkOnly, "")
            Return
        End If
        If Trim(ComboPrn.SelectedValue & "") = "" Then
            MsgBox_fw(fw("請選擇標籤印表機"), MsgBoxStyle.OkOnly, "")
            Return
        End If
        Dim MapX = ""
        Dim sLocal = ""
        Dim sWareHouse = ""
        Dim bolwarenull As Boolean = False
        Call Lock()
        Try
            Panel2.Visible = True
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = tbG.Rows.Count
            Label14.Text = tbG.Rows.Count
            Me.Label14.Refresh()
            For X As Integer = 0 To DataGrid1.Rows.Count - 1
                Label17.Text = X + 1
                Me.Label17.Refresh()
                ProgressBar1.Value += 1
                ' Rows with a count of zero or below are skipped, but they still advance the
                ' progress bar.
                If CDBL_X(DataGrid1.Rows(X).Cells(ColQty).Value) > 0 Then
                    ' The False flag and a real printer name mean an actual print run; the preview
                    ' cells pass True, "1" and an empty printer instead.
                    If fun_Exceldefprn_Item("TBA011_02", Trim(Me.DataGrid1.Rows(X).Cells(ColA01).Value), my架位倉庫, False, Me.DataGrid1.Rows(X).Cells(ColQty).Value & "", ComboPrn.SelectedValue & "", sLocal, sWareHouse, bolwarenull, MapX) = False Then
                        ' A False return is turned into an exception carrying MapX's text, so the
                        ' Catch below reports it and the remaining rows are not printed.
                        Err.Description = MapX
                        Err.Raise(1)
                    End If
                End If
                ' Lets the progress label and bar repaint between rows; Lock keeps the user from
                ' starting another action meanwhile.
                Application.DoEvents()
            Next
        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            ' Runs on success and on error, so the panel hides and the controls come back either
            ' way.
            Panel2.Visible = False
            Call LockUn()
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected ListBox1 entry into tb1 and removes it from tb. ListBox1 is bound
    ''' directly to tb, so SelectedIndex is also tb's row index.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer
        Dim row As DataRow
        If Me.ListBox1.Items.Count = 0 Then Return
        If Me.ListBox1.SelectedIndex = -1 Then Return
        '改善連續按
        For i = 0 To tb1.Rows.Count - 1
            If ListBox1.SelectedValue = tb1.Rows(i).Item(0).ToString Then
                tb.Rows.RemoveAt(ListBox1.SelectedIndex)
                MsgBox_fw(fw("已有該項目"), MsgBoxStyle.OkOnly, "")
                Return
            End If
        Next
        row = tb1.NewRow
        row(0) = ListBox1.SelectedValue
        row(1) = ListBox1.Text
        tb1.Rows.Add(row)
        tb.Rows.RemoveAt(ListBox1.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Builds a comma-separated list with each tb1 code passed through SqlInsert, empties tb1 and
    ''' hands the list to AddBarcode. For example, two chosen codes give two SqlInsert results
    ''' joined by one comma.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim i As Integer, STR2 As String = ""
        If tb1.Rows.Count = 0 Then
            MsgBox_fw(fw("請先按確定加入"), MsgBoxStyle.OkOnly, "")
            Return
        End If

        For i = 0 To tb1.Rows.Count - 1
            STR2 = STR2 & SqlInsert(tb1.Rows(i).Item(0).ToString.Trim, False) & ","
        Next
        ' Drops the trailing comma; the guard above ensures there is at least one code.
        STR2 = Strings.Left(STR2, Len(STR2) - 1)
        tb1.Rows.Clear()
        AddBarcode(STR2)
    End Sub
    ''' <summary>
    ''' Moves the selected ListBox2 entry back into tb; if tb already holds that code, the entry is
    ''' only removed from tb1.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim i As Integer
        Dim row As DataRow
        If Me.ListBox2.Items.Count = 0 Then Return
        If Me.ListBox2.SelectedIndex = -1 Then Return
        '改善連續按
        For i = 0 To tb.Rows.Count - 1
            If ListBox2.SelectedValue = tb.Rows(i).Item(0).ToString Then
                tb1.Rows.RemoveAt(ListBox2.SelectedIndex)
                Return
            End If
        Next
        row = tb.NewRow
        row(0) = ListBox2.SelectedValue
        row(1) = ListBox2.Text
        tb.Rows.Add(row)
        tb1.Rows.RemoveAt(ListBox2.SelectedIndex)
    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        Me.Button2_Click(sender, EventArgs.Empty)
    End Sub

    Private Sub ListBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox2.DoubleClick
        Me.Button3_Click(sender, EventArgs.Empty)
    End Sub


    ''' <summary>
    ''' Copies every tb row into tb1, skipping codes tb1 already holds, and then empties tb.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim i As Integer
        Dim row As DataRow

        If Me.ListBox1.Items.Count = 0 Then Return
        ' Fixed before the loop, so each tb row is compared only with tb1's original rows; two
        ' identical codes inside tb would both be added.
        Dim aaa As Integer = tb1.Rows.Count - 1
        Dim bbb As Boolean = False
        If tb1.Rows.Count = 0 Then
            For i = 0 To tb.Rows.Count - 1
                row = tb1.NewRow
                row(0) = tb.Rows(i).Item(0).ToString
                row(1) = tb.Rows(i).Item(1).ToString
                tb1.Rows.Add(row)
            Next
        Else
            For g As Integer = 0 To tb.Rows.Count - 1
                For h As Integer = 0 To aaa
                    If tb1.Rows(h).Item(0).ToString = tb.Rows(g).Item(0).ToString Then
                        bbb = True
                        Exit For
                    End If
                Next
                If bbb = False Then
                    row = tb1.NewRow
                    row(0) = tb.Rows(g).Item(0).ToString
                    row(1) = tb.Rows(g).Item(1).ToString
                    tb1.Rows.Add(row)
                Else
                    ' Resets the match flag so the next tb row is judged on its own.
                    bbb = False
                End If
            Next
        End If
        tb.Rows.Clear()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        tb1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Reruns the category query for the current ComboBox1 value, if one is selected.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.ComboBox1.SelectedValue IsNot Nothing Then
            Call ComboBox1_SelectionChangeCommitted(ComboBox1, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Same refresh as RadioButton1_CheckedChanged.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.ComboBox1.SelectedValue IsNot Nothing Then
            Call ComboBox1_SelectionChangeCommitted(ComboBox1, EventArgs.Empty)
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Hides the progress panel when the worker finishes.
        Panel2.Visible = False
    End Sub

    ''' <summary>
    ''' For each tbG row, prints PrintDocument1 as many times as the value in that row's column 4.
    ''' Any exception ends the whole loop without a message.
    ''' </summary>
    Private Sub sub1(ByVal e As System.ComponentModel.DoWorkEventArgs)
        If BackgroundWorker1.CancellationPending Then
            e.Cancel = True
        Else
            Try
                '因為outlook會影響raiseevent，不一定會觸發ProgressChanged
                For xi = 0 To tbG.Rows.Count - 1
                    BackgroundWorker1.ReportProgress(1)
                    BackgroundWorker1.ReportProgress(2)
                    For xj = 1 To Convert.ToInt32(tbG.Rows(xi).Item(4))
                        PrintDocument1.Print()
                        System.Windows.Forms.Application.DoEvents()
                    Next
                Next
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Opens the help form keyed by this form's name.
        frmHelp.gHelp(Me.Name, "", "")
    End Sub
    '
    Private Sub subitem()
        ' Builds an IN list from the caller's A01 codes and runs one TBA011 query. It then
        ' rebuilds tbG row by row in mydtItem's order, using each caller row's Qty as the count.
        Dim strsql As String = ""
        Dim str_In As String = ""
        For j As Integer = 0 To mydtItem.Rows.Count - 1
            str_In += String.Format("{0},", SqlInsert(mydtItem.Rows(j).Item("A01").ToString.Trim, False))
        Next
        ' Removes the trailing comma; with no codes, the query below becomes "where 1=0" and
        ' returns no rows.
        If str_In.Trim <> "" Then str_In = str_In.Substring(0, str_In.Length - 1)
        '商品資料
        strsql = "select 'DL' as DL, rtrim(a.A01) as 商品代碼, rtrim(a.C01) as 商品名稱,"
        strsql = strsql & "1 as 張數,'資料設定' as 資料設定,'預覽一' as 預覽一,'預覽二' as 預覽二 from TBA011 a "
        If str_In.Trim <> "" Then
            strsql &= " where rtrim(a.A01) in (" & str_In & ")"
        Else
            strsql &= " where 1=0"
        End If

        If cm1 = "B" Then
            strsql &= " order by rtrim(a.A01)"
        Else
            strsql &= " order by rtrim(a.C01)"
        End If
        '
        AdoConn1.objCmd.CommandText = strsql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        ' Filling tbG gives it the query's columns; the result is copied into tb2, and tbG is
        ' cleared but keeps its schema so NewRow below has the right columns.
        AdoConn1.objAdapt.Fill(tbG)
        tb2 = tbG.Copy
        tbG.Clear()

        '
        Dim dt As New DataTable
        ' Grid order follows mydtItem, not the ORDER BY. A code listed twice gives two grid rows,
        ' each with its own Qty.
        For j As Integer = 0 To mydtItem.Rows.Count - 1
            dt.Clear()
            ' Finds this code's row in tb2; the filter is reset straight after so the next
            ' iteration starts from the full table.
            tb2.DefaultView.RowFilter = " 商品代碼='" & Trim(mydtItem.Rows(j).Item("A01")) & "'"
            dt = tb2.DefaultView.ToTable
            tb2.DefaultView.RowFilter = ""
            '
            Dim row As DataRow = tbG.NewRow
            ' dt.Rows(0) requires every caller code to exist in TBA011; a code with no match
            ' raises an exception here.
            row("DL") = dt.Rows(0).Item("DL")
            row("商品代碼") = dt.Rows(0).Item("商品代碼")
            row("商品名稱") = dt.Rows(0).Item("商品名稱")
            row("張數") = mydtItem.Rows(j).Item("Qty")
            row("資料設定") = dt.Rows(0).Item("資料設定")
            row("預覽一") = dt.Rows(0).Item("預覽一")
            row("預覽二") = dt.Rows(0).Item("預覽二")
            tbG.Rows.Add(row)
        Next
        DataGrid1.DataSource = tbG
        DataGrid1.ReadOnly = False
        With DataGrid1
            .RowHeadersWidth = 25   '與數理化保持一致
            Dim swid As Short = Int((DataGrid1.Width - 55) / 7) 'fixed width of columns
            For i As Integer = 0 To .ColumnCount - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable '不能排序
                Select Case i
                    Case ColA01, ColC01
                    Case Else
                        .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells 'fill
                End Select
            Next
            .Columns(ColDL).Width = 50
            .Columns(ColA01).Width = 190
            .Columns(ColC01).Width = 350
            .Columns(ColA01).ReadOnly = True '不能編輯
            .Columns(ColC01).ReadOnly = True '不能編輯
        End With

        DataGrid1.Refresh()
        '鎖定欄位
        For ix As Integer = ColA01 To ColQty
            If ix < ColQty Then
                Me.DataGrid1.Columns(ix).DefaultCellStyle.BackColor = LockColor
                Me.DataGrid1.Columns(ix).DefaultCellStyle.SelectionBackColor = LockColor
            Else
                Me.DataGrid1.Columns(ix).DefaultCellStyle.BackColor = UnLockColor
                Me.DataGrid1.Columns(ix).DefaultCellStyle.SelectionBackColor = UnLockColor
            End If
        Next ix
        '
        If tbG.Rows.Count > 0 Then
            ldg2.Text = tbG.Rows.Count.ToString
        Else
            ldg2.Text = "0"
        End If

        Dim srow As DataGridViewRow = DataGrid1.CurrentRow
    End Sub
    ''' <summary>
    ''' Appends rows for the given IN list to tbG. Fill adds to the existing rows, so repeated adds
    ''' accumulate, and the same product added twice shows twice.
    ''' </summary>
    Private Sub AddBarcode(ByRef X1 As String)
        Dim strSql1 As String
        If bolTBA011 = True Then
            strSql1 = "select 'DL' as DL,"
            strSql1 = strSql1 & "rtrim(a.A01) as 商品代碼, rtrim(a.C01) as 商品名稱,1 as 張數,'資料設定' as 資料設定,'預覽一' as 預覽一,'預覽二' as 預覽二"
            strSql1 = strSql1 & " from TBA011 a"
            strSql1 = strSql1 & " where  rtrim(a.A01) In (" & X1 & ")"
        Else
            ' In the TBA011PrTyX branch, codes are matched on C05, and the result starts with 商品條碼
            ' and ends with 量.
            strSql1 = "Select rtrim(a.C05) As 商品條碼, rtrim(a.A01) As 商品代碼, rtrim(a.C01) As 商品名稱,a.C02 As 標價,1 As 量"
            strSql1 = strSql1 & " from TBA011PrTyX a"
            strSql1 = strSql1 & " where rtrim(a.C05) In (" & X1 & ")"
        End If

        AdoConn1.objCmd.CommandText = strSql1
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(tbG)
        DataGrid1.DataSource = tbG
        DataGrid1.Refresh()
        DataGrid1.Columns(0).DefaultCellStyle.SelectionForeColor = Color.White
        '鎖定欄位
        For ix As Integer = ColA01 To ColQty
            If ix < ColQty Then
                Me.DataGrid1.Columns(ix).DefaultCellStyle.BackColor = LockColor
                Me.DataGrid1.Columns(ix).DefaultCellStyle.SelectionBackColor = LockColor
            Else
                Me.DataGrid1.Columns(ix).DefaultCellStyle.BackColor = UnLockColor
                Me.DataGrid1.Columns(ix).DefaultCellStyle.SelectionBackColor = UnLockColor
            End If
        Next ix
        '
        If tbG.Rows.Count > 0 Then
            ldg2.Text = tbG.Rows.Count.ToString
        Else
            ldg2.Text = "0"
        End If

        Dim srow As DataGridViewRow = DataGrid1.CurrentRow
    End Sub
    ''' <summary>
    ''' For the products in by_dtR1, fills my_商標1 from TBA011 joined to TBA011TM and TBA006. It
    ''' fills my_商標2 from TBA006Item, taking the highest A01 per product and joining TBA006, with
    ''' blank 製造日期, 原產地 and 成分 columns.
    ''' </summary>
    Private Sub sub_商標資料(ByVal by_dtR1 As DataTable)
        my_商標1.Clear()
        my_商標2.Clear()

        Dim strPVIDin As String = ""
        Dim strsql As String = ""
        For i As Integer = 0 To by_dtR1.Rows.Count - 1
            ' The first code goes in without a leading comma; each later code is prefixed with
            ' one.
            If strPVIDin.Trim = "" Then
                strPVIDin &= String.Format("{0}", SqlInsert(by_dtR1.Rows(i).Item("商品代碼"), False))
            Else
                strPVIDin &= String.Format(",{0}", SqlInsert(by_dtR1.Rows(i).Item("商品代碼"), False))
            End If
        Next
        '
        Dim strx As String = ""
        ' With no codes, neither query runs and both tables stay cleared.
        If strPVIDin.Trim <> "" Then
            strsql = " Select a.A01 As 商品代碼"
            strsql &= ",b.A02 as 廠商代碼"
            strsql &= ",c.C01 As 廠商名稱"
            strsql &= ",c.C04 as 統一編號"
            strsql &= ",c.C10 As 廠商地址"
            strsql &= ",c.C05 As 聯絡電話"
            strsql &= ",b.C01 As 製造日期"
            strsql &= ",b.C02 as 原產地"
            strsql &= ",b.C11 As 成分"
            strsql &= " from((TBA011 a inner join TBA011TM b on a.A01=b.A01)"
            strsql &= " left Join TBA006 c On b.A02=c.A01)"

            strsql &= " where a.A01 in (" & strPVIDin & ")"

            my_商標1 = AdoConn1.GetDataTable(strsql, strx)


            strsql = " Select a.商品代碼"
            strsql &= ",a.廠商代碼"
            strsql &= ",c.C01 as 廠商名稱"
            strsql &= ",c.C04 As 統一編號"
            strsql &= ",c.C10 As 廠商地址"
            strsql &= ",c.C05 As 聯絡電話"
            strsql &= ",'' as 製造日期"
            strsql &= ",'' as 原產地"
            strsql &= ",'' as 成分"
            strsql &= " from((Select A02 As 商品代碼, max(A01) As 廠商代碼 from TBA006Item where A02 in (" & strPVIDin & ") group by A02) a"
            strsql &= " left Join TBA006 c On a.廠商代碼=c.A01)"

            my_商標2 = AdoConn1.GetDataTable(strsql, strx)
        End If
    End Sub

    '查詢的關鍵字
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        ' On Enter, a changed keyword starts a new search. With the same keyword, an empty list
        ' searches again, while a list with results adds all of them through radd. For example,
        ' typing "ab" then Enter twice searches once and then moves every match into tb1.
        If e.KeyChar = ChrW(13) Then '請您使用 Windows.Forms.Keys列舉來查看 Enter (Return) 鍵，或者使用 KeyChar 來查看 Enter(ChrW(13))鍵。

            If Fstr <> txtKW.Text.Trim Then
                Fstr = txtKW.Text.Trim
                Call qry()
            Else
                If ListBox1.Items.Count = 0 Then
                    Call qry()
                Else
                    Call radd()
                End If
            End If
        End If
    End Sub
    Private Sub ComboBox1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectionChangeCommitted
        ' tb is replaced before the null check, so an empty selection still leaves a fresh empty
        ' table.
        tb = New DataTable
        If ComboBox1.SelectedValue Is Nothing Then Return
        txtKW.Text = "" '換一組要再打
        ' The binding is removed before Items.Clear, because WinForms does not allow clearing the
        ' items of a data-bound list box.
        ListBox1.DataSource = Nothing
        ListBox1.Items.Clear()
        Dim strsql As String

        ' The TBA011 branch filters on category C04 and excludes rows with anything in C27 or C51.
        ' The other branch filters on C06, uses C05 as the code and requires it to be non-blank.
        If bolTBA011 = True Then
            strsql = "select rtrim(a.A01) as 代碼,rtrim(a.A01)+' '+a.C01 as 名稱 from TBA011 a "
            strsql &= "where a.C04 =" & SqlInsert(ComboBox1.SelectedValue.ToString, False)
            strsql &= " and rtrim(a.C27) = ''" '不含停用
            strsql &= " and rtrim(a.C51) = ''" '不含作廢
            strsql &= " order by a.A01"
        Else
            strsql = "select rtrim(a.C05) as 代碼,rtrim(a.A01)+' '+a.C01 as 名稱 from TBA011PrTyX a where a.C06 =" & SqlInsert(ComboBox1.SelectedValue.ToString, False) & "  and rtrim(a.C05) <> '' order by a.A01"
        End If

        AdoConn1.objCmd.CommandText = strsql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(tb)
        ListBox1.ValueMember = "代碼" '實際資料庫名稱
        ListBox1.DisplayMember = "名稱" '要顯示中文
        ListBox1.DataSource = tb
        ListBox1.Refresh()
    End Sub
    Private Sub ComboBBB_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Reruns the category query for ComboBox1's current value.
        Call ComboBox1_SelectionChangeCommitted(ComboBox1, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Searches products by keyword into tb and rebinds ListBox1. In TBA011 mode, an exact C30
    ''' match combined with pub_size_color instead re-searches by the item's base name and
    ''' preselects that item.
    ''' </summary>
    Private Sub qry()
        Dim str3 As String = ""
        Dim boltxg As Boolean = False
        tb = New DataTable
        ' An empty keyword exits after tb is replaced but before rebinding, so ListBox1 keeps
        ' showing its previous list.
        If txtKW.Text = "" Then Exit Sub
        ListBox1.DataSource = Nothing
        ListBox1.Items.Clear()
        Dim strsql As String, strsql1 As String
        Dim str_top20 As String = ""
        ' When CheckBox20 is ticked, the search returns at most 20 rows.
        If CheckBox20.Checked Then
            str_top20 = "top 20"
        Else
            str_top20 = ""
        End If
        If bolTBA011 = True Then
            strsql = "select " & str_top20 & " rtrim(a.A01) as 代碼, rtrim(a.A01)+' ' +a.C01 as 名稱 from TBA011 a"
            ' Only rows with a blank C27 qualify; the keyword is matched by Ft_Like against A01,
            ' C01 and C30, joined with "or".
            strsql &= " where 1=1 " & " and rtrim(a.C27) = '' " & " and ("
            strsql &= Ft_Like(" ", "a.A01", txtKW.Text)
            strsql &= Ft_Like("or", "a.C01", txtKW.Text)
            strsql &= Ft_Like("or", "a.C30", txtKW.Text)
            strsql &= " ) order by a.A01"
            ' A separate exact lookup: boltxg becomes True when the trimmed keyword equals the C30
            ' of an item whose C27 is blank.
            strsql1 = " select C30 from TBA011 where rtrim(C27) = '' " & " and rtrim(C30) <> '' " '(不含停用)
            strsql1 &= String.Format(" and C30={0}", SqlInsert(txtKW.Text.Trim, False))

            Dim strsql2 As String = AdoConn1.GetData(strsql1, False)
            If strsql2.Trim <> "" Then boltxg = True
        Else
            strsql = "select " & str_top20 & " rtrim(a.C05) as 代碼, rtrim(a.A01)+' ' +a.C01 as 名稱 from TBA011PrTyX a where 1=1"
            strsql &= " and ("
            strsql &= Ft_Like(" ", "a.A01", txtKW.Text)
            strsql &= Ft_Like("or", "a.C01", txtKW.Text)
            strsql &= Ft_Like("or", "a.C05", txtKW.Text)
            strsql &= " ) and rtrim(a.C05) <> '' "
            strsql &= " order by a.A01"
        End If

        AdoConn1.objCmd.CommandText = strsql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(tb)
        '
        If boltxg Then
            If boltxg AndAlso pub_size_color Then
                Dim x = ""
                Dim x1 As String = ""
                Dim ss3_item As String = ""
                Dim dtX3 As New DataTable

                strsql = "select top 1 C01,A01 from TBA011 where C30=" & SqlInsert(txtKW.Text.Trim, False)
                ' This first result is replaced when the table form of Fun_GetData succeeds, and
                ' that table form also supplies the item code.
                x = Fun_GetData(AdoConn1, strsql, False)
                If Fun_GetData(AdoConn1, strsql, dtX3, False) Then
                    x = dtX3.Rows(0).Item("C01").ToString.Trim
                    ss3_item = dtX3.Rows(0).Item("A01").ToString.Trim
                End If

                x = x.Trim
                x1 = x
                ' Cuts the name at the first "-", or else at the first "_", or else before the
                ' last "(" when the name ends in ")". For example, "Tee-Red" gives "Tee" and
                ' "Tee(L)" gives "Tee"; anything from a "[" onward is then dropped.
                If x.Trim <> "" Then
                    Dim bolFind As Boolean = False
                    If InStr_fw(x, "-") <> 0 Then
                        x1 = x.Remove(x.IndexOf("-"))
                        bolFind = True
                    End If
                    If Not bolFind Then
                        If InStr_fw(x, "_") <> 0 Then
                            x1 = x.Remove(x.IndexOf("_"))
                            bolFind = True
                        End If
                    End If
                    'S+M-多(L多)
                    If Not bolFind Then
                        ' The first ")" must be the last character, so this rule applies only when
                        ' the name ends in its only closing bracket.
                        If InStr_fw(x, ")") <> 0 And x.IndexOf(")") = x.Length - 1 Then
                            x1 = x.Remove(x.LastIndexOf("("))
                            bolFind = True
                        End If
                    End If
                    ' Only a name that was actually shortened triggers the re-search; otherwise
                    ' the normal binding below shows the exact-match results.
                    If x <> x1 Then
                        If InStr_fw(x1, "[") <> 0 Then x1 = x1.Remove(x1.IndexOf("["))
                        ' Searches again with the base name so sibling items appear, then clears
                        ' the box, so the next Enter counts as a new keyword.
                        txtKW.Text = x1
                        Call Me.qry()
                        txtKW.Text = ""
                        '
                        If ss3_item = "" Then Return
                        ' Each 名稱 entry begins with its code followed by a space, so FindString on
                        ' the code finds the matched item's row.
                        Dim i As Integer = ListBox1.FindString(ss3_item)
                        If i >= 0 Then
                            ListBox1.SetSelected(i, True)
                            Return
                        End If
                        Return
                    End If
                End If
            End If
        End If
        '
        ListBox1.ValueMember = "代碼" '實際資料庫名稱
        ListBox1.DisplayMember = "名稱" '要顯示中文
        ListBox1.DataSource = tb
        ListBox1.Refresh()
    End Sub
    ''' <summary>
    ''' Adds every entry in ListBox1 to tb1 through Button6's logic, then selects the keyword text
    ''' so typing replaces it.
    ''' </summary>
    Private Sub radd()
        If Me.txtKW.Text.Trim = "" Then Return
        If ListBox1.Items.Count = 0 Then Return
        Button6_Click(Button6, EventArgs.Empty)
        Try
            Me.txtKW.SelectionStart = 0
            Me.txtKW.SelectionLength = txtKW.Text.Length
        Catch ex As Exception
        End Try
    End Sub

    '改變欄位
    Private Sub DataGrid1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid1.CellEnter
        ' Entering the 張數 cell starts editing at once, with its contents selected, so a new count
        ' can be typed directly.
        If e.ColumnIndex = ColQty Then
            Me.DataGrid1.BeginEdit(True)
            Return
        End If
    End Sub
    '按鈕控制項用
    Private Sub DataGrid1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid1.CellContentClick
        ' Handles clicks on the grid's button-style cells. DL deletes the row, 資料設定 opens
        ' frmItemMarked for the product, and 預覽一/預覽二 preview one label with template TBA011_01 or
        ' TBA011_02.
        If e.RowIndex >= 0 Then
            If DataGrid1.RowCount <= 0 Then Return
            If DataGrid1.CurrentCell.RowIndex < 0 Then Return
            Select Case e.ColumnIndex
                Case ColDL
                    ' Removes the row by the grid's current row index, which matches tbG's row
                    ' order because the grid is bound to tbG.
                    tbG.Rows.RemoveAt(DataGrid1.CurrentRow.Index)
                    If tbG.Rows.Count > 0 Then
                        ldg2.Text = tbG.Rows.Count.ToString
                    Else
                        ldg2.Text = "0"
                    End If
                Case ColDataSet
                    Dim aa As New frmItemMarked
                    aa.gHelp(Me.DataGrid1.Rows(e.RowIndex).Cells(ColC01).Value.ToString.Trim, Me.DataGrid1.Rows(e.RowIndex).Cells(ColA01).Value.ToString.Trim)
                    aa.Close()
                    aa.Dispose()
                Case ColView1
                    Dim MapX = ""
                    Dim sLocal = ""
                    Dim sWareHouse = ""
                    Dim bolwarenull As Boolean = False
                    Call sub_FormLoadMose(True)
                    Try
                        ' Preview mode: True flag, count "1" and no printer name.
                        If fun_Exceldefprn_Item("TBA011_01", Me.DataGrid1.Rows(e.RowIndex).Cells(ColA01).Value & "", my架位倉庫, True, "1", "", sLocal, sWareHouse, bolwarenull, MapX) = False Then
                            Err.Description = MapX
                            Err.Raise(1)
                        End If
                    Catch ex As Exception
                        ShowMsg(Me, ex, Err, "", False)
                    Finally
                        Call sub_FormLoadMose(False)
                    End Try
                    ' When the call reports bolwarenull, the setup dialog for the same template
                    ' opens so it can be configured.
                    If bolwarenull Then
                        Dim dlg As New afrmTExcel
                        dlg.Owner = Me
                        dlg.gHelp("TBA011_01")
                        dlg.Close()
                    End If
                Case ColView2
                    Dim MapX = ""
                    Dim sLocal = ""
                    Dim sWareHouse = ""
                    Dim bolwarenull As Boolean = False
                    Call sub_FormLoadMose(True)
                    Try
                        If fun_Exceldefprn_Item("TBA011_02", Me.DataGrid1.Rows(e.RowIndex).Cells(ColA01).Value & "", my架位倉庫, True, "1", "", sLocal, sWareHouse, bolwarenull, MapX) = False Then
                            Err.Description = MapX
                            Err.Raise(1)
                        End If
                    Catch ex As Exception
                        ShowMsg(Me, ex, Err, "", False)
                    Finally
                        Call sub_FormLoadMose(False)
                    End Try
                    If bolwarenull Then
                        Dim dlg As New afrmTExcel
                        dlg.Owner = Me
                        dlg.gHelp("TBA011_02")
                        dlg.Close()
                    End If
            End Select
        End If
    End Sub

    Private Sub DataGrid1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGrid1.DataBindingComplete
        Dim i As Integer = DataGrid1.RowCount
    End Sub

    Private Sub DataGrid1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGrid1.DataError
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the help page under pubhttpMain for this feature.
        GetWeb(pubhttpMain & "EZfaq.aspx?VID=I&cid=I3", False)
    End Sub
    Private Sub DataGrid1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid1.CellValueChanged
        Dim srow As DataGridViewRow = DataGrid1.CurrentRow
    End Sub

    Private Sub CheckBox20_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox20.CheckedChanged
        Call qry()
    End Sub


    ''' <summary>
    ''' Replaces tbG with a copy of BarCodeTable, clears both 商標 tables and recolours columns 1 to
    ''' 3, locking 1 and 2 and leaving 3 editable.
    ''' </summary>
    Private Sub AddBarcode1(ByRef X1 As String)
        my_商標1.Clear()
        my_商標2.Clear()
        tbG = BarCodeTable.Copy
        DataGrid1.DataSource = tbG
        DataGrid1.Refresh()
        '鎖定欄位
        For ix As Integer = 1 To 3
            If ix < 3 Then
                Me.DataGrid1.Columns(ix).DefaultCellStyle.BackColor = LockColor
                Me.DataGrid1.Columns(ix).DefaultCellStyle.SelectionBackColor = LockColor
            Else
                Me.DataGrid1.Columns(ix).DefaultCellStyle.BackColor = UnLockColor
                Me.DataGrid1.Columns(ix).DefaultCellStyle.SelectionBackColor = UnLockColor
            End If
        Next ix
        '
        If tbG.Rows.Count > 0 Then
            ldg2.Text = tbG.Rows.Count.ToString
        Else
            ldg2.Text = "0"
        End If

        Dim srow As DataGridViewRow = DataGrid1.CurrentRow
    End Sub
    '鎖定欄位
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGrid1.CellValidating
        ' Rejects a non-numeric 張數 before it reaches tbG: the row gets error text, the edit is
        ' cancelled and a message is shown. This keeps the print loops' CDBL_X reading numbers.
        If e.ColumnIndex = ColQty AndAlso Not IsNumeric_X(e.FormattedValue.ToString) Then GoTo ErrorHand
        Exit Sub
ErrorHand:
        Dim strmsg1 As String = ""
        strmsg1 = fw("錯誤!!張數，請輸入數值，勿輸入全形字體或空白。")
        DataGrid1.Rows(e.RowIndex).ErrorText = strmsg1
        e.Cancel = True 'If e.Cancel is set to True, the invalid value is preserved so that the user can correct it.
        DataGrid1.CancelEdit()
        MsgBox_fw(strmsg1, MsgBoxStyle.OkOnly, "")
        Exit Sub
    End Sub
    '列印時鎖住画面
    Private Sub Lock()
        ' Disables every control that could start another run or change tbG while a print or
        ' export loop yields through DoEvents; each loop calls LockUn in its Finally.
        GroupBox1.Enabled = False
        Button1.Enabled = False
        Button5.Enabled = False
        Button9.Enabled = False
        Button10.Enabled = False
        Button11.Enabled = False
        LinkLabel3.Enabled = False
        LinkLabel4.Enabled = False
        DataGrid1.Enabled = False
    End Sub
    Private Sub LockUn()
        ' Re-enables exactly the controls that Lock disabled.
        GroupBox1.Enabled = True
        Button1.Enabled = True
        Button5.Enabled = True
        Button9.Enabled = True
        Button10.Enabled = True
        Button11.Enabled = True
        LinkLabel3.Enabled = True
        LinkLabel4.Enabled = True
        DataGrid1.Enabled = True
    End Sub

    ''' <summary>
    ''' Same flow as Button1, but for template TBA011_01, and the count is passed as an integer
    ''' through CINT_X instead of as text.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If tbG.Rows.Count = 0 Then
            MsgBox_fw(fw("請先選擇商品"), MsgBoxStyle.OkOnly, "")
            Return
        End If
        If Trim(ComboPrn.SelectedValue & "") = "" Then
            MsgBox_fw(fw("請選擇標籤印表機"), MsgBoxStyle.OkOnly, "")
            Return
        End If
        Dim MapX = ""
        Dim sLocal = ""
        Dim sWareHouse = ""
        Dim bolwarenull As Boolean = False
        Call Lock()
        Try
            Panel2.Visible = True
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = tbG.Rows.Count
            Label14.Text = tbG.Rows.Count
            Me.Label14.Refresh()
            For X As Integer = 0 To DataGrid1.Rows.Count - 1
                Label17.Text = X + 1
                Me.Label17.Refresh()
                ProgressBar1.Value += 1
                If CDBL_X(DataGrid1.Rows(X).Cells(ColQty).Value) > 0 Then
                    If fun_Exceldefprn_Item("TBA011_01", Trim(Me.DataGrid1.Rows(X).Cells(ColA01).Value), my架位倉庫, False, CINT_X(DataGrid1.Rows(X).Cells(ColQty).Value), Me.ComboPrn.SelectedValue & "", sLocal, sWareHouse, bolwarenull, MapX) = False Then
                        Err.Description = MapX
                        Err.Raise(1)
                    End If
                End If
                Application.DoEvents()
            Next
        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            Panel2.Visible = False
            Call LockUn()
            Application.DoEvents()
        End Try
    End Sub


    Private Sub frmBarcode2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' F8 opens Power_show for this form.
        If e.KeyCode = Keys.F8 Then
            Power_show(Me, False, "")
            Return
        End If
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Opens the setup dialog for template TBA011_01.
        Dim dlg As New afrmTExcel
        dlg.Owner = Me
        dlg.gHelp("TBA011_01")
        dlg.Close()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Empties the grid and both 商標 tables, and resets the count label to 0.
        tbG.Rows.Clear()
        Me.my_商標1.Clear()
        Me.my_商標2.Clear()
        DataGrid1.Refresh()
        If tbG.Rows.Count > 0 Then
            ldg2.Text = tbG.Rows.Count.ToString
        Else
            ldg2.Text = "0"
        End If

        Dim srow As DataGridViewRow = DataGrid1.CurrentRow
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' Opens the setup dialog for template TBA011_02.
        Dim dlg As New afrmTExcel
        dlg.Owner = Me
        dlg.gHelp("TBA011_02")
        dlg.Close()
    End Sub

    ''' <summary>
    ''' Exports template TBA011_01 for every grid row into a new folder under prnTemp, then opens it
    ''' in Explorer. Unlike printing, rows are exported whatever their 張數.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        If tbG.Rows.Count = 0 Then
            MsgBox_fw(fw("請先選擇商品"), MsgBoxStyle.OkOnly, "")
            Return
        End If
        Dim strmsg As String = ""
        Dim bolok As Boolean = False
        Dim sfile As String = ""
        Call Lock()
        ' The "yyMMddHHmmssfff" pattern gives a 15-digit name down to milliseconds, so each export
        ' normally writes to a new folder.
        Dim bstrt As String = Apppath & "\prnTemp\" & Date.Now.ToString("yyMMddHHmmssfff", System.Globalization.CultureInfo.InvariantCulture)
        Try
            Panel2.Visible = True
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = tbG.Rows.Count
            Label14.Text = tbG.Rows.Count
            Me.Label14.Refresh()

            For X As Integer = 0 To DataGrid1.Rows.Count - 1
                ' The folder is created once, on the first row, and checked straight after, so a
                ' creation failure stops the export before any file is written.
                If X = 0 Then
                    If Not My.Computer.FileSystem.DirectoryExists(bstrt) Then
                        System.IO.Directory.CreateDirectory(bstrt)
                    End If
                    If Not My.Computer.FileSystem.DirectoryExists(bstrt) Then
                        Err.Description = "產生目錄失敗!!"
                        Err.Raise(1)
                    End If
                End If
                Label17.Text = X + 1
                Me.Label17.Refresh()
                ProgressBar1.Value += 1
                ' A False return turns strmsg into an exception, which ends the loop and is
                ' reported by the Catch below.
                If fun_Exceldefprn2_ITEM_save_all("TBA011_01", Trim(Me.DataGrid1.Rows(X).Cells(ColA01).Value), False, bstrt & "\", bolok, sfile, strmsg) = False Then
                    Err.Description = strmsg
                    Err.Raise(1)
                End If
                Application.DoEvents()
            Next
            ' The completion message and Explorer appear only if at least one row was exported.
            If DataGrid1.Rows.Count > 0 Then
                MsgBox_fw("匯出完成", MsgBoxStyle.OkOnly, "")
                If My.Computer.FileSystem.DirectoryExists(bstrt) Then System.Diagnostics.Process.Start("explorer.exe", bstrt)
            End If
        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            Panel2.Visible = False
            Call LockUn()
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Same export as Button10, but for template TBA011_02.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        If tbG.Rows.Count = 0 Then
            MsgBox_fw(fw("請先選擇商品"), MsgBoxStyle.OkOnly, "")
            Return
        End If
        Dim strmsg As String = ""
        Dim bolok As Boolean = False
        Dim sfile As String = ""
        Call Lock()
        Dim bstrt As String = Apppath & "\prnTemp\" & Date.Now.ToString("yyMMddHHmmssfff", System.Globalization.CultureInfo.InvariantCulture)
        Try
            Panel2.Visible = True
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = tbG.Rows.Count
            Label14.Text = tbG.Rows.Count
            Me.Label14.Refresh()

            For X As Integer = 0 To DataGrid1.Rows.Count - 1
                If X = 0 Then
                    If Not My.Computer.FileSystem.DirectoryExists(bstrt) Then
                        System.IO.Directory.CreateDirectory(bstrt)
                    End If
                    If Not My.Computer.FileSystem.DirectoryExists(bstrt) Then
                        Err.Description = "產生目錄失敗!!"
                        Err.Raise(1)
                    End If
                End If
                Label17.Text = X + 1
                Me.Label17.Refresh()
                ProgressBar1.Value += 1
                ' Any failure stops the remaining rows; files already written stay in the folder.
                If fun_Exceldefprn2_ITEM_save_all("TBA011_02", Trim(Me.DataGrid1.Rows(X).Cells(ColA01).Value), False, bstrt & "\", bolok, sfile, strmsg) = False Then
                    Err.Description = strmsg
                    Err.Raise(1)
                End If
                Application.DoEvents()
            Next
            If DataGrid1.Rows.Count > 0 Then
                MsgBox_fw("匯出完成", MsgBoxStyle.OkOnly, "")
                If My.Computer.FileSystem.DirectoryExists(bstrt) Then System.Diagnostics.Process.Start("explorer.exe", bstrt)
            End If
        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            Panel2.Visible = False
            Call LockUn()
            Application.DoEvents()
        End Try
    End Sub
End Class
