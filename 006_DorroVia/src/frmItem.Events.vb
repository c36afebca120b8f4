Partial Public Class frmItem

    ' The record cycle (cancel, save, delete, copy, query) as frmItemGroup has it for bundles, on the item's own fields.

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            myDataFlag = 0
            SetButtons2(True, True, False, False)
            subShowData(False)
            Locks()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the item: every TxtCnn/ComboCnn/CheckCnn field of the screen into its TBA011 column (a
    ''' tick is "Y", no tick "N" but "" for 失效 C27, which the barcode and label lists read blank), a new code from fun_newItem_CodeGet when adding; the barcode must be free
    ''' (fun_chack_ItemBarcode). Then the saved item is shown in browse mode.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Dim tmp As String = ""
        Try
            If myDataFlag = 1 AndAlso Not fun_newItem_CodeGet(fw("商品"), TxtA01, tmp) Then
                Err.Description = tmp
                Err.Raise(1)
            End If
            tmp = ChackFun.ChackData(TxtA01.Text, fw("代碼"), 26, True)
            tmp &= ChackFun.ChackData(TxtC01.Text, fw("名稱"), 255, True)
            If tmp = "" AndAlso myDataFlag = 1 AndAlso SqlValueP(AdoConn1, "select A01 from TBA011 where A01=?", TxtA01.Text.Trim) <> "" Then tmp = fw("商品代碼已存在:") & TxtA01.Text.Trim
            If tmp = "" Then fun_chack_ItemBarcode(fw("商品"), TxtA01.Text.Trim, TxtC30.Text, tmp)
            If tmp <> "" Then
                Err.Description = tmp
                Err.Raise(1)
            End If
            Dim schema As DataTable = SqlTableP(AdoConn1, "select * from TBA011 where 1=0")
            Dim cols As New List(Of String), vals As New List(Of Object)
            ItemFields(Me, schema, cols, vals)
            AA03.Text = AA03Name : AA03.Visible = True
            Application.DoEvents()
            With AdoConn1.objCmd
                .Transaction = AdoConn1.Cn.BeginTransaction()
                Try
                    If myDataFlag = 1 Then
                        SqlExecP(AdoConn1, "insert into TBA011 (A01," & String.Join(",", cols) & ",C17,C51) values (?" & New String(","c, cols.Count).Replace(",", ",?") & ",'','')", New Object() {TxtA01.Text.Trim}.Concat(vals).ToArray)
                    Else
                        SqlExecP(AdoConn1, "update TBA011 set " & String.Join(",", cols.Select(Function(c) c & "=?")) & " where A01=?", vals.Concat({TxtA01.Text.Trim}).ToArray)
                    End If
                    If PuC41 = "Y" Then funLog("H", "", 0, 0, IIf(myDataFlag = 1, "A|", "E|") & TxtC01.Text.Trim, "")
                    Pub_Free_Sellp(AdoConn1)
                    .Transaction.Commit()
                Catch ex As Exception
                    .Transaction.Rollback()
                    Err.Raise(1)
                End Try
            End With
            If myDataFlag = 1 AndAlso tempsql_where.Trim <> "" Then tempsql_where = "where a.A01=" & SqlInsert(TxtA01.Text.Trim)
            myDataFlag = 0
            subShowData(True, TxtA01.Text.Trim)
            Locks()
            SetButtons2(True, True, False, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            AA03.Visible = False
        End Try
    End Sub

    ''' <summary>The value of each TxtCnn/ComboCnn/CheckCnn field whose column TBA011 holds, converted to the column's type.</summary>
    Private Sub ItemFields(ByVal parent As Control, ByVal schema As DataTable, ByVal cols As List(Of String), ByVal vals As List(Of Object))
        For Each c As Control In parent.Controls
            Dim col As String = System.Text.RegularExpressions.Regex.Match(c.Name, "^(?:Txt|Combo|Check)(C\d+)$", System.Text.RegularExpressions.RegexOptions.IgnoreCase).Groups(1).Value.ToUpper
            If col <> "" AndAlso schema.Columns.Contains(col) AndAlso Not cols.Contains(col) Then
                Dim v As String
                If TypeOf c Is ComboBox Then
                    v = CType(c, ComboBox).SelectedValue & ""
                ElseIf TypeOf c Is CheckBox Then
                    v = IIf(CType(c, CheckBox).Checked, "Y", IIf(col = "C27", "", "N"))
                Else
                    v = c.Text.Trim
                End If
                cols.Add(col)
                If schema.Columns(col).DataType Is GetType(String) Then vals.Add(v) Else vals.Add(CDBL_X(v))
            ElseIf col = "" AndAlso c.HasChildren Then
                ItemFields(c, schema, cols, vals)
            End If
        Next
    End Sub

    ''' <summary>Deletes the current item after the OK, in one transaction with its log entry, then shows the list again.</summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        If MsgBox_fw(LanguageText("1219", "") & " " & TxtA01.Text.Trim, MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub
        Try
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            Try
                SqlExecP(AdoConn1, "Delete From TBA011 Where A01=?", TxtA01.Text.Trim)
                If PuC41 = "Y" Then funLog("H", "", 0, 0, "D|" & TxtC01.Text.Trim)
                Pub_Free_Sellp(AdoConn1)
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Raise(1)
            End Try
            Dim pos As Integer = myRS.Position
            subShowData(True)
            If myRS.Count > 0 Then myRS.Position = Math.Min(pos, myRS.Count - 1) : subShowData(False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>複製: a new item with the current one's fields, to be given its own code and saved.</summary>
    Private Sub cmdCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        myDataFlag = 1
        TxtA01.Text = If(PuC15 = "A", fw("自動編碼[無上限]"), "")
        TxtC30.Text = ""   'a barcode belongs to one item only
        UnLockFields(Me) : CheckC27.Enabled = True
        SetButtons2(False)
        TxtC01.Focus()
    End Sub

    ''' <summary>查詢: the item search (itemqryhead); the items found become the browsed list, on the one picked.</summary>
    Private Sub Cquest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cquest.Click
        Dim AryStr() As String = Nothing, ArySplit() As String = Nothing, ok As Boolean, A01Tb As New DataTable
        Dim sNo As String = "", sName As String = ""
        itemqryhead(AryStr, ArySplit, ok, A01Tb, Me, sNo, sName)
        If Not ok Then Exit Sub
        Dim w As String = " where a.C17='' and a.C51=''"
        If Trim(ArySplit(0) & "") <> "" Then w &= " and (" & Ft_Like("", "a.C01", ArySplit(0)) & Ft_Like("or", "a.A01", ArySplit(0)) & Ft_Like("or", "a.C38", ArySplit(0)) & Ft_Like("or", "a.C39", ArySplit(0)) & ")"
        If Trim(ArySplit(1) & "") <> "" Then w &= " and a.C04=" & SqlInsert(ArySplit(1))
        If Trim(ArySplit(2) & "") <> "" Then w &= Ft_Like("and", "a.C30", ArySplit(2))
        w &= If(Trim(ArySplit(3) & "") = "1", " and a.C27='Y'", " and a.C27<>'Y'")
        If A01Tb.Rows.Count > 0 AndAlso (sNo <> "" Or sName <> "") Then w &= " and a.A01 in (" & tb_to_colstr(A01Tb, "A01") & ")"
        tempsql_where = w
        subShowData(True, AryStr(1) & "")
    End Sub

    ''' <summary>The clicked row of the list becomes the current item.</summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If myDataFlag <> 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= myRS.Count Then Exit Sub
        myRS.Position = e.RowIndex
        subShowData(False)
    End Sub

    ''' <summary>The arrow keys move through the list as a click does.</summary>
    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Up, Keys.Down, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                DataGridView1_CellClick(sender, New DataGridViewCellEventArgs(0, DataGridView1.CurrentRow.Index))
        End Select
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex < 0 OrElse e.ColumnIndex <> ColImage Then Exit Sub
        Dim f As String = Apppath & "\Image\Item" & Trim(DataGridView1.Rows(e.RowIndex).Cells("A01").Value & "")
        If My.Computer.FileSystem.FileExists(f) Then frmLoadImage.gHelp(f)
    End Sub

    ''' <summary>The pictures of the list are loaded on the first scroll (or bind) with pictures on, as in the receipts.</summary>
    Private Sub DataGridView1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView1.Scroll
        If Not PubItemImageShow OrElse load_pic_x <> 0 OrElse TypeOf myRS.DataSource IsNot DataTable Then Exit Sub
        grid_load_pic(DataGridView1, myRS.DataSource, ColImage, 0, "A01")
        load_pic_x += 1
    End Sub

    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        DataGridView1.Columns(ColImage).Visible = PubItemImageShow
        load_pic_x = 0
        DataGridView1_Scroll(DataGridView1, Nothing)
    End Sub

    Private Sub frmItem_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID)
    End Sub

    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
        If myDataFlag <> 0 Then Exit Sub
        Dim f As String = Apppath & "\Image\Item" & TxtA01.Text.Trim
        If My.Computer.FileSystem.FileExists(f) Then frmLoadImage.gHelp(f)
    End Sub

    ''' <summary>A picture dropped on the box, or chosen with a click, becomes the item's picture (Image\Item + code) while editing.</summary>
    Private Sub PictureBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragEnter
        If myDataFlag = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim f As String = ""
        Fun_App3.drop_Pic(e, PictureBox1, f)
        SaveItemPic(f)
    End Sub

    Private Sub PictureBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseClick
        If myDataFlag = 0 OrElse TxtA01.Text.Trim = "" OrElse e.Button <> MouseButtons.Left Then Exit Sub
        If ofd Is Nothing Then ofd = New OpenFileDialog
        Dim f As String = ""
        Fun_App3.selectPic(ofd, PictureBox1, f)
        SaveItemPic(f)
    End Sub

    ''' <summary>Stores picture f as the item's picture, compressed and uploaded as frmItemAddBatch stores one.</summary>
    Private Sub SaveItemPic(ByVal f As String)
        If f = "" OrElse Not My.Computer.FileSystem.FileExists(f) Then Exit Sub
        Dim OutPh As String = Apppath & "\Image\Item" & TxtA01.Text.Trim
        If fun_ImgCh(f, OutPh) Then Exit Sub
        If Not MBastIn.fun_ImageZip(f, OutPh & "Temp", True) Then Exit Sub
        If PubDBType = "MSSQL" Then MBastIn.fun_fileUp("A", "Item" & TxtA01.Text.Trim, OutPh & "Temp", OutPh)
        My.Computer.FileSystem.CopyFile(OutPh & "Temp", OutPh, True)
        My.Computer.FileSystem.DeleteFile(OutPh & "Temp")
        txtPhoto.Text = OutPh
    End Sub

    ''' <summary>同步: fetches the item's picture again from the server (fun_fileDown), as frmItemGroup.</summary>
    Private Sub ToolImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolImage.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        AA03.Text = fw("補圖中..........") : AA03.Visible = True
        Application.DoEvents()
        Try
            fun_fileDown("A", "Item" & TxtA01.Text.Trim)
            Dim f As String = ""
            Fun_App3.load_pic(f, PictureBox1, Apppath & "\Image\Item" & TxtA01.Text.Trim)
            txtPhoto.Text = f
            MsgBox_fw(fw("補圖成功!!"), MsgBoxStyle.OkOnly, "")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            AA03.Visible = False
            AA03.Text = AA03Name
        End Try
    End Sub

    ''' <summary>匯入: items from a sheet (the item import frmItemInput2, as 商品匯入 opens it); the count imported is told until Timer1 hides it.</summary>
    Private Sub cmdInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInput.Click
        Dim f As New frmItemInput2 With {.Owner = Me, .StartPosition = FormStartPosition.CenterScreen}
        f.ShowDialog()
        Dim n As Integer = If(f.aRets Is Nothing, 0, f.aRets.Length)
        subShowData(True, "")
        If n <> 0 Then
            Labeladdnew.Text = fw("異動了 " & n.ToString & " 筆資料；可使用【查詢】找出資料。")
            Labeladdnew.Visible = True
            Timer1.Enabled = True
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Labeladdnew.Visible = False
        Timer1.Enabled = False
    End Sub

    ''' <summary>The hint Load shows (Labelmsg3) goes after its time.</summary>
    Private Sub TimerMSG3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMSG3.Tick
        Labelmsg3.Visible = False
        TimerMSG3.Enabled = False
    End Sub

    ''' <summary>商品代碼: changing a code needs the delete right, as in frmItemGroup.</summary>
    Private Sub LinkLabelitemid_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelitemid.LinkClicked
        If cmdDelete.Enabled Then
            Dim f As New frmItemCh With {.Owner = Me}
            f.gHelp(TxtA01.Text.Trim)
        Else
            MsgBox_fw(fw("權限不足，無法修改商品代碼") & vbCrLf2 & fw("修改商品代碼，必需要擁有商品的【刪除】權限"), MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    ''' <summary>多 beside the barcode: the saved item's extra barcodes (TBA176, frmItemBarcodes).</summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        If TxtA01.Text.Trim = "" OrElse myDataFlag <> 0 Then Exit Sub
        Using f As New frmItemBarcodes With {.Owner = Me}
            f.gHelp(TxtA01.Text.Trim)
        End Using
    End Sub

    ''' <summary>The stock links show for a saved item only, as Load and Locks set them.</summary>
    Private Sub TxtA01_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtA01.TextChanged
        Dim has As Boolean = TxtA01.Text.Trim <> "" AndAlso myDataFlag = 0
        Link庫存主控台.Visible = has
        LinkSTUCK.Visible = has
        CheckBoxSHO_H.Visible = has AndAlso PuC109 = "A"
    End Sub

    ''' <summary>The cash price box shows with its link.</summary>
    Private Sub LKC34_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LKC34.VisibleChanged
        TxtC34.Visible = LKC34.Visible
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        panOut.Visible = False
    End Sub

    ''' <summary>各據點狀況: the item's stock at every store in the shared window (prnItemList2), as the item search shows it.</summary>
    Private Sub CheckBoxSHO_H_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxSHO_H.CheckedChanged
        If CheckBoxSHO_H.Checked AndAlso TxtA01.Text.Trim <> "" Then
            prnItemList2_a.Owner = Me
            prnItemList2_a.gHelp(TxtA01.Text.Trim, "0", False)
            prnItemList2_a.Show()
        Else
            prnItemList2_a.Hide()
        End If
        Me.Focus()
    End Sub

    ''' <summary>售價: the item's prices at each store (frmItemWHALL), as the batch screen opens it.</summary>
    Private Sub LinkLabC09_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabC09.LinkClicked
        If TxtA01.Text.Trim = "" OrElse frmItemWH_a.Visible Then Exit Sub
        frmItemWH_a.Owner = Me
        frmItemWH_a.gHelp(TxtA01.Text.Trim, TxtC01.Text.Trim, TxtC09.Text.Trim, TxtC06.Text.Trim, ComboC04.SelectedValue & "")
        frmItemWH_a.Show()
    End Sub

    ''' <summary>The suppliers of the item (TBA006Item), then their count again, as the batch screen does.</summary>
    Private Sub lkSupplier_LinkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles lkSupplier.LinkClicked, btnSup.Click
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim f As New frmItemSupplier With {.Owner = Me}
        f.ShowDialog()
        lkSupplier.Text = fw("共有 ") & SqlValueP(AdoConn1, "select count(*) from TBA006Item where A02=?", TxtA01.Text.Trim) & fw(" 家供應商")
    End Sub

    ''' <summary>庫存異動紀錄: the item's stock movements (prnItemList) at the user's store.</summary>
    Private Sub LinkSTUCK_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkSTUCK.LinkClicked
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim f As New prnItemList With {.Owner = Me}
        f.gHelp(TxtA01.Text.Trim, PuWarehouse, "0")
    End Sub

    ''' <summary>庫存主控台: the item console (frmItemMain).</summary>
    Private Sub Link庫存主控台_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Link庫存主控台.LinkClicked
        Dim f As New frmItemMain With {.Owner = Me}
        f.Show()
    End Sub

    ''' <summary>新增分類: shows or hides the function panel beside the category, as frmItemAddBatch does.</summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        panOut1.Visible = Not panOut1.Visible
    End Sub

    ''' <summary>功能 and 匯出 open their panels (panOut1, panOut); Button1 closes panOut.</summary>
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        panOut1.Visible = Not panOut1.Visible
    End Sub

    Private Sub cmdOutput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOutput.Click
        panOut.Visible = True
        panOut.BringToFront()
    End Sub

    ''' <summary>新商品匯入: the item import screen (frmItemInput2).</summary>
    Private Sub btnD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnD.Click
        panOut.Visible = False
        Dim f As New frmItemInput2 With {.Owner = Me, .StartPosition = FormStartPosition.CenterScreen}
        f.ShowDialog()
        subShowData(True, TxtA01.Text.Trim)
    End Sub

    ''' <summary>組合: the bundles of items (frmItemGroup).</summary>
    Private Sub Toolprox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Toolprox.Click
        Dim f As New frmItemGroup With {.Owner = Me}
        f.Show()
    End Sub

    ''' <summary>採購建議: the purchase proposal for the current item (frmPurchaseProposal reads pubA01).</summary>
    Private Sub LKC48_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC48.LinkClicked
        Dim f As New frmPurchaseProposal With {.Owner = Me, .pubA01 = TxtA01.Text.Trim}
        f.Show()
    End Sub

    ''' <summary>The cash price takes digits and a point only.</summary>
    Private Sub TxtC34_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC34.KeyPress
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> "."c Then e.Handled = True
    End Sub

    ''' <summary>The scan hint (LabelMSG) goes after its time.</summary>
    Private Sub TimerMSG_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMSG.Tick
        LabelMSG.Visible = False
        TimerMSG.Enabled = False
    End Sub

    ''' <summary>條碼: the label printing (frmBarcode2) for the current item.</summary>
    Private Sub LKB1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKB1.LinkClicked
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim dt As New DataTable
        dt.Columns.Add("A01") : dt.Rows.Add(TxtA01.Text.Trim)
        Dim f As New frmBarcode2 With {.Owner = Me}
        f.gHelp(dt)
    End Sub

    ''' <summary>售出: the item's sales (prnSaleItemInfo), as the stock list opens it.</summary>
    Private Sub lkSale_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkSale.LinkClicked
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim f As New prnSaleItemInfo With {.Owner = Me}
        f.TxtItem.Text = TxtA01.Text.Trim : f.TL.Text = TxtC01.Text.Trim
        f.ShowDialog()
    End Sub

    ''' <summary>既有商品 庫存匯入: the stock of existing items comes in as a stock adjustment (frmInvtryChange's 匯入).</summary>
    Private Sub btnS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnS.Click
        panOut.Visible = False
        Dim f As New frmInvtryChange With {.Owner = Me}
        f.Show()
        f.cmdInput.PerformClick()
    End Sub

    ''' <summary>功能 (panOut1): 整批修改 the batch change and delete screen (frmItemAddBatch), 整批新增 the quick batch entry (frmItemAddBatch_EZ), as
    ''' the stock menu opens them; then the item again.</summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click, Button5.Click
        panOut1.Visible = False
        Dim f As Form = If(sender Is Button2, CType(New frmItemAddBatch, Form), New frmItemAddBatch_EZ)
        f.Owner = Me
        f.ShowDialog()
        f.Dispose()
        subShowData(True, TxtA01.Text.Trim)
    End Sub

    ''' <summary>商品名冊: the items of the list as an Excel sheet.</summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        panOut1.Visible = False
        Dim dt As DataTable = TryCast(myRS.DataSource, DataTable)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then MsgBox_fw(fw("查無資料"), MsgBoxStyle.OkOnly, "") : Exit Sub
        pub_DtToExcel(dt, "《 " & Button6.Text & " 》")
    End Sub

    ''' <summary>商品標示: the marking of the current item (frmItemMarked), as the label screen opens it for a line.</summary>
    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click
        panOut1.Visible = False
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim f As New frmItemMarked With {.Owner = Me}
        f.gHelp(TxtC01.Text.Trim, TxtA01.Text.Trim)
        f.Dispose()
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        panOut1.Visible = False
    End Sub

    ''' <summary>既有商品 匯入修改: the changes of existing items from a sheet (frmItemInput9, the batch screen's 匯入修改); the item again after a change.</summary>
    Private Sub Button11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.Click
        panOut.Visible = False
        Dim f As New frmItemInput9 With {.Owner = Me}
        If f.g_Help(False) Then subShowData(True, TxtA01.Text.Trim)
        f.Dispose()
    End Sub

    ''' <summary>編輯 (售後追蹤): the item's after-sale tracking, on its page of the item's store screen (frmItemWHALL).</summary>
    Private Sub labC60_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles labC60.LinkClicked
        LinkLabC09_LinkClicked(sender, e)
        If frmItemWH_a.Visible Then frmItemWH_a.TabControl4.SelectedIndex = 5
    End Sub

    ''' <summary>Safety stock and reorder point (C36, C37) are typed only when counted by hand (C56 "Y"); counted automatically ("N") they are 0,
    ''' as the program's own update sets C56 "N" for items whose two are 0.</summary>
    Private Sub ComboC56_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC56.SelectionChangeCommitted
        If myDataFlag = 0 Then Exit Sub
        Dim byHand As Boolean = ComboC56.SelectedValue & "" = "Y"
        For Each t As TextBox In {txtC36, txtC37}
            t.ReadOnly = Not byHand : t.BackColor = If(byHand, UnLockColor, LockColor)
            If Not byHand Then t.Text = "0"
        Next
    End Sub

    ''' <summary>新增單位 / 新增採購單位: the unit (TBA105) and purchase unit (TBA115) phrases, as the settings open them; the list is read again after.</summary>
    Private Sub LKC07_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC07.LinkClicked
        pri_Phrases("TBA105", ComboC07)
    End Sub
    Private Sub LKC58_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC58.LinkClicked
        pri_Phrases("TBA115", ComboC58)
    End Sub
    Private Sub pri_Phrases(ByVal tb As String, ByVal cb As ComboBox)
        Dim f As New frmPhraseAll With {.Owner = Me}
        f.lblAcc.Text = tb
        f.ShowDialog() : f.Dispose()
        Dim v As Object = cb.SelectedValue
        ComboLists(cb, "Select A01 as cNo,C01 as cText From " & tb, "TextClear")
        cb.SelectedValue = v
    End Sub

    ''' <summary>The image sync time (LabelImageTime) goes when it is clicked or after its time, as the other hints do.</summary>
    Private Sub TimerImage_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerImage.Tick, LabelImageTime.Click
        LabelImageTime.Visible = False
        TimerImage.Enabled = False
    End Sub

    ''' <summary>加工設定 (toolbar) opens the processing panel (Panel1) beside 庫存主控台; its X closes it.</summary>
    Private Sub ToolAssembly_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolAssembly.Click
        Panel1.Visible = Not Panel1.Visible
        If Panel1.Visible Then Panel1.BringToFront()
    End Sub
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        Panel1.Visible = False
    End Sub

    ''' <summary>加工設定: the materials of the current item and their usage (frmItemMaterials, TBA167), for a queried item only.</summary>
    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        Panel1.Visible = False
        If myDataFlag <> 0 OrElse TxtA01.Text.Trim = "" Then MsgBox_fw(fw("請【查詢】出要加工的商品後，按【加工設定】"), MsgBoxStyle.OkOnly, "") : Exit Sub
        Dim f As New frmItemMaterials With {.Owner = Me}
        f.gHelp(TxtA01.Text.Trim, TxtC01.Text.Trim)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' 加工設定批次匯入: many items' materials from a sheet laid out as 加工BOM表匯出 writes it (from row 3: A item, C material,
    ''' E usage). Every row is checked (frmItemMaterials.MaterialErrors, and both codes in TBA011) before any is saved; then each
    ''' item of the sheet has the sheet's materials in place of its own.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        Panel1.Visible = False
        Dim strpath As Object = ""
        ini_rw("EZTooL_OpenFile", Me.Name & "_BOM", strpath, False, True)
        Using d As New OpenFileDialog With {.Filter = "Excel Files(*.xls;*.csv;*.xlsx)|*.xls;*.csv;*.xlsx|All files (*.*)|*.*", .RestoreDirectory = True,
                                            .InitialDirectory = If(Trim(strpath & "") = "", Application.StartupPath & "\Excel\", Trim(strpath & "") & "\")}
            If d.ShowDialog() <> DialogResult.OK Then Exit Sub
            strpath = IO.Path.GetDirectoryName(d.FileName)
            ini_rw("EZTooL_OpenFile", Me.Name & "_BOM", strpath, True, True)
            Try
                Dim dt As DataTable = frmItemMaterials.ReadSheet(d.FileName)
                Dim errs As List(Of String) = frmItemMaterials.MaterialErrors(dt)
                For Each r As DataRow In dt.Rows
                    For Each c As String In {"A01", "A02"}
                        If r(c) & "" <> "" AndAlso SqlValueP(AdoConn1, "select A01 from TBA011 where A01=?", r(c) & "") = "" Then errs.Add(r("Y") & " " & r(c) & " " & fw("商品不存在。"))
                    Next
                Next
                If dt.Rows.Count = 0 Then MsgBox_fw(fw("查無資料"), MsgBoxStyle.OkOnly, "") : Exit Sub
                If errs.Count > 0 Then MsgBox_fw(fw("資料來源有誤，請先更正後，再重新匯入!!") & vbCrLf & String.Join(vbCrLf, errs), MsgBoxStyle.OkOnly, "") : Exit Sub
                Dim items As List(Of String) = dt.AsEnumerable.Select(Function(r) CStr(r("A01"))).Distinct.ToList
                If MsgBox_fw(fw("共 ") & items.Count & fw(" 個商品，") & dt.Rows.Count & fw(" 筆材料，確定匯入?"), MsgBoxStyle.OkCancel, "") <> MsgBoxResult.Ok Then Exit Sub
                frmItemMaterials.SaveMaterials(items, dt)
                MsgBox_fw("匯入完畢", MsgBoxStyle.OkOnly, "")
            Catch ex As Exception
                MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
            End Try
        End Using
    End Sub

    ''' <summary>加工BOM表匯出: every item's materials (TBA167) as an Excel sheet, the layout 加工設定批次匯入 reads back.</summary>
    Private Sub Button12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button12.Click
        Panel1.Visible = False
        Dim dt As DataTable = SqlTableP(AdoConn1, "select rtrim(a.A01) as 商品代碼,b.C01 as 商品名稱,rtrim(a.A02) as 材料代碼,c.C01 as 材料名稱,a.C01 as 用量,d.C01 as 單位" &
                                        " from (((TBA167 a left join TBA011 b on a.A01=b.A01) left join TBA011 c on a.A02=c.A01) left join TBA105 d on c.C07=d.A01) order by a.A01,a.A02")
        If dt.Rows.Count = 0 Then MsgBox_fw(fw("查無資料"), MsgBoxStyle.OkOnly, "") : Exit Sub
        pub_DtToExcel(dt, "《 " & Button12.Text & " 》")
    End Sub

    ''' <summary>如何使用? (processing panel): the screen's help, as its 說明 button opens it.</summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

End Class
