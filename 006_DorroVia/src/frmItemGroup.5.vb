' Handles editing and totals for the item lines of a group item form, plus its picture, date, link
' and import helpers. Edits in DataGridView2 write into the mydt3 table: picking a code fills a
' row, typing quantity or price recomputes that row's amount, and deleting removes or blanks a
' row. After each change SamMoney adds up the amounts of mydt2 and mydt3 into TxtC09. Most grid
' and picture handlers check the shared myDataFlag first and do nothing while it is 0. The
' SetWhereStr helpers cut the where, order or from part out of a SQL string.
Imports System.Data.SqlClient
Imports System.Text.Encoding

Partial Public Class frmItemGroup
    Inherits System.Windows.Forms.Form

    Private Sub DataGridView2_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        ' The grid can only be changed while myDataFlag is nonzero; every DataGridView2 editing
        ' handler except CellValidated begins with this same guard.
        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub '沒有資料是不處理換行
        Select Case e.ColumnIndex
            ' Double-clicking the code or name column opens the code picker; on a pick the row is
            ' filled from myhelp, and only then are the totals recomputed.
            Case 1, 2
                Dim myhelp() As String = Nothing
                If frmDailySaleSaleCode.gHelp(myhelp, "1", "", False) Then
                    SaleCodeAdd(myhelp)
                    SamMoney()
                End If
        End Select
    End Sub
    Private Sub DataGridView2_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        If myDataFlag = 0 Then Exit Sub
        ' Columns 1 and 2 are filled only through the picker, while quantity (3) and price (4) are
        ' the typed columns.
        Select Case e.ColumnIndex
            Case 1, 2
                DataGridView2.DefaultCellStyle.SelectionBackColor = SelectColor
            Case 3, 4
                DataGridView2.DefaultCellStyle.SelectionBackColor = UnLockColor
                DataGridView2.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                ' Passing True starts editing with the cell's whole content selected, so typing
                ' replaces the old number.
                DataGridView2.BeginEdit(True) '開始編輯
            Case Else
                DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
        End Select
    End Sub
    Private Sub DataGridView2_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellLeave
        If myDataFlag = 0 Then Exit Sub
        ' Undoes the highlight set in CellEnter, so only the current cell is ever coloured.
        DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView2.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
        Select Case e.ColumnIndex
            Case 3, 4
                DataGridView2.BeginEdit(False)
        End Select

    End Sub

    Private Sub DataGridView2_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValidated
        ' Clears the row error that CellValidating set, once the cell has passed validation.
        Me.DataGridView2.Rows(e.RowIndex).ErrorText = Nothing
    End Sub
    Private Sub DataGridView2_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        Dim MyErrMmg As String
        If myDataFlag = 0 Then Exit Sub
        ' An empty entry is allowed through; CellValueChanged later turns a non-numeric value in
        ' column 3 or 4 into 0.
        If e.FormattedValue.ToString.Length = 0 Then Exit Sub '未輸入，預設為空白，不用處理
        Select Case e.ColumnIndex
            Case 3
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    '錯誤型態或超過未設定    
                    MyErrMmg = fw("錯誤!!數量，請輸入數值，勿輸入全形字體。")
                    DataGridView2.Rows(e.RowIndex).ErrorText = MyErrMmg
                    ' Cancelling keeps the focus in the cell, and CancelEdit puts back the value
                    ' the cell had before, so bad text never reaches mydt3.
                    e.Cancel = True
                    DataGridView2.CancelEdit()   '取消編輯值
                    MsgBox_fw(MyErrMmg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Case 4
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    '錯誤型態或超過未設定    
                    MyErrMmg = fw("錯誤!!單價，請輸入數值，勿輸入全形字體。")
                    DataGridView2.Rows(e.RowIndex).ErrorText = MyErrMmg
                    e.Cancel = True
                    DataGridView2.CancelEdit()   '取消編輯值
                    MsgBox_fw(MyErrMmg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
        End Select
    End Sub

    Private Sub DataGridView2_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        If myDataFlag = 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 3, 4 '數量、售價
                ' Each blank or non-numeric quantity or price is set to 0 first, so the product
                ' below always has two numbers.
                If IsNumeric(mydt3.Rows(e.RowIndex).Item(3)) = False Then mydt3.Rows(e.RowIndex).Item(3) = 0
                If IsNumeric(mydt3.Rows(e.RowIndex).Item(4)) = False Then mydt3.Rows(e.RowIndex).Item(4) = 0
                ' The amount in column 5 is quantity times price rounded to intRound places; for
                ' example a quantity of 3 at a price of 12.5 gives 37.5 before rounding.
                mydt3.Rows(e.RowIndex).Item(5) = RoundS(mydt3.Rows(e.RowIndex).Item(3) * mydt3.Rows(e.RowIndex).Item(4), intRound)
                SamMoney()
        End Select
    End Sub
    ''' <summary>
    ''' An empty DataError handler stops the grid from showing its own error dialog when a value
    ''' cannot be stored.
    ''' </summary>
    Private Sub DataGridView2_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError

    End Sub
    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If myDataFlag = 0 Then Exit Sub '資料未載入成功離開
        If DataGridView1.RowCount <= 0 Then Exit Sub
        If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
        ' A table holding one row with a blank code is the empty state, so there is nothing to
        ' delete.
        If mydt3.Rows.Count = 1 And mydt3.Rows(DataGridView2.CurrentRow.Index).Item(1).ToString.Trim = "" Then Exit Sub
        Select Case e.ColumnIndex
            Case 0 '刪除
                With DataGridView2
                    If MsgBox_fw(MBastIn.LanguageText("1219", "") & vbCrLf & vbCrLf & mydt3.Rows(.CurrentRow.Index).Item(2) & "，" & "[" & mydt3.Rows(.CurrentRow.Index).Item(1).ToString.Trim & "]", MsgBoxStyle.OkCancel, "") = vbOK Then
                        ' The last row is blanked instead of removed, so the grid always keeps one
                        ' line to pick into.
                        If mydt3.Rows.Count = 1 Then
                            mydt3.Rows(.CurrentRow.Index).Item(1) = ""
                            mydt3.Rows(.CurrentRow.Index).Item(2) = ""
                            mydt3.Rows(.CurrentRow.Index).Item(3) = 0
                            mydt3.Rows(.CurrentRow.Index).Item(4) = 0
                            mydt3.Rows(.CurrentRow.Index).Item(5) = 0
                            mydt3.Rows(.CurrentRow.Index).Item(6) = 0
                        Else
                            mydt3.Rows.RemoveAt(.CurrentRow.Index)
                        End If
                        SamMoney()
                    End If
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Truncates the shared mycnStr at " order" before searching, so this call changes mycnStr
    ''' itself, unlike SetWhereStr_where, which works on a copy passed in.
    ''' </summary>
    Private Function SetWhereStr() As String
        Dim mysa As String = ""
        Dim mystr As Integer = 0
        mystr = InStr_fw(mycnStr, " order")
        If mystr > 0 Then
            ' Left keeps as many characters as the position found, so the space before "order"
            ' stays in the string.
            mycnStr = Strings.Left(mycnStr, mystr)
        End If
        mystr = InStr_fw(mycnStr, "where")
        If mystr > 0 Then
            SetWhereStr = Mid(mycnStr, mystr)
        Else
            SetWhereStr = ""
        End If
    End Function
    ''' <summary>
    ''' Returns the text from the first "order" to the end, or an empty string when none is found.
    ''' </summary>
    Private Function SetWhereStr_order(ByVal osql As String) As String
        Dim mysa As String = ""
        Dim mystr As Integer = 0
        mystr = InStr_fw(osql, "order")
        If mystr > 0 Then
            SetWhereStr_order = Mid(osql, mystr)
        Else
            SetWhereStr_order = ""
        End If
    End Function
    ''' <summary>
    ''' For "select a from t where x=1 order by a" the text is cut before " order", and "where x=1 "
    ''' is returned.
    ''' </summary>
    Private Function SetWhereStr_where(ByVal osql As String) As String
        Dim mysa As String = ""
        Dim mystr As Integer = 0
        mystr = InStr_fw(osql, " order")
        If mystr > 0 Then
            osql = Strings.Left(osql, mystr)
        End If
        mystr = InStr_fw(osql, "where")
        If mystr > 0 Then
            SetWhereStr_where = Mid(osql, mystr)
        Else
            SetWhereStr_where = ""
        End If
    End Function
    ''' <summary>
    ''' For "select a from t where x=1" the text is cut at " where", and "from t " is returned; a
    ''' string with no "from" gives an empty string.
    ''' </summary>
    Private Function SetWhereStr_from(ByVal osql As String) As String
        Dim mystr As Integer = 0
        Dim mysa As String = ""
        mystr = InStr_fw(osql, " where")
        If mystr > 0 Then
            osql = Strings.Left(osql, mystr)
        End If
        mystr = InStr_fw(osql, "from")
        If mystr > 0 Then
            SetWhereStr_from = Mid(osql, mystr)
        Else
            SetWhereStr_from = ""
        End If
    End Function
    ''' <summary>
    ''' Only rows with a code are counted: column 6 for mydt2 rows with a nonblank column 2, and
    ''' column 5 for mydt3 rows with a nonblank column 1.
    ''' </summary>
    Private Sub SamMoney()
        Dim i As Integer
        Dim mydec2, mydec3 As Double
        mydec2 = 0
        mydec3 = 0
        For i = 0 To mydt2.Rows.Count - 1
            If IsNumeric(mydt2.Rows(i).Item(6).ToString) = True AndAlso mydt2.Rows(i).Item(2).ToString.Trim <> "" Then mydec2 += System.Convert.ToDouble(mydt2.Rows(i).Item(6).ToString)
        Next
        For i = 0 To mydt3.Rows.Count - 1
            If IsNumeric(mydt3.Rows(i).Item(5).ToString) = True AndAlso mydt3.Rows(i).Item(1).ToString.Trim <> "" Then mydec3 += System.Convert.ToDouble(mydt3.Rows(i).Item(5).ToString)
        Next
        TxtC09.Text = System.Convert.ToString(mydec2 + mydec3)
        ' The sum is rounded to intRound places and formatted again, so TxtC09 shows the same
        ' precision as the row amounts.
        TxtC09.Text = FormatRound(RoundS(TxtC09.Text, intRound), False, False)
    End Sub
    ''3+ 業管增加【日期選擇】
    Private Sub TxtC36_Click(sender As Object, e As EventArgs) Handles TxtC52.Click
        If TxtC52.ReadOnly Then Exit Sub
        TxtC52.Text = ShowHelp.SelectDate(TxtC52.Text, "", False, False, False)
    End Sub
    ''3+ 業管增加【日期選擇】
    Private Sub TxtC37_Click(sender As Object, e As EventArgs) Handles TxtC53.Click
        If TxtC53.ReadOnly Then Exit Sub
        TxtC53.Text = ShowHelp.SelectDate(TxtC53.Text, "", False, False, False)
    End Sub
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        If myDataFlag = 0 Then Exit Sub
        Try

            Dim path1, Filter As String
            Dim mypathImg As Image
            ' A picture on the clipboard takes precedence over the file dialog.
            mypathImg = My.Computer.Clipboard.GetImage
            If Not mypathImg Is Nothing Then
                ' The pasted image is saved under the Temp\img folder with a name built from
                ' ctime4, and txtPhoto keeps that path.
                path1 = Apppath & "\Temp\img\Item" & ctime4(0, "")
                mypathImg.Save(path1)
                My.Computer.Clipboard.Clear()
                PictureBox1.Image = mypathImg
                mypathImg = Nothing
                txtPhoto.Text = path1 '圖片路徑
            Else
                ofd = New OpenFileDialog()
                Filter = "Image Files(*.bmp *.gif *.jpg *.png)|*.bmp;*.gif;*.jpg;*.png"
                ofd.Filter = Filter
                ofd.Multiselect = False
                If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    If My.Computer.FileSystem.FileExists(ofd.FileName) = True Then
                        Dim mypath1 As PictureBox = PictureBox1
                        ' The file is read into memory and the image is built from a stream, so
                        ' the picked file is not held open by the picture box.
                        Dim mmm As Byte() = My.Computer.FileSystem.ReadAllBytes(ofd.FileName)
                        Dim ms As New IO.MemoryStream(mmm)
                        mypath1.Image = System.Drawing.Image.FromStream(ms)
                        txtPhoto.Text = ofd.FileName '圖片路徑
                    Else
                        ' A picked file that has gone missing is turned into an error, so the
                        ' Catch below shows it and clears the picture.
                        Err.Description = "錯誤!!檔案存取不存在!!"
                        Err.Raise(1)
                    End If
                Else
                    ' Cancelling the dialog removes the current picture and path.
                    txtPhoto.Text = ""
                    PictureBox1.Image = Nothing
                End If
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            txtPhoto.Text = ""
            PictureBox1.Image = Nothing
        End Try
    End Sub
    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
        ' Opposite to the other handlers: the stored picture is shown only while myDataFlag is 0.
        If myDataFlag <> 0 Then Exit Sub
        ' Stored pictures are named Item plus the trimmed TxtA01 code under the Image folder.
        Dim mytxt As String = Apppath & "\Image\Item" & TxtA01.Text.Trim
        If My.Computer.FileSystem.FileExists(mytxt) = True Then
            frmLoadImage.gHelp(mytxt)
        End If
    End Sub
    Private Sub ToolImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolImage.Click
        AA03Name = fw("補圖中..........")
        AA03.Text = AA03Name
        AA03.Visible = True
        ' DoEvents lets the status label paint before the download blocks the form.
        Application.DoEvents()
        Try
            ' Exit Sub inside Try still runs Finally, so the status label is hidden even when no
            ' code is entered.
            If TxtA01.Text.Trim = "" Then Exit Sub
            ' Fetches the picture named Item plus the code into the app folder, where the check
            ' below looks for it.
            fun_fileDown("A", "Item" & TxtA01.Text.Trim) '下載資料到app底下
            If My.Computer.FileSystem.FileExists(Apppath & "\Image\Item" & TxtA01.Text.Trim) = False Then
                PictureBox1.Image = Nothing
                txtPhoto.Text = ""
            Else
                Try
                    Dim mypath1 As PictureBox = PictureBox1
                    Dim mmm As Byte() = My.Computer.FileSystem.ReadAllBytes(Apppath & "\Image\Item" & Trim(TxtA01.Text))
                    Dim ms As New IO.MemoryStream(mmm)
                    mypath1.Image = System.Drawing.Image.FromStream(ms)
                    txtPhoto.Text = Apppath & "\Image\Item" & Trim(TxtA01.Text)
                Catch ex As Exception
                    ' An unreadable picture file only clears the image; the outer handler and its
                    ' message are not reached.
                    PictureBox1.Image = Nothing
                End Try
            End If
            MsgBox_fw(fw("補圖成功!!"), MsgBoxStyle.OkOnly, "")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            AA03.Visible = False
            Application.DoEvents()
        End Try
    End Sub
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp("9-15", "", "")
    End Sub

    Private Sub LinkLabelitemid_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelitemid.LinkClicked
        ' Permission to change the group code is taken from whether the Delete button is enabled,
        ' as the message below states.
        If cmdDelete.Enabled = True Then
            Dim mysub As New frmItemCh
            mysub.Owner = Me
            mysub.ShowDialog()
        Else
            MsgBox_fw(fw("權限不足，無法修改組合代碼") & vbCrLf2 & fw("修改組合代碼，必需要擁有組合商品的【刪除】權限"), MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    Private Sub cmdInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInput.Click
        Dim myint As Integer = 0
        Dim mysub As New frmItemInput3
        mysub.Owner = Me
        ' After a successful import the data is reloaded, and myint is then read as the number of
        ' changed records for the notice.
        If mysub.gHelp(myint) = True Then
            Try
                subShowData(True, "")
                If myint <> 0 Then
                    Labeladdnew.Text = fw("異動了 " & myint.ToString & " 筆資料；可使用【查詢】找出資料。")
                    Labeladdnew.Visible = True
                    ' Timer1 hides the notice on its first tick and then stops itself.
                    Timer1.Enabled = True
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Labeladdnew.Visible = False
        Timer1.Enabled = False
    End Sub


    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkhttpHelp.LinkClicked
        frmHelp.gHelp("N13", "", "")
    End Sub
    ''3+ 業管增加超連結
    Private Sub LinkHttpCopy_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkHttpCopy.LinkClicked
        ' Copies the link and also selects it in the box, so the user sees what was copied.
        My.Computer.Clipboard.SetText(TxtHttp.Text)
        TxtHttp.SelectionStart = 0
        TxtHttp.SelectionLength = TxtHttp.Text.Length
        TxtHttp.Select()
    End Sub
    ''3+ 業管增加超連結
    Private Sub LinkHttpSelect_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkHttpSelect.LinkClicked
        GetWeb(TxtHttp.Text, False)
    End Sub
    ''3+ 業管增加超連結編輯
    Private Sub LinkHttpEdit_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkHttpEdit.LinkClicked
        Dim mysub As New FrmOption
        mysub.Owner = Me
        ' auto_index "3" is passed to FrmOption before it is shown for editing the links.
        mysub.auto_index = "3"
        mysub.ShowDialog()
    End Sub
    ''3+ 業管增加超連結管理
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The link manager needs at least one of the two codes to open.
        If TxtA01.Text.Trim = "" And TxtC01.Text.Trim = "" Then Exit Sub
        Dim mysub3 As New frmItemGroupHttp
        mysub3.Owner = Me
        mysub3.gHelp(TxtA01.Text.Trim, TxtC01.Text.Trim)
    End Sub
    Private Sub frmItemGroup_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' F8 opens Power_show for this form using myFromID.
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID)
    End Sub
End Class
