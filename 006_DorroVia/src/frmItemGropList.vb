''' <summary>
''' Shows the parts of a group item in a modal dialog. The first grid lists stock items, comparing
''' warehouse stock with the quantity needed. The second grid lists service items. gHelp stores its
''' arguments in the private fields, fills in any missing warehouse name and quantity, and calls
''' ShowGrid to load both tables before ShowDialog. The Load handler then reads those fields and the
''' filled rows to set the labels, layout and row colours. After the dialog closes, gHelp's Finally
''' block disposes the form and both tables, so each instance serves one call only.
''' </summary>
Public Class frmItemGropList
    ''' <summary>
    ''' mydt2 is the data source of DataGridView1 and mydt3 that of DataGridView2; both are filled
    ''' by ShowGrid.
    ''' </summary>
    Dim mydt2 As New DataTable
    Dim mydt3 As New DataTable

    '組合商品
    'Grid1
    Const G1ColImage As Short = 0
    ''' <summary>
    ''' Grid1 indexes follow the column order of ShowGrid's first SELECT, so reordering that query
    ''' means updating these values.
    ''' </summary>
    Const G1ColC01 As Short = 1
    Const G1ColC01Name As Short = 2
    Const G1ColQty As Short = 3
    Const G1ColC02 As Short = 4
    Const G1ColC03 As Short = 5
    Const G1ColC04 As Short = 6

    Const G1ColBC09 As Short = 7
    Const G1ColCC04 As Short = 8


    'Grid2
    '服務商品
    Const G2ColC01 As Short = 0
    Const G2ColC01Name As Short = 1
    Const G2ColC02 As Short = 2
    Const G2ColC03 As Short = 3
    Const G2ColC04 As Short = 4
    Const G2ColBC02 As Short = 5

    '===============================================
    Private priGrID As String
    Private priWHID As String
    Private priQty As String
    Private priGrName As String
    Private priWHName As String

    ''' <summary>
    ''' Always returns True, even when an exception inside is swallowed, so callers cannot tell
    ''' whether the dialog was shown.
    ''' </summary>
    Public Function gHelp(ByVal cbyGrID As String,
                          ByVal cbyGrName As String,
                          ByVal cbyWHID As String,
                          ByVal cbyWHName As String,
                          ByVal cbyQty As String) As Boolean
        Try
            priGrID = cbyGrID
            priWHID = cbyWHID
            priQty = cbyQty

            priGrName = cbyGrName
            priWHName = cbyWHName

            ' A blank warehouse name is looked up from the warehouse code.
            If Trim(priWHName) = "" Then
                priWHName = get_house_name(priWHID)
            End If

            ' A non-numeric quantity becomes "1". The value is pasted into both queries as a
            ' multiplier, so "3" produces a.C02*3.
            If Not IsNumeric(priQty) Then priQty = 1

            ' The grids must be filled before ShowDialog, because the Load handler colours rows
            ' that already exist.
            ShowGrid()

            ShowDialog()

        Catch ex As Exception

        Finally
            ' Runs once the modal dialog has been closed, releasing the form and both tables.
            Dispose()

            mydt2.Dispose()
            mydt3.Dispose()
        End Try

        Return True
    End Function

    Private Sub frmItemGropList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '視窗icon顯示
        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Text
        SetFontSize(Me)

        '表格商品顯示圖片
        If PubItemImageShow = True Then
            ' Rows are made tall enough to hold item images.
            DataGridView1.RowTemplate.Height = PuImageHight
        End If

        ' Image files are named "Item" followed by the item code, inside Apppath\Image, with no
        ' separator. A file that cannot be decoded leaves the picture empty.
        If Not My.Computer.FileSystem.FileExists(Apppath & "\Image\Item" & priGrID) Then
            PictureBox1.Image = Nothing
        Else

            Try
                Me.PictureBox1.Image = System.Drawing.Image.FromStream(New System.IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(Apppath & "\Image\Item" & Trim(priGrID))))
            Catch ex As Exception
                PictureBox1.Image = Nothing
            End Try

        End If

        ' When PuC109 is "B", the warehouse box is hidden.
        If PuC109 = "B" Then
            TxtWH.Visible = False
        End If

        TL.Text = fw("組合商品數量：" & FormatRound(priQty, False, False))
        TxtWH.Text = priWHName
        TxtGRName.Text = priGrName

        TxtWH.BackColor = LockColor
        TxtGRName.BackColor = LockColor

        ' The two grids split the height left below DataGridView1's top after a 50-pixel margin.
        ' For example, a height of 600 with the top at 60 gives (600-60-50)/2 = 245 each, with
        ' DataGridView2 placed one pixel below DataGridView1.
        DataGridView1.Width = Me.Size.Width - 25
        DataGridView1.Height = CInt((Me.Size.Height - DataGridView1.Top - 50) / 2)

        DataGridView2.Top = DataGridView1.Top + DataGridView1.Height + 1
        DataGridView2.Width = Me.Size.Width - 25
        DataGridView2.Height = CInt((Me.Size.Height - DataGridView1.Top - 50) / 2)

        ' Column 3 holds warehouse stock and column 4 the needed quantity. With stock 2 and need
        ' 5, the row turns red, and if column 8 (purchase not yet arrived) is above 0 it also gets
        ' a pink background. Otherwise the row text stays black.
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            If CDBL_X(DataGridView1.Rows(i).Cells(G1ColQty).Value) < CDBL_X(DataGridView1.Rows(i).Cells(G1ColC02).Value) Then
                DataGridView1.Rows(i).DefaultCellStyle.ForeColor = Color.Red
                DataGridView1.Rows(i).DefaultCellStyle.SelectionForeColor = Color.Red
                If CDBL_X(DataGridView1.Rows(i).Cells(G1ColCC04).Value) > 0 Then
                    DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.Pink
                    DataGridView1.Rows(i).DefaultCellStyle.SelectionBackColor = Color.Pink
                End If
            Else
                DataGridView1.Rows(i).DefaultCellStyle.ForeColor = Color.Black
                DataGridView1.Rows(i).DefaultCellStyle.SelectionForeColor = Color.Black
            End If
        Next

        ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub ShowGrid()
        Dim i As Short = 0

        Dim cmdtext As String = ""
        Dim ColW As Short

        ' Builds the component query. Each row's C02 is multiplied by the group quantity, so a
        ' part needing 2 per group, with priQty 3, shows 6.
        cmdtext = "Select " & Ft_ImageCol() & " as G1Image,"
        cmdtext = cmdtext & " rtrim(a.C01) as C01,rtrim(b.C01) as C01Name,"
        cmdtext = cmdtext & " c.C01,"

        cmdtext = cmdtext & String.Format(" a.C02*{0} as Qty,", priQty)

        cmdtext = cmdtext & " a.C03, a.C04,"
        cmdtext = cmdtext & " b.C09 as BC09,c.C04 as CC04 "
        cmdtext = cmdtext & " from (TBA011GRIT a inner join TBA011 b on a.C01=b.A01)"

        ' The left join keeps components that have no stock row for the warehouse; their stock
        ' column comes back empty.
        cmdtext = cmdtext & " left join " & Ft_TBB5_A01C01(priWHID, False) & " c on b.A01=c.A01"

        ' Only components of the selected group code are read.
        cmdtext = cmdtext & " where a.A01=" & SqlInsert(priGrID, False) & " order by a.A01"
        mydt2.Clear()
        AdoConn1.objCmd.CommandText = cmdtext
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt2)
        DataGridView1.DataSource = mydt2

        With DataGridView1

            ' Headers are set by position, matching the SELECT column order.
            .Columns(0).HeaderText = ""
            .Columns(1).HeaderText = Pub商品代號
            .Columns(2).HeaderText = Pub商品名稱
            .Columns(3).HeaderText = "庫存"
            .Columns(4).HeaderText = "需要數量"

            .Columns(8).HeaderText = "採購未到"

            fw_gridhand(DataGridView1)

            .RowHeadersWidth = 25
            .Columns(0).Visible = False
            ColW = RoundS(DataGridView1.Width / 6, 0)
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
            .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            ' Sorting is disabled so grid row i stays aligned with mydt2 row i, which the image
            ' loop and the double-click handlers depend on. Columns 3 to 8 get numeric formatting
            ' and centring.
            For i = 0 To .Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable

                Select Case i
                    Case 3, 4, 5, 6, 7, 8
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End Select
            Next

            If PubItemImageShow = True Then
                .Columns(G1ColImage).Visible = True
                ' A grid positioned at Y 55 uses the larger image width; any other position uses
                ' 60.
                If DataGridView1.Location.Y = 55 Then
                    .Columns(G1ColImage).Width = PuBigImageHight
                Else
                    .Columns(G1ColImage).Width = 60
                End If

                ' Each row shows its item's image file, or the NotImages resource when no file
                ' exists.
                For i = 0 To mydt2.Rows.Count - 1
                    Dim YdtFilename = Apppath & "\Image\Item" & mydt2.Rows(i).Item("C01")
                    If My.Computer.FileSystem.FileExists(YdtFilename) = True Then
                        Dim Ydt = My.Computer.FileSystem.ReadAllBytes(YdtFilename)
                        Dim ms As New System.IO.MemoryStream(Ydt)
                        DataGridView1.Rows(i).Cells(G1ColImage).Value = System.Drawing.Image.FromStream(ms)
                    Else
                        DataGridView1.Rows(i).Cells(G1ColImage).Value = My.Resources.NotImages
                    End If
                Next

            End If

        End With

        'Grid2Show
        cmdtext = "Select "
        ' Builds the service query. Required counts are scaled by priQty as in the first query,
        ' and the inner join drops services that have no matching TBA015 row.
        cmdtext = cmdtext & "a.C01,"
        cmdtext = cmdtext & "b.C01 as C01Name,"

        cmdtext = cmdtext & String.Format("a.C02*{0} as C02,", priQty)

        cmdtext = cmdtext & "a.C03,"
        cmdtext = cmdtext & "a.C04,"
        cmdtext = cmdtext & "b.C02 as BC02"

        cmdtext = cmdtext & " from TBA011GRSA a inner join TBA015 b on a.C01=b.A01"

        cmdtext = cmdtext & String.Format(" where a.A01={0}", SqlInsert(priGrID, False))

        cmdtext = cmdtext & " order by a.A01"
        mydt3.Clear()
        AdoConn1.objCmd.CommandText = cmdtext
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt3)
        DataGridView2.DataSource = mydt3

        With DataGridView2
            .Columns(0).HeaderText = Pub服務代號
            .Columns(1).HeaderText = Pub服務名稱
            .Columns(2).HeaderText = "需要次數"

            fw_gridhand(DataGridView2)

            .RowHeadersWidth = 25

            ' The service name column is two sixths of DataGridView1's width.
            ColW = RoundS(DataGridView1.Width / 6, 0)

            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).Width = ColW * 2
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(3).Visible = False
            .Columns(4).Visible = False
            .Columns(5).Visible = False
            For i = 0 To .Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case i
                    Case 2, 3, 4, 5
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End Select
            Next

        End With

    End Sub

    ''' <summary>
    ''' The empty handler stops the grid from showing its default error dialog for cell data errors.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
    End Sub

    ''' <summary>
    ''' Double-clicking an image cell opens that item's image file in frmLoadImage, using the
    ''' matching mydt2 row.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case G1ColImage
                Dim YdtFilename As String = Apppath & "\Image\Item" & mydt2.Rows(e.RowIndex).Item(G1ColC01)
                If My.Computer.FileSystem.FileExists(YdtFilename) = True Then
                    frmLoadImage.gHelp(YdtFilename)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Suppresses DataGridView2's default data-error dialog.
    ''' </summary>
    Private Sub DataGridView2_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Closing ends ShowDialog, handing control back to gHelp's Finally block.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking the group picture opens its full image file when one exists.
    ''' </summary>
    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox1.DoubleClick
        Dim oFileName As String
        oFileName = Apppath & "\Image\Item" & priGrID
        If My.Computer.FileSystem.FileExists(oFileName) = True Then
            frmLoadImage.gHelp(oFileName)
        End If
    End Sub

    Private Sub DataGridView1_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' Acts only when the row has a non-empty item code in column 1.
        If DataGridView1.Rows.Count > 0 AndAlso DataGridView1.Item(1, e.RowIndex).Value & "" <> "" Then
            Select Case e.ColumnIndex
                Case G1ColImage
                    Dim oFileName As String
                    oFileName = Apppath & "\Image\Item" & mydt2.Rows(e.RowIndex).Item(G1ColC01)
                    If My.Computer.FileSystem.FileExists(oFileName) = True Then
                        frmLoadImage.gHelp(oFileName)
                    End If
            End Select
        End If
    End Sub
End Class
