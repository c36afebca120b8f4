' Runs the customer form's user actions. It turns the query dialog's answers into a filtered
' SELECT whose keys reload the bound table. It opens address, date, image, card and ranking
' dialogs from clicks and double-clicks, and it shows or hides controls by setting flags. Query
' criteria pass from fun_App.cusqryhead's ByRef arrays into mycnStr, then through AdoConn1's
' command and adapter into mydt, which myRS binds to the grids. Many handlers check myDataFlag
' first: the grid image viewers and PictureBox1_DoubleClick act only when it is 0, while
' PictureBox1_Click acts only when it is not 0.
Imports System.IO
Partial Public Class frmCusomer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads mydt with the A01 keys of TBA037 rows that meet every filled criterion, then moves
    ''' the binding to the key returned in SqlC(1).
    ''' </summary>
    Private Sub Cquest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cquest.Click
        Dim sCon() As String = Nothing
        Dim sValue() As Double = Nothing
        Dim SqlC() As String = Nothing
        Dim SqlV() As String = Nothing
        Dim SqlFg As Boolean = False
        Dim SqlT As String = ""
        Dim SqlRe As String = ""


        ' The arrays and SqlFg are passed ByRef and read afterwards; SqlV holds the entered values
        ' at fixed indexes, and the search runs only when SqlFg comes back True.
        fun_App.cusqryhead(sCon, sValue, SqlC, SqlV, SqlFg, SqlT, SqlRe, Me, Nothing, Nothing, "", False, False, "")


        If SqlFg Then
            Try
                sub_FormLoadMose(True)
                ' Clearing first makes the later Fill leave only this search's rows in mydt
                ' instead of adding to the previous result.
                mydt.Clear()


                ' The constant "1=1" condition lets every optional filter below begin with " and
                ' ", whichever of them are present.
                mycnStr = " Select  A01 from TBA037 where 1=1 "

                ' A blank field adds nothing. A field matched against several columns puts its
                ' Ft_Like pieces, joined by "or", inside parentheses so a match in any one column
                ' counts; for example, a filled SqlV(5) tests C02 or C03.
                If Trim(SqlV(1)) <> "" Then
                    mycnStr += " and (" + Ft_Like("", "A01", SqlV(1)) + ")"
                End If
                If Trim(SqlV(3)) <> "" Then
                    mycnStr += " and (" + Ft_Like("", "C08", SqlV(3)) + Ft_Like("or", "C09", SqlV(3)) + ")"
                End If
                If Trim(SqlV(4)) <> "" Then
                    mycnStr += " and " + Ft_Like("", "C07", SqlV(4))
                End If
                If Trim(SqlV(5)) <> "" Then
                    mycnStr += " and (" + Ft_Like("", "C02", SqlV(5)) + Ft_Like("or", "C03", SqlV(5)) + ")"
                End If
                If Trim(SqlV(6)) <> "" Then
                    mycnStr += " and (" + Ft_Like("", "C01", SqlV(6)) + Ft_Like("or", "C36", SqlV(6)) + Ft_Like("or", "C37", SqlV(6)) + ")"
                End If
                ' SqlV(8) is not trimmed and must match C24 exactly; doubling single quotes keeps
                ' the value inside the quoted SQL literal.
                If SqlV(8) <> "" Then
                    mycnStr += " and C24='" + Replace(SqlV(8), "'", "''") + "'"
                End If

                ' Slashes and underscores are stripped before the blank test, so a masked entry
                ' showing only separators counts as empty; both bounds are needed before the range
                ' on the last five characters of C04 is added.
                If Trim(SqlV(9)).Replace("/", "").Replace("_", "") <> "" And Trim(SqlV(G7來源)).Replace("/", "").Replace("_", "") <> "" Then
                    mycnStr &= " and right(C04,5) between " & SqlInsert(SqlV(9), False) & " and " & SqlInsert(SqlV(G7來源), False) & ""
                End If
                If Trim(SqlV(G7序號)) <> "" Then
                    mycnStr += " and " + Ft_Like("", "C17", SqlV(G7序號))
                End If

                If Trim(SqlV(12)) <> "" Then
                    mycnStr += " and (" + Ft_Like("", "C15", SqlV(12)) + Ft_Like("or", "C47", SqlV(12)) + ")"
                End If
                If Trim(SqlV(13)) <> "" Then
                    mycnStr += " and (" + Ft_Like("", "C20", SqlV(13)) + Ft_Like("or", "C40", SqlV(13)) + Ft_Like("or", "C41", SqlV(13)) + ")"
                End If
                ' The value "0" selects rows whose C42 is empty; any other non-blank value must
                ' equal C42 exactly.
                If Trim(SqlV(14)) = "0" Then
                    mycnStr += " and C42=''"
                ElseIf Trim(SqlV(14)) <> "" Then
                    mycnStr += " and C42='" + Replace(SqlV(14), "'", "''") + "'"
                End If
                ' C32 is always constrained, so an empty SqlV(15) limits the result to rows with
                ' an empty C32.
                mycnStr += " and C32='" + Replace(SqlV(15), "'", "''") + "'"
                ' Both bounds must be filled and numeric, otherwise no range is added; SqlV(22)
                ' equal to "1" moves the range from C35 to C49.
                If SqlV(16).Trim <> "" And SqlV(17).Trim <> "" Then
                    If SqlV(22).Trim() <> "1" Then
                        If IsNumeric(SqlV(16).Trim()) And IsNumeric(SqlV(17).Trim()) Then
                            mycnStr &= " and C35 between " & SqlInsert(SqlV(16).Trim(), True) & " and " & SqlInsert(SqlV(17).Trim(), True) & ""
                        End If
                    Else
                        If IsNumeric(SqlV(16).Trim()) And IsNumeric(SqlV(17).Trim()) Then
                            mycnStr &= " and C49 between " & SqlInsert(SqlV(16).Trim(), True) & " and " & SqlInsert(SqlV(17).Trim(), True) & ""
                        End If
                    End If
                End If

                ' One keyword is tested against every column used by the single filters, plus C14,
                ' C19, C22, C43 and C44. Only the first term has no "or", and the closing
                ' parenthesis comes after the last term.
                If SqlV(18).Trim <> "" Then
                    mycnStr += " and (" + Ft_Like("", "C02", SqlV(18))
                    mycnStr += Ft_Like("or", "A01", SqlV(18))
                    mycnStr += Ft_Like("or", "C03", SqlV(18))
                    mycnStr += Ft_Like("or", "C07", SqlV(18))
                    mycnStr += Ft_Like("or", "C08", SqlV(18))
                    mycnStr += Ft_Like("or", "C09", SqlV(18))

                    mycnStr += Ft_Like("or", "C01", SqlV(18))
                    mycnStr += Ft_Like("or", "C36", SqlV(18))
                    mycnStr += Ft_Like("or", "C37", SqlV(18))

                    mycnStr += Ft_Like("or", "C17", SqlV(18))

                    mycnStr += Ft_Like("or", "C20", SqlV(18))
                    mycnStr += Ft_Like("or", "C40", SqlV(18))
                    mycnStr += Ft_Like("or", "C41", SqlV(18))

                    mycnStr += Ft_Like("or", "C15", SqlV(18))
                    mycnStr += Ft_Like("or", "C47", SqlV(18))
                    mycnStr += Ft_Like("or", "C14", SqlV(18))
                    mycnStr += Ft_Like("or", "C19", SqlV(18))
                    mycnStr += Ft_Like("or", "C22", SqlV(18))

                    mycnStr += Ft_Like("or", "C43", SqlV(18))
                    mycnStr += Ft_Like("or", "C44", SqlV(18)) + ")"
                End If


                ' SqlV(19) is converted to Boolean to choose C53 (True) or C52 (False);
                ' left(...,10) compares only the first ten characters of the chosen column.
                If SqlV(20).Trim() <> "" And SqlV(21).Trim() <> "" Then
                    If CType(SqlV(19).Trim(), Boolean) = True Then
                        mycnStr &= " and left(C53,10) between " & SqlInsert(SqlV(20).Trim(), False) & " and " & SqlInsert(SqlV(21).Trim(), False) & ""
                    Else
                        mycnStr &= " and left(C52,10) between " & SqlInsert(SqlV(20).Trim(), False) & " and " & SqlInsert(SqlV(21).Trim(), False) & ""
                    End If
                End If

                sType = "1"
                ' Ordering by column 1 sorts the result by A01, the only column selected.
                mycnStr += " order by 1"

                AdoConn1.objCmd.CommandText = mycnStr
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(mydt)
                myRS.DataSource = mydt
                myRS.ResetBindings(False)
                ' Rows.Find looks up SqlC(1) through mydt's primary key; the index of the found
                ' row becomes the binding position.
                myRS.Position = mydt.Rows.IndexOf(mydt.Rows.Find(New Object() {SqlC(1)}))
                subShowData(True)
                ' The grid row at the binding position is highlighted and its second cell made
                ' current, so the grid scrolls to it; this depends on the grid rows being in
                ' mydt's order.
                If myRS.Position > 0 Then
                    DataGridView1.Rows(myRS.Position).Selected = True
                    DataGridView1.CurrentCell = DataGridView1.Rows(myRS.Position).Cells(1)
                End If

            Catch ex As Exception

            Finally
                ' Runs whether the search succeeds or fails, so the call made with True before the
                ' search is always matched by one with False.
                sub_FormLoadMose(False)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A read-only box means the record is not being edited, so the picker is skipped. The picker
    ''' fills slots 1 and 2 of xDia (the address and the postal code), and slot 0 is not read.
    ''' </summary>
    Private Sub TxtC15_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC15.DoubleClick
        '收貨人地址
        If TxtC15.ReadOnly Then
            Exit Sub
        End If
        Dim xDia(2) As String
        If frmaddressSelect.gHelp(xDia) Then
            TxtC15.Text = xDia(1) : TxtC31.Text = xDia(2) '郵遞'
        End If
    End Sub


    Private Sub TxtC04_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC04.DoubleClick
        If TxtC04.ReadOnly Then Exit Sub
        ' The current text is passed in as the starting date, and the box takes whatever the
        ' picker returns; unlike TxtC38 and TxtC39, this box passes "User" as the second argument.
        TxtC04.Text = ShowHelp.SelectDate(TxtC04.Text, "User", False, False, False) '行事曆
    End Sub

    Private Sub TxtC38_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC38.DoubleClick
        If TxtC38.ReadOnly Then Exit Sub
        TxtC38.Text = ShowHelp.SelectDate(TxtC38.Text, "", False, False, False) '行事曆
    End Sub

    Private Sub TxtC39_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC39.DoubleClick
        If TxtC39.ReadOnly Then Exit Sub
        TxtC39.Text = ShowHelp.SelectDate(TxtC39.Text, "", False, False, False) '行事曆
    End Sub

    Private Sub TxtC23_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC23.DoubleClick
    End Sub

    Private Sub cmdShowCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowCard.Click
        If TxtC23.Text.Trim = "" Then Exit Sub
    End Sub

    ''' <summary>
    ''' A double-click on column 0 opens a modal viewer for three sale images, named from column 1's
    ''' value with suffixes -1, -2 and -3; the viewer's three picture controls are disabled first.
    ''' </summary>
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        '1.資料明細
        If myDataFlag <> 0 Then Exit Sub '不是在plan 0 就離開
        If e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 0 '顯示全圖片
                Dim myPic As New frmDSPicBox
                myPic.pic1.Enabled = False : myPic.pic2.Enabled = False : myPic.pic3.Enabled = False
                myPic.prtxtPhoto1 = Apppath & "\Image\sale" & DataGridView2.Item(1, e.RowIndex).Value & "-1"
                myPic.prtxtPhoto2 = Apppath & "\Image\sale" & DataGridView2.Item(1, e.RowIndex).Value & "-2"
                myPic.prtxtPhoto3 = Apppath & "\Image\sale" & DataGridView2.Item(1, e.RowIndex).Value & "-3"
                myPic.Owner = Me : myPic.ShowDialog()
        End Select
    End Sub

    ''' <summary>
    ''' A double-click on column 0 opens the Item image named by column 4's value, and only if that
    ''' file exists.
    ''' </summary>
    Private Sub DataGridView7_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView7.CellDoubleClick
        '1.資料明細
        If myDataFlag <> 0 Then Exit Sub '不是在plan 0 就離開
        If e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 0 '顯示全圖片
                Dim xfile As String = Apppath & "\Image\Item" & DataGridView7.Item(4, e.RowIndex).Value
                If My.Computer.FileSystem.FileExists(xfile) Then
                    frmLoadImage.gHelp(xfile)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The help dialog is keyed by this form's Name.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        Call frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ''' <summary>
    ''' Works only outside browse mode. A clipboard image is saved under Temp\img with a name from
    ''' ctime4 and the clipboard is cleared, so the next click opens the file dialog instead.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Dim xpicfile As String
        If myDataFlag = 0 Then Exit Sub
        Try
            Dim myimage As Image = My.Computer.Clipboard.GetImage '取得剪貼簿的影像資料
            If Not (myimage Is Nothing) Then
                xpicfile = Apppath & "\Temp\img\Item" & ctime4(0, "")
                myimage.Save(xpicfile)
                My.Computer.Clipboard.Clear()
                PictureBox1.Image = myimage : myimage = Nothing : txtPhoto.Text = xpicfile
                Exit Sub
            End If

            ofd = New OpenFileDialog
            Dim nFilter As String = "Image Files(*.bmp *.gif *.jpg *.png)|*.bmp;*.gif;*.jpg;*.png"
            ofd.Filter = nFilter
            ofd.Multiselect = False
            If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
                If My.Computer.FileSystem.FileExists(ofd.FileName) Then
                    ' Reading the bytes into a MemoryStream first means the Image keeps no lock on
                    ' the chosen file.
                    PictureBox1.Image = Image.FromStream(New MemoryStream(My.Computer.FileSystem.ReadAllBytes(ofd.FileName))) : txtPhoto.Text = ofd.FileName
                Else
                    Err.Description = "錯誤!!檔案存取不存在!!"
                    ' Raising a VB error sends the custom description into the Catch, which
                    ' reports it and clears the photo.
                    Err.Raise(1)
                End If
            Else
                ' Cancelling the dialog removes the current picture and its path.
                txtPhoto.Text = "" : PictureBox1.Image = Nothing
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False) : txtPhoto.Text = "" : PictureBox1.Image = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Works only in browse mode: shows the stored Cusomer image for the current A01, if one exists
    ''' on disk.
    ''' </summary>
    Private Sub PictureBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
        Dim xfile As String
        If myDataFlag = 0 Then
            xfile = Apppath & "\Image\Cusomer" & TxtA01.Text.Trim
            If My.Computer.FileSystem.FileExists(xfile) Then
                frmLoadImage.gHelp(xfile)
            End If
        End If
        Exit Sub
    End Sub


    ''' <summary>
    ''' flgxxx is read after the modal import dialog closes. A nonzero count is shown in Labeladdnew
    ''' and reset to 0, so the next import does not report it again.
    ''' </summary>
    Private Sub cmdInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInput.Click
        Dim myform As New frmCusomerInput2
        myform.Owner = Me : myform.ShowDialog()
        If flgxxx <> 0 Then
            Labeladdnew.Text = fw("更新了 ") & flgxxx.ToString & fw(" 筆資料；可使用【查詢】找出資料。")
            Labeladdnew.Visible = True : flgxxx = 0 : Timer1.Enabled = True
        End If
    End Sub

    Private Sub cmdOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOutput.Click
        Dim myform As New frmCusomerQuest2
        myform.Owner = Me : myform.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows or hides controls from the Pu* setting flags; each flag has its own sense, for example
    ''' "A" hides RadioButton4 but shows RadioButton7.
    ''' </summary>
    Private Sub CHVIS()
        If PuC22 = "A" Then '顯示連結會員
            RadioButton5.Visible = PuC141_BOOL : TxtC01.Visible = PuC140_BOOL : TxtC01L.Visible = PuC140_BOOL
            LinkC01L.Visible = PuC140_BOOL
            ' The grid column indexes are used only once DataGridView4 has more than two columns,
            ' meaning its columns have been created.
            If DataGridView4.Columns.Count > 2 Then
                DataGridView1.Columns(7).Visible = PuC140_BOOL
                DataGridView4.Columns(3).Visible = PuC141_BOOL
            End If
        Else
            RadioButton5.Visible = False : TxtC01.Visible = False : TxtC01L.Visible = False : LinkC01L.Visible = False
            If DataGridView4.Columns.Count > 2 Then
                DataGridView4.Columns(3).Visible = False
                DataGridView1.Columns(7).Visible = False
            End If
        End If

        If PuC110 = "A" Then
            RadioButton4.Visible = False
        Else
            RadioButton4.Visible = True
        End If

        If PuC777 = "A" Then
            RadioButton7.Visible = True
        Else
            RadioButton7.Visible = False
        End If

        ' TL1 needs both PuC107 set to "A" and a loaded customer key.
        If PuC107 = "A" Then
            If TxtA01.Text.Trim <> "" Then
                TL1.Visible = True
            Else
                TL1.Visible = False
            End If
        Else
            TL1.Visible = False
        End If

        If PuC705 = "A" Then
            panC705.Visible = False
        Else
            panC705.Visible = True
        End If
        lKC705c3.Text = Pub_ValueCard_name '購買點數
        ' Only "B" hides the C50 combo and its labels; any other value shows them.
        If PuC763 = "B" Then
            LabelC503.Visible = False : LabelC501.Visible = False : LabelC502.Visible = False
            ComboC50.Visible = False
        Else
            LabelC501.Visible = True : LabelC502.Visible = True : LabelC503.Visible = True
            ComboC50.Visible = True
        End If

    End Sub


    ''' <summary>
    ''' DoEvents repaints the status label before the slow work. An empty key exits inside the Try,
    ''' and the Finally still hides the label.
    ''' </summary>
    Private Sub ToolImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolImage.Click
        AA03Name = fw("補圖中..........")
        AA03.Text = AA03Name : AA03.Visible = True : System.Windows.Forms.Application.DoEvents()
        Try : If TxtA01.Text.Trim = "" Then Exit Sub
            ' fun_fileDown gets the same Cusomer-prefixed name that the following existence check
            ' and load use.
            fun_fileDown("A", "Cusomer" & TxtA01.Text.Trim)
            If Not My.Computer.FileSystem.FileExists(Apppath & "\Image\Cusomer" & TxtA01.Text.Trim) Then
                PictureBox1.Image = Nothing : txtPhoto.Text = ""
            Else
                Try
                    ' Loading through the file's bytes avoids locking the image file; if the load
                    ' fails, the picture is left empty.
                    PictureBox1.Image = Image.FromStream(New MemoryStream(My.Computer.FileSystem.ReadAllBytes(Apppath & "\Image\Cusomer" & Trim(TxtA01.Text))))
                    txtPhoto.Text = Apppath & "\Image\Item" & Trim(TxtA01.Text)
                Catch ex As Exception '為了第一次載入出現紅叉叉
                    PictureBox1.Image = Nothing
                End Try

            End If
            MsgBox_fw(fw("補圖成功!!"), vbOKOnly, "")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            AA03.Visible = False : System.Windows.Forms.Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' After each bind, rows whose column 6 is numeric and negative are painted dark red, in the
    ''' selection colour too.
    ''' </summary>
    Private Sub DataGridView6_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView6.DataBindingComplete
        Dim i As Integer
        With DataGridView6
            For i = 0 To DataGridView6.RowCount - 1
                If IsNumeric(DataGridView6.Rows(i).Cells(6).Value) Then
                    If Convert.ToInt32(DataGridView6.Rows(i).Cells(6).Value) < 0 Then
                        .Rows(i).DefaultCellStyle.ForeColor = Color.DarkRed
                        .Rows(i).DefaultCellStyle.SelectionForeColor = Color.DarkRed
                    End If
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Each click toggles panOut1 between shown and hidden.
    ''' </summary>
    Private Sub cmdDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelAll.Click
        If panOut1.Visible = False Then
            panOut1.Visible = True
        Else
            panOut1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The same address picker as TxtC15, but here xDia fills txtC47 and its postal code txtC46.
    ''' </summary>
    Private Sub txtC47_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC47.DoubleClick
        '收發貨人地址
        If txtC47.ReadOnly Then
            Exit Sub
        End If
        Dim xDia(2) As String
        If frmaddressSelect.gHelp(xDia) Then
            txtC47.Text = xDia(1) : txtC46.Text = xDia(2) '郵遞'
        End If
    End Sub

    ''' <summary>
    ''' The card editor gets the card number from TxtC01 and the name from TxtC02; nothing happens
    ''' without a card number.
    ''' </summary>
    Private Sub LinkC01L_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkC01L.LinkClicked
        If TxtC01.Text.Trim = "" Then Exit Sub
        Dim myForm As New prnCardEditDiff
        myForm.TxtCardNo.Text = TxtC01.Text : myForm.TL.Text = TxtC02.Text : myForm.Owner = Me
        myForm.ShowDialog()
    End Sub

    Private Sub DataGridView5_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView5.CellDoubleClick
        If TxtA01.Text.Trim = "" Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        ' gHelp is given the form name, customer key, name and the clicked row's A03 value; the
        ' form is closed and disposed once the call returns.
        Dim myform As New prnCardhankEditDiff : myform.gHelp(Me.Name, TxtA01.Text, TxtC02.Text, Trim(DataGridView5.Rows(e.RowIndex).Cells("A03").Value), "", "")
        myform.Close() : myform.Dispose()
    End Sub

    Private Sub DataGridView3_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellDoubleClick
        If TxtA01.Text.Trim = "" Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub '未選項目
        ' A value of "CODE" in column 6 opens the service ranking; any other value opens the item
        ' ranking, and both are given the same key and name.
        If DataGridView3.Item(6, e.RowIndex).Value = "CODE" Then
            Dim myform As New prnTradeRankingsService
            myform.TxtC.Text = TxtA01.Text : myform.LabC.Text = TxtC02.Text : myform.Owner = Me
            myform.ShowDialog()
        Else
            Dim myform As New prnTradeRankingsItem
            myform.TxtC.Text = TxtA01.Text : myform.LabC.Text = TxtC02.Text : myform.Owner = Me
            myform.ShowDialog()
        End If

    End Sub
End Class
