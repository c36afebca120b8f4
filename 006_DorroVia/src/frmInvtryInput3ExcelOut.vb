''' <summary>
''' Modal dialog that takes an inventory-count DataTable from gHelp, filters it by counted quantity
''' (column C02) as chosen in ComboCount, binds the result to DataGridView1, formats the grid, and
''' exports it to an Excel workbook. gHelp must be called first, because it stores the table in dt
''' that Button2_Click reads. The grid setup and export both happen in Button2_Click, with
''' ProgressBar1 shown during the export and reset afterwards.
''' </summary>
Public Class frmInvtryInput3ExcelOut
    ''' <summary>
    ''' Source table given to gHelp; the "no filter" option binds this same object rather than a
    ''' copy.
    ''' </summary>
    Dim dt As New DataTable
    Dim leOK As Boolean = False

    ''' <summary>
    ''' Column positions in the bound grid; ColImage is passed to grid_load_pic as the image column.
    ''' </summary>
    Const ColDL As Integer = 0
    Const ColImage As Integer = 1
    Const ColA02 As Integer = 2
    Const ColA02Name As Integer = 3
    Const ColC02 As Integer = 4
    Const ColSave As Integer = 5
    Const ColLoca As Integer = 6
    Const ColFlag As Integer = 7
    Const ColBarcode As Integer = 8
    Const ColC08 As Integer = 9

    Dim load_pic_x As Integer = 0
    ''' <summary>
    ''' Stores the table and shows the form modally, so the call returns only after the dialog
    ''' closes, yielding the leOK flag.
    ''' </summary>
    Function gHelp(ByVal sData As DataTable) As Boolean
        Try
            dt = sData

            Me.ShowDialog()
        Catch ex As Exception

        End Try
        Return leOK
    End Function
    Private Sub frmInvtryInput3ExcelOut_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = AppFromIcon()

        Call SetFontSize(Me)

        ' When titletype is true the caption gets the form name in brackets in front, for example
        ' "[frmInvtryInput3ExcelOut]" followed by the existing text.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text

        ' The combo values map to filters in Button2_Click: an empty value means no filter, "1"
        ' means counted quantity equals 0, and "2" means it does not.
        Dim id(2) As String, va(2) As String
        id(0) = "" : va(0) = "不區分"
        id(1) = "1" : va(1) = "盤點數量=0"
        id(2) = "2" : va(2) = "盤點數量<>0"
        ComboListsNotDB(ComboCount, id, va)
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim dat As New DataTable
        ProgressBar1.Visible = True
        Application.DoEvents()
        Try


            If ComboCount.SelectedValue = "1" Then
                Dim query = From s0 In dt Where s0.Item("C02") = 0
                ' CopyToDataTable throws on an empty sequence, so the copy happens only when rows
                ' match; otherwise dat stays the empty new table.
                If query.Count > 0 Then
                    dat = query.CopyToDataTable
                End If
            ElseIf ComboCount.SelectedValue = "2" Then
                Dim query = From s0 In dt Where s0.Item("C02") <> 0
                If query.Count > 0 Then
                    dat = query.CopyToDataTable
                End If
            Else
                dat = dt
            End If

            DataGridView1.DataSource = dat

            ' An empty result raises error 1 with a "no data" description, which jumps to the
            ' Catch and is shown to the user instead of exporting an empty sheet.
            If DataGridView1.Rows.Count = 0 Then
                Err.Description = "無相關資料"
                Err.Raise(1)
            End If


            DataGridView1.AllowUserToResizeColumns = True

            With DataGridView1
                ' Header text, cell colours and read-only flags are applied only while the grid's
                ' Tag is empty; sizing and visibility below run on every click.
                If .Tag = "" Then
                    .Columns(0).HeaderText = ""
                    .Columns(1).HeaderText = "商品圖片"
                    .Columns(2).HeaderText = "商品代碼"
                    .Columns(3).HeaderText = "商品名稱"
                    .Columns(4).HeaderText = "盤點數量"
                    .Columns(5).HeaderText = "庫存數量"
                    .Columns(6).HeaderText = "架位"
                    .Columns(7).HeaderText = "盤點人(帳號/量)"
                    .Columns(8).HeaderText = "條碼"
                    .Columns(9).HeaderText = "摘要"

                    Call fw_gridhand(DataGridView1)

                    .Columns(0).DefaultCellStyle.SelectionBackColor = Color.White
                    .Columns(0).DefaultCellStyle.BackColor = Color.White

                    .Columns(1).DefaultCellStyle.SelectionBackColor = Color.White
                    .Columns(1).DefaultCellStyle.BackColor = Color.White

                    .Columns(2).DefaultCellStyle.SelectionBackColor = Color.White
                    .Columns(2).DefaultCellStyle.BackColor = Color.White

                    .Columns(3).DefaultCellStyle.SelectionBackColor = Color.White
                    .Columns(3).DefaultCellStyle.BackColor = Color.White

                    .Columns(4).DefaultCellStyle.SelectionBackColor = UnLockColor

                    .Columns(5).DefaultCellStyle.BackColor = Color.White


                    .Columns(0).Visible = False
                    .Columns(2).ReadOnly = True
                    .Columns(3).ReadOnly = True
                    .Columns(5).ReadOnly = True
                    .Columns(6).ReadOnly = True
                End If

                Dim ColBa As Short
                ' For example, a 955-pixel-wide grid gives (955 - 55) / 9 = 100.
                ColBa = Int((DataGridView1.Width - 55) / 9)
                .RowHeadersWidth = 25

                .Columns(1).Visible = False

                .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(3).Width = 250
                .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(9).Width = 50
                ' Every column is made non-sortable, and only the two quantity columns (4 and 5)
                ' get the numeric format and centred alignment.
                For i As Integer = 0 To .ColumnCount - 1
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable

                    If i = 4 OrElse i = 5 Then
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ElseIf i = 3 Then
                    Else
                        Continue For
                    End If

                Next

                ' The shelf-location column is shown only when PuC840 is "A"; the summary column
                ' below follows PuC156 the same way.
                If PuC840 = "A" Then
                    .Columns(6).Visible = True
                Else
                    .Columns(6).Visible = False
                End If

                .Columns(8).Visible = False
                If 0 = 0 Then
                    .Columns(7).Visible = False
                Else
                    .Columns(7).Visible = True
                End If

                If PuC156 = "A" Then
                    .Columns(9).Visible = True
                Else
                    .Columns(9).Visible = False
                End If

                If PubItemImageShow = True Then
                    .Columns(1).Resizable = DataGridViewTriState.True
                    .Columns(1).Visible = True
                    ' A grid placed at Y = 55 gets the large image width; any other position uses
                    ' 60 pixels.
                    If DataGridView1.Location.Y = 55 Then
                        .Columns(1).Width = PuBigImageHight
                    Else
                        .Columns(1).Width = 60
                    End If

                    ' The picture counter is reset before each load, and the column is made
                    ' non-resizable once images are in place.
                    load_pic_x = 0

                    Call grid_load_pic(DataGridView1, dat, ColImage, 15, "A02")
                    .Columns(1).Resizable = DataGridViewTriState.False

                End If

            End With


            ' These colours are set outside the Tag check, so the counted-quantity column keeps
            ' them on every run.
            DataGridView1.Columns(4).DefaultCellStyle.BackColor = UnLockColor
            DataGridView1.Columns(4).DefaultCellStyle.SelectionBackColor = UnLockColor


            lblOut.Visible = True
            ProgressBar1.Visible = True

            Dim ExFile As String = ""
            ' The export target is the Excel\book1.xlsx workbook under Apppath, written from the
            ' grid's current rows while ProgressBar1 shows progress.
            ExFile = Apppath & "\Excel\book1.xlsx"
            Call SubGridToExlcel3(ExFile, DataGridView1, ProgressBar1, False, 2, 0)

            lblOut.Visible = False
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            ProgressBar1.Visible = False
            Application.DoEvents()
            ' The bar's range and value are reset to zero so the next export starts with an empty
            ' bar.
            ProgressBar1.Maximum = 0
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
        End Try

    End Sub
End Class
