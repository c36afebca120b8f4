' Lets the user maintain a list of frequently used items: rows from TBA011PrCu, joined to TBA011
' for item names, are loaded into mydt1 and bound to DataGridView1. Items are added by
' double-clicking the name column, which opens frmItemSelectAll, and removed by clicking the first
' column; the sort value in column C01 can be edited. The Cancel button writes the list back by
' deleting every TBA011PrCu row and reinserting the table's rows in one transaction, while Button1
' closes without writing. mydt1 always keeps at least one row, a blank placeholder when the list
' is empty, because several handlers read Rows(0) directly. The two combo boxes save their display
' settings to TBA001WHM for a warehouse taken from the owner's owner form.
Imports MessagingToolkit.QRCode.Helper
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Reader
Public Class frmDailySaleSaleCode2Edit
    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0
    ''' <summary>
    ''' Backing table for the grid. ShowGrid fills it, SaleCodeAdd inserts into it, and
    ''' LKC03_LinkClicked replaces it with a sorted copy.
    ''' </summary>
    Dim mydt1 As New DataTable
    Dim mycnStr As String
    ''' <summary>
    ''' Column indexes that follow the select order in ShowGrid: G1D, G1Image, A01, A02, A02Name,
    ''' C01.
    ''' </summary>
    Const ColDL = 0
    Const ColImage = 1
    Const ColA01 = 2
    Const ColA02 = 3
    Const ColA02Name = 4
    Const ColC01 = 5

    Dim myFromID As String = "1028"  'frm 編號
    ''' <summary>
    ''' Reset to 0 by ShowGrid, so the first scroll after a reload fetches images once and later
    ''' scrolls skip it.
    ''' </summary>
    Dim load_pic_x As Integer = 0
    ''' <summary>
    ''' Public and set outside this class. When True after the first selection dialog, a second
    ''' dialog is opened. The Finally block always clears it.
    ''' </summary>
    Public open_c As Boolean = False
    Private Sub frmDailySaleSaleCode2Edit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon
        Fun_frmAuto.SetFontSize(Me)
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text
        ' Code and label pairs for ComboC274. The same arrays are resized and refilled for
        ' ComboC275 below.
        Dim aA01(0 To 2) As String
        Dim aA02Name(0 To 2) As String
        aA01(0) = "B"
        aA02Name(0) = "僅常用商品"
        aA01(1) = "A"
        aA02Name(1) = "常用、POS輸入"
        aA01(2) = "C"
        aA02Name(2) = "常用、所有銷售輸入"
        Call Fun_Days.ComboListsNotDB(ComboC274, aA01, aA02Name)
        ComboC274.SelectedValue = Fun_Days.PuC274


        ReDim aA01(0 To 2)
        ReDim aA02Name(0 To 2)
        aA01(0) = "B"
        aA02Name(0) = "4直列(適中)"
        aA01(1) = "A"
        aA02Name(1) = "3直列(較大)"
        aA01(2) = "C"
        aA02Name(2) = "2直列(最大)"
        Call Fun_Days.ComboListsNotDB(ComboC275, aA01, aA02Name)
        ComboC275.SelectedValue = Fun_Days.PuC275


        ComboC274.BackColor = Fun_Days.UnLockColor
        ComboC275.BackColor = Fun_Days.UnLockColor
        ShowGrid()
    End Sub

    ''' <summary>
    ''' Image column width depends on where the grid sits: at Y = 55 it uses PuBigImageHight,
    ''' otherwise 60 pixels.
    ''' </summary>
    Private Sub DataGridView1_Scroll(sender As Object, e As ScrollEventArgs) Handles DataGridView1.Scroll
        If PubItemImageShow = True Then
            If DataGridView1.Location.Y = 55 Then
                DataGridView1.Columns(1).Width = PuBigImageHight
            Else
                DataGridView1.Columns(1).Width = 60
            End If

            ' Images are loaded with a fourth argument of 0 here, against 15 in ShowGrid, and only
            ' on the first scroll after each reload.
            If load_pic_x = 0 Then
                lblimg.Visible = True
                lblimg.Refresh()
                Call grid_load_pic(DataGridView1, mydt1, 1, 0, "A02")
                lblimg.Visible = False
                lblimg.Refresh()
                load_pic_x += 1
            End If

        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        If DataGridView1.RowCount <= 0 Then
            Exit Sub
        End If
        ' Guards against clicks on the header row and an empty grid before any row of mydt1 is
        ' indexed.
        If DataGridView1.CurrentCell.RowIndex < 0 Then
            Exit Sub
        End If
        ' A single row with a blank code (column 3) is the placeholder, so there is nothing to
        ' delete.
        If mydt1.Rows.Count = 1 And mydt1.Rows(DataGridView1.CurrentRow.Index)(3).ToString.Trim = "" Then
            Exit Sub
        End If
        Select Case e.ColumnIndex
            Case 0
                Dim Resp As String
                ' The confirmation shows the item name (column 4) and code (column 3). Grid row
                ' indexes are used on mydt1 because the table is bound directly and the columns
                ' are not sortable, so both orders match.
                Resp = Fun_Days.MsgBox_fw(MBastIn.LanguageText("1219", "") & strNewLine & mydt1.Rows(DataGridView1.CurrentRow.Index)(4) & "，" & "[" & mydt1.Rows(DataGridView1.CurrentRow.Index)(3).ToString.Trim & "]", MsgBoxStyle.OkCancel, "")
                If Resp = vbOK Then
                    ' The last row is blanked rather than removed, so mydt1 never becomes empty;
                    ' the Rows(0) reads below and in other handlers rely on this.
                    If mydt1.Rows.Count = 1 Then
                        mydt1.Rows(DataGridView1.CurrentRow.Index)(2) = ""
                        mydt1.Rows(DataGridView1.CurrentRow.Index)(3) = ""
                        mydt1.Rows(DataGridView1.CurrentRow.Index)(4) = ""
                        mydt1.Rows(DataGridView1.CurrentRow.Index)(5) = 0
                        mydt1.Rows(DataGridView1.CurrentRow.Index)(1) = Nothing
                    Else
                        mydt1.Rows.RemoveAt(DataGridView1.CurrentRow.Index)
                    End If


                    ' A blank A01 in the first row means only the placeholder is left, so the
                    ' label shows 0 instead of the row count of 1.
                    If mydt1.Rows(0)("A01").ToString.Trim = "" Then
                        Labeltax1.Text = fw("以下常用商品，共 ") & "0" & fw(" 筆")
                    Else
                        Labeltax1.Text = fw("以下常用商品，共 ") & mydt1.Rows.Count.ToString & fw(" 筆")
                    End If
                    Labeltax1.Refresh()
                End If
        End Select
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case 1
                Dim mypath As String
                ' The path is built by appending the item code directly after "\Image\Item", with
                ' no separator. The viewer opens only when that file exists.
                mypath = Apppath & "\Image\Item" & mydt1.Rows(e.RowIndex)(3)
                If My.Computer.FileSystem.FileExists(mypath) Then
                    frmLoadImage.gHelp(mypath)
                End If


            Case 4
                Dim aRet() As String = Nothing
                Dim RetSql As String = ""
                Dim dt As New DataTable
                Try
                    Dim frmSel As New frmItemSelectAll With {.Owner = Me}
                    With frmSel
                        ' gHelp returns True when items were chosen and fills aRet with their
                        ' codes, which SaleCodeAdd then merges into the list.
                        If .gHelp(aRet, "0", "1", "A", RetSql, PuWarehouse, True, "1", Me, dt, False, PuWarehouse, False) = True Then
                            Call SaleCodeAdd(aRet)
                        End If
                    End With
                    frmSel.Close()
                    frmSel.Dispose()

                    ' A second selection dialog runs only if open_c was set during the first. It
                    ' differs only in its eleventh argument (True instead of False).
                    If open_c = True Then
                        Dim frmSel2 As New frmItemSelectAll
                        With frmSel2
                            If .gHelp(aRet, "0", "1", "A", RetSql, PuWarehouse, True, "1", Me, dt, True, PuWarehouse, False) = True Then
                                Call SaleCodeAdd(aRet)
                            End If
                        End With
                        frmSel2.Close()
                        frmSel2.Dispose()
                    End If
                Catch ex As Exception

                Finally
                    open_c = False
                    If mydt1.Rows(0)("A01").ToString.Trim = "" Then
                        Labeltax1.Text = fw("以下常用商品，共 ") & "0" & fw(" 筆")
                    Else
                        Labeltax1.Text = fw("以下常用商品，共 ") & mydt1.Rows.Count.ToString & fw(" 筆")
                    End If
                    Labeltax1.Refresh()
                End Try


        End Select
    End Sub

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        Select Case e.ColumnIndex
            ' Entering the sort column starts editing at once, so typing replaces the value
            ' without a separate click.
            Case ColC01
                DataGridView1.BeginEdit(True)
        End Select
    End Sub

    Private Sub DataGridView1_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        Select Case e.ColumnIndex
            Case ColC01
                DataGridView1.BeginEdit(False)
        End Select
    End Sub

    Private Sub DataGridView1_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        ' Clears the row error that CellValidating sets when a sort value is rejected.
        DataGridView1.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub DataGridView1_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' An empty entry skips the numeric check.
        If e.FormattedValue.ToString.Length = 0 Then Exit Sub

        Dim headerText As String
        Select Case e.ColumnIndex

            Case ColC01
                If Not Fun_App.IsNumeric_X(e.FormattedValue.ToString) Then
                    headerText = fw("錯誤!!【排序】請輸入數值,勿輸入全形字體.")
                    DataGridView1.Rows(e.RowIndex).ErrorText = headerText
                    ' Cancelling keeps focus in the cell. CancelEdit then puts back the previous
                    ' value before the message is shown.
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    Fun_Days.MsgBox_fw(headerText, MsgBoxStyle.OkOnly, "")
                End If

        End Select


    End Sub

    ''' <summary>
    ''' With this handler attached, the grid's default data-error dialog is not shown.
    ''' </summary>
    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub

    ''' <summary>
    ''' Inserts the chosen item codes into mydt1, skipping codes already listed and codes not found
    ''' in TBA011.
    ''' </summary>
    Private Sub SaleCodeAdd(ByRef aRet() As String)
        Dim RetSql As String = ""
        Dim tRow As Integer
        Dim iRow As Integer = 0
        Dim bCnt As String
        Dim dt As New DataTable

        bCnt = ""
        Dim chk As Boolean = False
        ' New rows go in front of the first row with a blank code, which is the placeholder. With
        ' no placeholder they are appended at the end.
        For IL = 0 To mydt1.Rows.Count - 1
            If mydt1.Rows(IL)("A02").ToString.Trim = "" Then
                chk = True
                iRow = IL
                Exit For
            End If
        Next
        If chk = False Then iRow = mydt1.Rows.Count

        ' The loop runs backwards and inserts each row at the same iRow, which keeps the chosen
        ' order. Example: aRet = {X, Y} and iRow = 2: Y goes to 2, then X goes to 2 and pushes Y
        ' to 3, giving X, Y.
        For tRow = UBound(aRet) To 0 Step -1
            If aRet(tRow) Is Nothing Then
            Else
                If aRet(tRow).Trim = "" Then
                Else
                    bCnt = aRet(tRow).ToString.Trim
                    ' bCnt is reused to hold the number of existing rows with this code, converted
                    ' to a string. "0" means the code is not in the list yet.
                    bCnt = mydt1.AsEnumerable.Where(Function(x) x("A02").ToString.Trim = bCnt).Count
                    If bCnt = "0" Then
                        ' The constant 'I' becomes A01, so the row counts as non-blank when it is
                        ' saved. The item's C01 supplies the displayed name, and the sort value
                        ' starts at 0.
                        RetSql = " Select 'I' as A01,A01 as A02,C01 as A02Name,0 as C01 "
                        RetSql += " From  TBA011  "
                        RetSql += " where A01='" & Replace(aRet(tRow), "'", "''") & "'"

                        AdoConn1.objCmd.CommandText = RetSql
                        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                        AdoConn1.objAdapt.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            Dim DRow As DataRow
                            DRow = mydt1.NewRow
                            DRow("G1D") = "DL"
                            DRow("A01") = dt.Rows(0)("A01").ToString & ""
                            DRow("A02") = dt.Rows(0)("A02").ToString & ""
                            DRow("A02Name") = dt.Rows(0)("A02Name").ToString & ""
                            DRow("C01") = 0
                            DRow("G1Image") = Nothing
                            mydt1.Rows.InsertAt(DRow, iRow)
                            If PubItemImageShow = True Then
                                ' The bound grid shows the new row at the same index, so its image
                                ' cell can be set directly. A missing file gets the NotImages
                                ' resource instead.
                                Dim mypath As Object = Apppath & "\Image\Item" & mydt1.Rows(iRow)("A02")
                                If My.Computer.FileSystem.FileExists(mypath) Then
                                    Dim bytes() As Byte = My.Computer.FileSystem.ReadAllBytes(mypath)
                                    Dim str As New System.IO.MemoryStream(bytes)
                                    DataGridView1.Rows(iRow).Cells(1).Value = Image.FromStream(str)
                                Else
                                    DataGridView1.Rows(iRow).Cells(1).Value = My.Resources.Resources.NotImages
                                End If
                            End If
                        End If
                        ' Fill adds to dt, so it is cleared after each lookup to keep Rows(0)
                        ' pointing at the current code.
                        dt.Clear()
                    End If
                End If
            End If
        Next
        '重新整理資料
        Call clstable(mydt1, "A02")
        Call set_salegrid_first_into(DataGridView1, "A02Name")
        dt.Dispose()
    End Sub

    Private Sub ShowGrid()
        Dim sSql As String

        ' The left join keeps list entries whose code is missing from TBA011; their name is null.
        ' Rows come back ordered by sort value, then by code.
        sSql = " Select  'DL' as G1D," & Ft_ImageCol() & " as G1Image, a.A01 as A01,rtrim(a.A02) as A02,rtrim(b.C01) as A02Name,a.C01 "
        sSql += " From (TBA011PrCu a left join TBA011 b on a.A02=b.A01) "
        sSql += " order by a.C01,a.A02 "

        mydt1.Clear()
        AdoConn1.objCmd.CommandText = sSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt1)
        Dim drN As DataRow
        ' An empty result gets one blank placeholder row, so Rows(0) reads elsewhere never fail.
        If mydt1.Rows.Count <= 0 Then
            drN = mydt1.NewRow
            drN("G1D") = "DL"
            drN("A01") = ""
            drN("A02") = ""
            drN("A02Name") = ""
            drN("C01") = 0
            drN("G1Image") = Nothing
            mydt1.Rows.Add(drN)
        End If

        DataGridView1.DataSource = mydt1
        DataGridView1.ReadOnly = False


        If mydt1.Rows(0)("A01").ToString.Trim = "" Then
            Labeltax1.Text = fw("以下常用商品，共 ") & "0" & fw(" 筆")
        Else
            Labeltax1.Text = fw("以下常用商品，共 ") & mydt1.Rows.Count.ToString & fw(" 筆")
        End If
        Labeltax1.Refresh()

        With DataGridView1
            ' Headers, colours and read-only flags are applied only while the grid's Tag is empty.
            ' Columns 0 and 5 stay editable or clickable.
            If .Tag = "" Then
                .Columns(0).HeaderText = "+"
                .Columns(1).HeaderText = "商品"

                .Columns(3).HeaderText = "商品代碼"
                .Columns(4).HeaderText = "商品名稱"
                .Columns(5).HeaderText = "排序"
                Call fw_gridhand(DataGridView1)

                .Columns(0).DefaultCellStyle.SelectionBackColor = Color.White
                .Columns(0).DefaultCellStyle.BackColor = Color.White
                .Columns(1).DefaultCellStyle.SelectionBackColor = Color.White
                .Columns(1).DefaultCellStyle.BackColor = Color.White

                .Columns(3).DefaultCellStyle.SelectionBackColor = Color.White
                .Columns(3).DefaultCellStyle.BackColor = Color.White

                .Columns(4).DefaultCellStyle.SelectionBackColor = Fun_Days.SelectColor
                .Columns(4).DefaultCellStyle.BackColor = Fun_Days.SelectColor
                .Columns(5).DefaultCellStyle.SelectionBackColor = Fun_Days.UnLockColor
                .Columns(5).DefaultCellStyle.BackColor = Fun_Days.UnLockColor
                .Columns(5).DefaultCellStyle.Format = PubNumericGrid

                .Columns(1).ReadOnly = True
                .Columns(3).ReadOnly = True
                .Columns(4).ReadOnly = True

            End If
            Dim colw As Short = Int((DataGridView1.Width - 55) / 9)
            .RowHeadersWidth = 25
            ' The image column is hidden unless PubItemImageShow is set, in which case it is shown
            ' again below.
            .Columns(1).Visible = False
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            For I = 0 To .ColumnCount - 1
                ' Sorting is turned off on every column, which keeps grid row indexes equal to
                ' mydt1 row indexes for the click handlers.
                .Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case I
                    Case ColC01
                        .Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                End Select
            Next

            If PubItemImageShow = True Then
                .Columns(1).Visible = True
                If DataGridView1.Location.Y = 55 Then
                    .Columns(1).Width = PuBigImageHight
                Else
                    .Columns(1).Width = 60
                End If
                ' Resetting the counter lets the next scroll load images again for the newly
                ' filled table.
                load_pic_x = 0
                Call grid_load_pic(DataGridView1, mydt1, 1, 15, "A02")
            End If
        End With

    End Sub

    ''' <summary>
    ''' Despite its name, this button saves the list and closes the form when the save succeeds.
    ''' </summary>
    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click

        Dim mysql As New Text.StringBuilder
        Dim mySqlX As String
        Dim iRow As Integer
        Try
            TL1.Visible = True
            TL1.Refresh()
            ' Commits a sort value still being edited, so that it reaches mydt1 before the rows
            ' are written.
            DataGridView1.EndEdit()

            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            mysql.Clear()
            ' The whole table is replaced: every row is deleted, then the current rows are
            ' reinserted inside the same transaction.
            mysql.AppendLine("Delete from TBA011PrCu")
            Call Exec_SqlMSAC(AdoConn1, mysql, False, Nothing, Nothing)
            mysql.Clear()
            iRow = 0
            For Each DR As DataRow In mydt1.Rows
                ' Rows with a blank A01 or A02, such as the placeholder, are not written. C02 is
                ' always stored as an empty string.
                If Fun_App10.Trim(DR("A01") & "") <> "" And Fun_App10.Trim(DR("A02") & "") <> "" Then
                    mySqlX = "insert into TBA011PrCu(A01,A02,C01,C02) values("
                    mySqlX += String.Format("{0},", SqlInsert(DR("A01") & "", False))
                    mySqlX += String.Format("{0},", SqlInsert(DR("A02") & "", False))
                    mySqlX += String.Format("{0},", SqlInsert(DR("C01") & "", True))
                    mySqlX += "'')"
                    mysql.AppendLine(mySqlX)
                    iRow += 1
                End If
            Next

            Call Exec_SqlMSAC(AdoConn1, mysql, False, Nothing, TL1)

            AdoConn1.objCmd.Transaction.Commit()
            TL1.Visible = False
            TL1.Refresh()
            Me.Close()
        Catch ex As Exception
            ' On any failure the delete and inserts are rolled back, the error is shown, and the
            ' form stays open.
            AdoConn1.objCmd.Transaction.Rollback()
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Closes without writing, so any additions, deletions or sort edits made since loading are
        ' discarded.
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If DataGridView1.RowCount <= 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 0
                ' A click on the column 0 header shows a usage hint about double-clicking the name
                ' column.
                If e.RowIndex < 0 Then
                    MsgBox_fw("商品名稱任意列點擊2下，即可新增多筆商品。", MsgBoxStyle.OkOnly, "")
                End If
        End Select
    End Sub

    Private Sub frmDailySaleSaleCode2Edit_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
        '釋放資源
    End Sub

    Private Sub LKC03_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LKC03.LinkClicked
        ' Replaces mydt1 with a copy sorted by C01 and rebinds it, so table row order matches the
        ' grid again; the click handlers index mydt1 by grid row.
        Me.mydt1.DefaultView.Sort = "C01"
        Me.mydt1 = Me.mydt1.DefaultView.ToTable.Copy
        DataGridView1.DataSource = Me.mydt1
        DataGridView1.Refresh()
    End Sub

    ''' <summary>
    ''' Shared by both combos. Owner must be a frmDailySaleSaleCode2, otherwise the casts throw.
    ''' </summary>
    Private Sub ComboC274_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC274.SelectionChangeCommitted, ComboC275.SelectionChangeCommitted
        Dim xSql As String
        Dim bch As String = PuWarehouse

        ' The warehouse whose settings are updated comes from the combo of the calling form two
        ' levels up. With no such form, or an unlisted one, PuWarehouse is used.
        If CType(Owner, frmDailySaleSaleCode2).Owner IsNot Nothing Then
            Select Case CType(Owner, frmDailySaleSaleCode2).Owner.Name
                Case "frmDailySalePOSEZ"
                    bch = PuWarehouse
                Case "frmDailySale"
                    bch = CType(CType(Owner, frmDailySaleSaleCode2).Owner, frmDailySale).ComboC43.SelectedValue.ToString.Trim
                Case "frmCustOrder"
                    bch = CType(CType(Owner, frmDailySaleSaleCode2).Owner, frmCustOrder).ComboC63.SelectedValue.ToString.Trim
                Case "frmQuotation"
                    bch = CType(CType(Owner, frmDailySaleSaleCode2).Owner, frmQuotation).ComboC63.SelectedValue.ToString.Trim
                Case "frmQuotationEn"
                    bch = CType(CType(Owner, frmDailySaleSaleCode2).Owner, frmQuotationEn).ComboC63.SelectedValue.ToString.Trim
                Case Else
                    bch = PuWarehouse
            End Select
        End If
        Dim cw As Boolean = False
        ' The update runs only when a combo differs from the stored value. Both columns are always
        ' written together.
        If PuC274 <> ComboC274.SelectedValue & "" Then
            cw = True
        End If
        If PuC275 <> ComboC275.SelectedValue & "" Then
            cw = True
            ' Only a change in the column-layout setting (C275) asks the owner form to refresh.
            CType(Owner, frmDailySaleSaleCode2).reflash1 = True
        End If
        If cw = True Then
            xSql = " Update TBA001WHM Set "
            xSql += String.Format("C274={0},", SqlInsert(ComboC274.SelectedValue & "", False))
            xSql += String.Format("C275={0}", SqlInsert(ComboC275.SelectedValue & "", False))

            xSql += " where A01='" & Replace(bch, "'", "''") & "'"
            AdoConn1.objCmd.CommandText = xSql
            AdoConn1.objCmd.ExecuteNonQuery()
            ' The stored values are updated after the write, so the next comparison is made
            ' against what was just saved.
            PuC274 = ComboC274.SelectedValue
            PuC275 = ComboC275.SelectedValue
        End If

    End Sub

End Class
