' Sets up and previews barcode labels for the row currently selected in DataGrid1. Almost every
' control handler ends by calling loadlabal with the current row index, so a change to size,
' spacing, picture, discount or printer settings is redrawn at once. Button11 fills BarCodeTable
' with a range of zero-padded numeric codes shown in DataGridView1. Button10 then hands those rows
' to AddBarcode1, which copies them into tbG, the table bound to DataGrid1 and read by ck128. The
' logo file sits under Apppath\Image with the name PuIMGLOG_003, and prtxtPhoto holds the chosen
' source path that the picker, load_pic and btnSavePic share.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text
Imports System.Windows.Forms.Control
Imports Zxing
Partial Public Class frmBarcode2
    Inherits System.Windows.Forms.Form

    '產生圖檔
    Private Function SHOWPIC_pdt417X(ByVal txt1 As String, ByRef msgerr As String) As Boolean
        ' Renders a PDF417 image through pri_PDF_417 only to test the text, using TextBoxX and
        ' TextBoxY as width and height and a margin of 1, and throws the bitmap away. The writer
        ' reports failure as a string, not an exception, so the string is raised through Err. That
        ' lets one Catch handle it together with CInt failures on non-numeric box text.
        Try
            Dim ree_msg As String = ""
            pri_PDF_417(txt1, ree_msg, CInt(TextBoxX.Text), CInt(TextBoxY.Text), 1)
            If ree_msg.Trim <> "" Then
                Err.Description = ree_msg
                Err.Raise(1)
            End If
            Return True
        Catch ex As Exception
            ' A message containing "Image size" means the requested width cannot hold the code, so
            ' the user is told to raise the left-right number. TextBoxX is then reset to
            ' PictureBox1's width for the next try.
            If InStr_fw(Err.Description, "Image size") <> 0 Then
                msgerr = fw("【左右】太小，請提高【左右】的數字。" & strNewLine2 & "原始訊息:" & strNewLine2 & Err.Description)
                TextBoxX.Text = PictureBox1.Width.ToString
            Else
                msgerr = Err.Description
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Waits for Enter (character 13) and numeric text before redrawing, so typing a multi-digit
    ''' value does not redraw at every keystroke.
    ''' </summary>
    Private Sub TextBoxSP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxSP.KeyPress
        If DataGrid1.CurrentRow Is Nothing = False Then
            If e.KeyChar = Chr(13) Then
                If IsNumeric(TextBoxSP.Text) Then
                    loadlabal(DataGrid1.CurrentRow.Index)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Redraws with the new size choice; the same null check on CurrentRow guards every redraw so
    ''' an empty grid is never indexed.
    ''' </summary>
    Private Sub ComboSize_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSize.SelectionChangeCommitted
        If DataGrid1.CurrentRow Is Nothing = False Then
            loadlabal(DataGrid1.CurrentRow.Index)
        End If
    End Sub
    Private Sub ComboSize2_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSize2.SelectionChangeCommitted
        If DataGrid1.CurrentRow Is Nothing = False Then
            loadlabal(DataGrid1.CurrentRow.Index)
        End If
    End Sub
    ''' <summary>
    ''' The eight picture-placement controls are shown or hidden as one group with the checkbox,
    ''' then the label is redrawn so the preview matches.
    ''' </summary>
    Private Sub CheckBoxPIC_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPIC.CheckedChanged
        If CheckBoxPIC.Checked = True Then
            LabelPICX.Visible = True
            LabelPICY.Visible = True
            TextBoxPICX.Visible = True
            TextBoxPICY.Visible = True
            TextBoxADD.Visible = True
            ComboC252.Visible = True
            LabelPTS.Visible = True
            TextBoxPTS.Visible = True
        Else
            LabelPICX.Visible = False
            LabelPICY.Visible = False
            TextBoxPICX.Visible = False
            TextBoxPICY.Visible = False
            TextBoxADD.Visible = False
            ComboC252.Visible = False
            LabelPTS.Visible = False
            TextBoxPTS.Visible = False
        End If
        If DataGrid1.CurrentRow Is Nothing = False Then
            loadlabal(DataGrid1.CurrentRow.Index)
        End If
    End Sub
    ''' <summary>
    ''' Loads the current logo into the given box. The file is read into a byte array and wrapped in
    ''' a MemoryStream instead of being opened directly, so the image holds no handle on the file
    ''' and btnSavePic or LinkLabel3 can still overwrite or delete it. prtxtPhoto becomes the file's
    ''' path on success and empty when the file is missing; a read failure clears only the image.
    ''' </summary>
    Private Sub load_pic(ByRef picBox As PictureBox)
        If Not My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_003) Then
            picBox.Image = Nothing
            prtxtPhoto = ""
            Exit Sub
        End If
        Try
            picBox.Image = System.Drawing.Image.FromStream(New System.IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(Apppath & "\Image\" & PuIMGLOG_003)))
            prtxtPhoto = Apppath & "\Image\" & PuIMGLOG_003
        Catch ex As Exception
            picBox.Image = Nothing
        End Try
    End Sub

    Private Sub TextBoxPICX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxPICX.KeyPress
        If DataGrid1.CurrentRow Is Nothing = False Then
            If e.KeyChar = Chr(13) Then
                If IsNumeric(TextBoxPICX.Text) Then
                    loadlabal(DataGrid1.CurrentRow.Index)
                End If
            End If
        End If
    End Sub

    Private Sub TextBoxPICY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxPICY.KeyPress
        If DataGrid1.CurrentRow Is Nothing = False Then
            If e.KeyChar = Chr(13) Then
                If IsNumeric(TextBoxPICY.Text) Then
                    loadlabal(DataGrid1.CurrentRow.Index)
                End If
            End If
        End If
    End Sub

    Private Sub TextBoxPTS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxPTS.KeyPress
        If DataGrid1.CurrentRow Is Nothing = False Then
            If e.KeyChar = Chr(13) Then
                If IsNumeric(TextBoxPTS.Text) Then
                    loadlabal(DataGrid1.CurrentRow.Index)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True at once for the code39 and pdf417 types. Otherwise it tries SHOWPIC_128X on
    ''' column 0 of each tbG row. With ComboC326 set to "B" every row is tried, blanks included;
    ''' otherwise blank rows are skipped. At the first failure GGI gets that row's index and the
    ''' result is False, with msgerr filled by SHOWPIC_128X. With no rows the loop never runs and
    ''' the result is False.
    ''' </summary>
    Private Function ck128(ByRef GGI As Integer, ByRef msgerr As String) As Boolean
        If ComboBoxTYPE.SelectedValue = barcode_code39 Or ComboBoxTYPE.SelectedValue = barcode_pdf417 Then
            Return True
        End If
        Dim bkerrbb As Boolean = False
        Dim i123 As Integer = tbG.Columns(0).MaxLength
        For jjk As Integer = 0 To tbG.Rows.Count - 1
            If ComboC326.SelectedValue = "B" Then
                If SHOWPIC_128X(tbG.Rows(jjk)(0).ToString, msgerr) = False Then
                    GGI = jjk
                    bkerrbb = False
                    Exit For
                End If
                bkerrbb = True
            Else
                If Trim(tbG.Rows(jjk)(0).ToString) <> "" Then
                    If SHOWPIC_128X(tbG.Rows(jjk)(0).ToString, msgerr) = False Then
                        GGI = jjk
                        bkerrbb = False
                        Exit For
                    End If
                End If
                bkerrbb = True
            End If
        Next
        Return bkerrbb
    End Function

    ''' <summary>
    ''' After each bind, barcode cells whose trimmed value is exactly "none" are painted red so they
    ''' stand out in the grid.
    ''' </summary>
    Private Sub DataGrid1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGrid1.DataBindingComplete
        If DataGrid1.RowCount <> 0 Then
            For irow As Integer = 0 To DataGrid1.Rows.Count - 1
                If DataGrid1.Rows(irow).Cells("商品條碼").Value.ToString.Trim = "none" Then
                    DataGrid1.Rows(irow).Cells("商品條碼").Style.ForeColor = Color.Red
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' A product must be selected first; the link toggles the logo panel and loads the saved logo
    ''' only when opening it.
    ''' </summary>
    Private Sub LinkLabelLOGO_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelLOGO.LinkClicked
        If DataGrid1.CurrentRow Is Nothing Then
            MsgBox_fw(fw("請先選擇商品"))
            Exit Sub
        End If
        If panPic.Visible = True Then
            panPic.Visible = False
        Else
            panPic.Visible = True
            load_pic(PictureBoxLogo)
        End If
    End Sub

    '上載商品圖
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxLogo.Click
        ' Only previews the chosen image and records its path in prtxtPhoto as pending; nothing
        ' under Image is written until btnSavePic runs. Any failure clears both the path and the
        ' preview.
        Try
            ofd = New OpenFileDialog
            Dim sFilter As String

            sFilter = "Image Files(*.bmp *.gif *.jpg *.png)|*.bmp;*.gif;*.jpg;*.png"

            ofd.Filter = sFilter
            ofd.Multiselect = False

            If ofd.ShowDialog = DialogResult.OK Then
                If My.Computer.FileSystem.FileExists(ofd.FileName) = True Then
                    PictureBoxLogo.Image = System.Drawing.Image.FromStream(New System.IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(ofd.FileName)))
                    prtxtPhoto = ofd.FileName
                Else
                    Err.Description = fw("錯誤!!檔案存取不存在!!")
                    Err.Raise(1)
                End If
            End If

        Catch ex As Exception
            ShowMsg(Me, ex, Err)
            prtxtPhoto = ""
            PictureBoxLogo.Image = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The transaction is begun before any file work, so the MSSQL upload done by fun_fileUp falls
    ''' inside it and is rolled back if a later step throws.
    ''' </summary>
    Private Sub btnSavePic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavePic.Click
        If DataGrid1.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Dim fname, tmpFName As String

        Try
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            fname = Apppath & "\Image\" & PuIMGLOG_003
            tmpFName = prtxtPhoto
            PictureBox1.Image = Nothing
            ' A pending path whose file exists and for which fun_ImgCh(source, target) returns
            ' False is compressed to fname plus "Temp", uploaded when PubDBType is "MSSQL", copied
            ' over the logo and the temp file deleted. An empty pending path means the logo was
            ' removed, so the local file is deleted.
            If prtxtPhoto.Trim <> "" Then
                If My.Computer.FileSystem.FileExists(prtxtPhoto) = True Then
                    Dim rrr As Boolean = fun_ImgCh(tmpFName, fname)
                    If rrr = False Then
                        If fun_ImageZip(tmpFName, fname & "Temp", True) = True Then
                            Select Case PubDBType
                                Case "MSSQL"
                                    fun_fileUp("A", PuIMGLOG_003, fname & "Temp", fname)
                            End Select
                            My.Computer.FileSystem.CopyFile(fname & "Temp", fname, True)
                            My.Computer.FileSystem.DeleteFile(fname & "Temp")
                        End If
                    End If
                End If
            Else
                If My.Computer.FileSystem.FileExists(fname) = True Then
                    My.Computer.FileSystem.DeleteFile(fname)
                End If
            End If
            ' After commit both picture boxes are reloaded from disk and the label redrawn, so the
            ' preview shows the file actually stored rather than the picked source.
            AdoConn1.objCmd.Transaction.Commit()

            '重新讀取logo
            load_pic(PictureBoxLogo)
            panPic.Visible = False

            If DataGrid1.RowCount > 0 Then
                load_pic(PictureBox2)
            End If

            loadlabal(DataGrid1.CurrentRow.Index)

        Catch ex As Exception
            ' Any failure in the file steps or the upload rolls back the database side and reports
            ' the error; files already copied or deleted on disk are left as they are.
            AdoConn1.objCmd.Transaction.Rollback()
            ShowMsg(Me, ex, Err)
        End Try

    End Sub

    Private Sub Buttonclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonclose.Click
        panPic.Visible = False
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the help page under pubhttpMain through GetWeb.
        GetWeb(pubhttpMain & "EZfaq.aspx?VID=I&cid=I3")
    End Sub

    ''' <summary>
    ''' Any committed cell edit in DataGrid1 redraws the label so the preview follows edited text,
    ''' names and prices.
    ''' </summary>
    Private Sub DataGrid1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid1.CellValueChanged
        If DataGrid1.CurrentRow Is Nothing = False Then
            loadlabal(DataGrid1.CurrentRow.Index)
        End If
    End Sub

    ''' <summary>
    ''' check1 runs before the redraw so its effects on the form are in place when loadlabal reads
    ''' the controls.
    ''' </summary>
    Private Sub ComboC205_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC205.SelectionChangeCommitted
        Call check1()
        If DataGrid1.CurrentRow Is Nothing = False Then
            loadlabal(DataGrid1.CurrentRow.Index)
        End If
    End Sub
    Private Sub ComboC326_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC326.SelectionChangeCommitted
        Call check1()
        If DataGrid1.CurrentRow Is Nothing = False Then
            loadlabal(DataGrid1.CurrentRow.Index)
        End If
    End Sub

    ''' <summary>
    ''' Toggling this option reruns the query through qry.
    ''' </summary>
    Private Sub CheckBox20_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox20.CheckedChanged
        Call qry()
    End Sub

    ''' <summary>
    ''' Builds a quoted, comma-separated list from column 0 of DataGridView1. For example, rows 001
    ''' and 002 give '001','002', after the trailing comma is cut. An empty grid stops with a
    ''' message, so the string is never empty when trimmed.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim ix As Integer
        Dim mystr As String = ""
        If DataGridView1.RowCount = 0 Then
            MsgBox_fw(fw("請先輸入相關條件代入"))
            Exit Sub
        Else
            For ix = 0 To DataGridView1.RowCount - 1
                mystr = mystr & "'" & DataGridView1.Item(0, ix).Value & "',"
            Next
        End If

        mystr = Microsoft.VisualBasic.Left(mystr, Len(mystr) - 1)
        tb1.Rows.Clear()

        Call AddBarcode1(mystr)
    End Sub


    ''' <summary>
    ''' Generates sequential codes. The digit count must be above 0 and below 30, and start, end and
    ''' count must be numeric. The zero-row schema query below defines BarCodeTable's columns before
    ''' rows are added.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim strSql As New System.Text.StringBuilder
        If TextBox1.Text.Trim = "" Then
            MsgBox_fw(fw("請輸入條碼位數"))
            Exit Sub
        End If
        If CDBL_X(TextBox1.Text) >= 30 Then
            MsgBox_fw(fw("條碼位數請勿超過30"))
            Exit Sub
        End If
        If CDBL_X(TextBox1.Text) <= 0 Then
            MsgBox_fw(fw("條碼位數必須大於1"))
            Exit Sub
        End If

        If TextBox2.Text.Trim = "" Then
            MsgBox_fw(fw("請輸入條碼起始"))
            Exit Sub
        End If

        If TextBox3.Text.Trim = "" Then
            MsgBox_fw(fw("請輸入條碼終止"))
            Exit Sub
        End If

        If (IsNumeric(TextBox1.Text) = False) Or (IsNumeric(TextBox2.Text) = False) Or (IsNumeric(TextBox3.Text) = False) Then
            MsgBox_fw(fw("請輸入數字"))
            Exit Sub
        End If
        BarCodeTable.Rows.Clear()

        strSql.Clear()
        ' The condition 1=2 returns no rows, so Fill only supplies the five column names and types
        ' that NewRow needs.
        strSql.AppendLine("select ' ' as 商品條碼,' ' as 商品代碼,' ' as 商品名稱,0 as 標價,1 as 量 from TBA022 where 1=2  ")
        AdoConn1.objCmd.CommandText = strSql.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(BarCodeTable)

        Dim r As DataRow
        Dim ix1 As Integer
        ix1 = Convert.ToInt32(TextBox2.Text)
        ' For example, a count of 5, start 7 and end 9 give 00007, 00008 and 00009. PadLeft never
        ' shortens, so 123456 with a count of 5 stays 123456. A start above the end adds no rows.
        For ix As Integer = ix1 To CInt(Convert.ToInt32(TextBox3.Text))
            r = BarCodeTable.NewRow
            r("商品條碼") = ix.ToString.PadLeft(CInt(TextBox1.Text), "0"c)
            r("商品代碼") = ""
            r("商品名稱") = TextBox4.Text.Trim
            r("標價") = 0
            r("量") = 1
            BarCodeTable.Rows.Add(r)
        Next

        ' Binds the generated rows, colours the four editable columns, hides the page column and
        ' sets the Chinese headers for barcode, custom code, custom name and price.
        DataGridView1.DataSource = BarCodeTable
        DataGridView1.Columns(ColBarCode).DefaultCellStyle.BackColor = UnLockColor
        DataGridView1.Columns(ColItemSN).DefaultCellStyle.BackColor = UnLockColor
        DataGridView1.Columns(ColItemName).DefaultCellStyle.BackColor = UnLockColor
        DataGridView1.Columns(ColMoney).DefaultCellStyle.BackColor = UnLockColor
        DataGridView1.Columns(ColPage).Visible = False


        DataGridView1.Columns(ColBarCode).HeaderText = "條碼"
        DataGridView1.Columns(ColItemSN).HeaderText = "自訂代碼"
        DataGridView1.Columns(ColItemName).HeaderText = "自訂名稱"
        DataGridView1.Columns(ColMoney).HeaderText = "售價"
    End Sub

    ''' <summary>
    ''' Clears my_商標1 and my_商標2 and binds DataGrid1 to a copy of BarCodeTable, so edits in
    ''' DataGrid1 do not reach the generator table. ldg2 gets the row count and ldg5 the 1-based
    ''' current row. The first preview is then drawn.
    ''' </summary>
    Private Sub AddBarcode1(ByRef X1 As String)
        my_商標1.Clear()
        my_商標2.Clear()
        tbG = BarCodeTable.Copy
        DataGrid1.DataSource = tbG
        DataGrid1.Refresh()

        Dim in1 As Integer
        For in1 = 1 To 4
            DataGrid1.Columns(in1).DefaultCellStyle.BackColor = UnLockColor
            DataGrid1.Columns(in1).DefaultCellStyle.SelectionBackColor = UnLockColor
        Next
        If tbG.Rows.Count > 0 Then
            ldg2.Text = tbG.Rows.Count.ToString
            ldg5.Text = DataGrid1.CurrentRow.Index + 1
        Else
            ldg2.Text = "0"
            ldg5.Text = "0"
        End If

        If DataGrid1.CurrentRow Is Nothing = False Then
            loadlabal(DataGrid1.CurrentRow.Index)
        End If

    End Sub

    ''' <summary>
    ''' For the price column, a value failing IsNumeric_X sets the row's error text. Cancelling
    ''' keeps the cell in edit, CancelEdit restores the old value, and a message follows.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        If e.ColumnIndex = ColMoney Then
            If IsNumeric_X(e.FormattedValue.ToString) = False Then
                Dim Err1 As String = fw("錯誤!!售價，請輸入數值，勿輸入全形字體或空白。")
                DataGridView1.Rows(e.RowIndex).ErrorText = Err1
                e.Cancel = True
                DataGridView1.CancelEdit()
                MsgBox_fw(Err1)
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' After Rows.Clear the count is always 0, so both counters always show "0" here. A grid left
    ''' with no rows has no current row, so no redraw happens.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        tbG.Rows.Clear()
        my_商標1.Clear()
        my_商標2.Clear()
        DataGrid1.Refresh()
        If tbG.Rows.Count > 0 Then
            ldg2.Text = tbG.Rows.Count.ToString
            ldg5.Text = DataGrid1.CurrentRow.Index + 1
        Else
            ldg2.Text = "0"
            ldg5.Text = "0"
        End If
        If DataGrid1.CurrentRow Is Nothing = False Then
            loadlabal(DataGrid1.CurrentRow.Index)
        End If
    End Sub
    ''' <summary>
    ''' Selects the printer, then lists its paper sizes with slot 0 as the empty "printer default"
    ''' entry. VB array bounds are upper indices, so Count gives Count+1 slots. Three sizes, for
    ''' example, fill slots 0 to 3.
    ''' </summary>
    Private Sub ComboPrn_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboPrn.SelectionChangeCommitted
        PrintDocument1.PrinterSettings.PrinterName = ComboPrn.SelectedValue
        Dim pages(PrintDocument1.PrinterSettings.PaperSizes.Count) As String
        Dim pages_C(PrintDocument1.PrinterSettings.PaperSizes.Count) As String
        pages(0) = ""
        pages_C(0) = fw("預帶紙張")
        Dim ix As Integer = 1
        For Each psize As Printing.PaperSize In PrintDocument1.PrinterSettings.PaperSizes
            pages(ix) = psize.PaperName
            pages_C(ix) = psize.PaperName
            ix = ix + 1
        Next
        Call ComboListsNotDB(ComboC281, pages, pages_C)
    End Sub

    Private Sub ComboC252_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboC252.SelectionChangeCommitted
        If DataGrid1.CurrentRow Is Nothing = False Then
            loadlabal(DataGrid1.CurrentRow.Index)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the Enter-driven boxes, this redraws on every text change.
    ''' </summary>
    Private Sub TextBoxADD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxADD.TextChanged
        If DataGrid1.CurrentRow Is Nothing = False Then
            loadlabal(DataGrid1.CurrentRow.Index)
        End If
    End Sub

    Private Sub ComboC253_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC253.SelectionChangeCommitted
        If DataGrid1.CurrentRow Is Nothing = False Then
            loadlabal(DataGrid1.CurrentRow.Index)
        End If
    End Sub
    Private Sub ComboC254_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC254.SelectionChangeCommitted
        If DataGrid1.CurrentRow Is Nothing = False Then
            loadlabal(DataGrid1.CurrentRow.Index)
        End If
    End Sub

    ''' <summary>
    ''' Applies edit rights only when someone is logged in. EZ_POWER with code "1025" sets
    ''' pub_edit1. When it is False, editing is disabled: my編輯 becomes False, TabPage2 is removed by
    ''' clearing its Parent when requested, columns 1 to 4 get LockColor and columns 2 to 4 become
    ''' read-only.
    ''' </summary>
    Private Sub chackEdit(Optional ByVal leTabPage As Boolean = False)
        If PubLoginID.Trim <> "" Then
            Try
                EZ_POWER("1025", , pub_edit1)
                If pub_edit1 = False Then
                    my編輯 = False
                    If leTabPage = True Then TabPage2.Parent = Nothing
                    Dim in1 As Integer
                    For in1 = 1 To 4
                        DataGrid1.Columns(in1).DefaultCellStyle.BackColor = LockColor
                        DataGrid1.Columns(in1).DefaultCellStyle.SelectionBackColor = LockColor
                    Next
                    If DataGrid1.ColumnCount >= 4 Then
                        DataGrid1.Columns(2).ReadOnly = True
                        DataGrid1.Columns(3).ReadOnly = True
                        DataGrid1.Columns(4).ReadOnly = True
                    End If
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' F8 on the form shows the rights information through Power_show.
    ''' </summary>
    Private Sub frmBarcode2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then
            Power_show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the stored logo file at once, outside any transaction, and clears the pending path
    ''' and preview.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        prtxtPhoto = ""
        PictureBoxLogo.Image = Nothing
        If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_003) Then
            My.Computer.FileSystem.DeleteFile(Apppath & "\Image\" & PuIMGLOG_003)
        End If
    End Sub
    Private Sub LinkLabelDC3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelDC3.LinkClicked
        MsgBox_fw("說明：" + strNewLine + "折扣價=售價x折扣")

    End Sub
    ''' <summary>
    ''' Toggles the discount panel; the help link above explains that discounted price equals price
    ''' times discount.
    ''' </summary>
    Private Sub LinkLabelDiscount_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelDiscount.LinkClicked
        If PanelDiscount.Visible = False Then
            PanelDiscount.Visible = True
        Else
            PanelDiscount.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' On Enter a numeric discount from 0 to 100 inclusive closes the panel and redraws when tbG
    ''' has rows. The text is compared to numbers through VB's implicit conversion, so 100 passes
    ''' and 101 is refused.
    ''' </summary>
    Private Sub TextBoxDC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxDC.KeyPress
        If e.KeyChar = Chr(13) Then
            If IsNumeric(TextBoxDC.Text) Then
                If TextBoxDC.Text > 100 Or TextBoxDC.Text < 0 Then
                    MsgBox_fw("請輸入數字0~100")
                    Exit Sub
                Else
                    PanelDiscount.Visible = False
                    If tbG.Rows.Count <> 0 Then
                        loadlabal(DataGrid1.CurrentRow.Index)
                    End If
                End If

            Else
                MsgBox_fw("請輸入數字")
            End If
        End If
    End Sub
    Private Sub CheckBoxDiscount_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxDiscount.CheckedChanged
        If DataGrid1.CurrentRow Is Nothing = False Then
            loadlabal(DataGrid1.CurrentRow.Index)
        End If
    End Sub

    ''' <summary>
    ''' On Enter with a current row, a numeric width of 50 or less stops with a message, so 50 is
    ''' refused and 51 proceeds. It redraws only if TextBoxX is also numeric.
    ''' </summary>
    Private Sub txtmsgmax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtimagesize.KeyPress
        If DataGrid1.CurrentRow Is Nothing = False Then
            If e.KeyChar = Chr(13) Then
                If IsNumeric_X(txtimagesize.Text) Then
                    If CINT_X(txtimagesize.Text) <= 50 Then
                        MsgBox("條碼圖寬，最小請設置50以上")
                        Exit Sub
                    End If
                    If IsNumeric(TextBoxX.Text) Then
                        loadlabal(DataGrid1.CurrentRow.Index)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a PDF417 bitmap with ZXing at the given width, height and margin. referrmsg is
    ''' cleared first, so a non-empty value after the call means this call failed, and the function
    ''' then returns Nothing.
    ''' </summary>
    Private Function pri_PDF_417(ByVal qrtext As String, ByRef referrmsg As String, Optional ByVal width As Integer = 90, Optional ByVal height As Integer = 20, Optional ByVal margin As Integer = 1) As Drawing.Bitmap
        referrmsg = ""
        Try
            Dim barcodeWriter As New BarcodeWriter()
            barcodeWriter.Format = BarcodeFormat.PDF_417

            Dim options As New ZXing.PDF417.PDF417EncodingOptions()
            ' ECI is turned off and UTF-8 is chosen, so non-ASCII text such as Chinese is encoded
            ' as UTF-8 bytes with no ECI marker in the symbol.
            options.DisableECI = True
            options.CharacterSet = "UTF-8"
            options.Width = width
            options.Height = height
            options.Margin = margin

            barcodeWriter.Options = options
            Dim bmp As Drawing.Bitmap = barcodeWriter.Write(qrtext)

            Return bmp
        Catch ex As Exception
            referrmsg = Err.Description
        End Try
        Return Nothing
    End Function

End Class
