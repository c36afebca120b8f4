' Handles the batch item-entry grid DataGridView4, whose row positions are used directly as row
' positions in the table mydt, with column 0 serving as the tick mark in both. Editing a row ticks
' it, and a confirmed edit to certain columns is copied to every ticked row. Link and button
' handlers number C30 across ticked rows, strip a fragment from C01 and store a dropped picture
' for either the single item in txtA01 or each ticked row, with count_fun choosing which. The
' BTxtC04L flag is shared between the numbering routine and CellValueChanged, and key_shift
' records the Shift state for grid keyboard handling.
Partial Public Class frmItemAddBatch
    Inherits System.Windows.Forms.Form

    Private Sub DataGridView4_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellValueChanged
        Dim i As Integer
        ' Guards against an empty grid or a missing current row, because the steps below index
        ' mydt and the grid by the current row.
        If DataGridView4.RowCount <= 0 OrElse DataGridView4.CurrentCell.RowIndex < 0 Then Return

        ' BTxtC04L is a one-shot flag: when TxtC04L_LinkClicked has set it after writing C30, the
        ' next change event is skipped and the flag is cleared.
        If BTxtC04L Then
            BTxtC04L = False
            Return
        End If
        ' A change to the tick column itself does nothing; a change to any other column ticks the
        ' row (column 0 = 1) and shows it in navy.
        If e.ColumnIndex = 0 Then
        Else
            mydt.Rows(DataGridView4.CurrentRow.Index)(0) = 1
            DataGridView4.Rows(DataGridView4.CurrentRow.Index).DefaultCellStyle.ForeColor = Drawing.Color.Navy '將資料顏色設為Navy 
            DataGridView4.Rows(DataGridView4.CurrentRow.Index).DefaultCellStyle.SelectionForeColor = Drawing.Color.Navy
            ' Both sides are upper-cased, so column names match regardless of case.
            Select Case DataGridView4.Columns(e.ColumnIndex).Name.ToUpper
                Case ("C04").ToUpper, ("C07").ToUpper, ("C58").ToUpper, ("C48").ToUpper, ("C59").ToUpper
                    ' The prompt appears only when at least two rows are ticked; since the current
                    ' row was just ticked, editing C04 with three rows ticked offers to copy the
                    ' new value into all three.
                    If (From x In mydt Where x("CK") = "1").Count > 1 AndAlso _
                        mydt.Rows(DataGridView4.CurrentRow.Index)(0) = 1 Then
                        If Fun_Days.MsgBox_fw("是否將其他選項變更為同一值", MsgBoxStyle.OkCancel) = vbOK Then
                            For i = 0 To mydt.Rows.Count - 1
                                If mydt.Rows(i)(0) = 1 Then
                                    mydt.Rows(i)(e.ColumnIndex) = mydt.Rows(DataGridView4.CurrentRow.Index)(e.ColumnIndex)
                                End If
                            Next
                        End If
                    End If
            End Select

            Select Case DataGridView4.Columns(e.ColumnIndex).Name.ToLower
                Case ("C36").ToLower, ("C37").ToLower
                    ' Editing C36 or C37 flags the edited row (e.RowIndex) by setting C56 to "Y".
                    mydt.Rows(e.RowIndex).Item("C56") = "Y"
            End Select
        End If
    End Sub
    Private Sub TextBox1X_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox1X.TextChanged
        If TextBox1X.Text.Trim <> "" Then
            ' Only warns that a numeric range is expected; the non-numeric text stays in the box.
            If Not IsNumeric(TextBox1X.Text.Trim) Then
                Fun_Days.MsgBox_fw(Fun_frmAuto.fw("此處僅能輸入數字區間，如需輸入非數字") & Fun_Days.vbCrLf2 & _
                                   Fun_frmAuto.fw("請使用關鍵字。"))
            End If
        End If
    End Sub
    Private Sub TextBox2X_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox2X.TextChanged
        If TextBox2X.Text.Trim <> "" Then
            If Not IsNumeric(TextBox2X.Text.Trim) Then
                Fun_Days.MsgBox_fw(Fun_frmAuto.fw("此處僅能輸入數字區間，如需輸入非數字") & Fun_Days.vbCrLf2 & _
                                   Fun_frmAuto.fw("請使用關鍵字。"))
            End If
        End If
    End Sub
    Private Function count_fun() As Integer
        ' EndEdit first so that a tick still being edited is included in the count; for example,
        ' three rows with column 0 = 1 return 3.
        DataGridView4.EndEdit()
        count_fun = 0
        For i As Integer = 0 To DataGridView4.RowCount - 1
            If DataGridView4.Rows(i).Cells(0).Value = 1 Then
                count_fun += 1
            End If
        Next
    End Function
    Private Sub ComboC35_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles ComboC35.SelectionChangeCommitted
        ShowGrid(0)
    End Sub
    Private Sub DataGridView4_CurrentCellDirtyStateChanged(sender As Object, e As System.EventArgs) Handles DataGridView4.CurrentCellDirtyStateChanged
        ' Commits each edit as soon as the cell becomes dirty, so ticking a checkbox raises
        ' CellValueChanged immediately rather than when the cell loses focus.
        DataGridView4.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub
    Private Sub LinkLabC09_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabC09.LinkClicked
        ' Skips when the current row has no A01 value or the window is already open; the window is
        ' then filled from A01, C01, C09, C06 and C04 and shown modelessly.
        If DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("A01").Value.ToString.Trim = "" OrElse frmItemWH_a.Visible = True Then Exit Sub

        frmItemWH_a.Owner = Me
        frmItemWH_a.gHelp( _
                     DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("A01").Value.ToString.Trim, _
                     DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("C01").Value.ToString.Trim, _
                     DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("C09").Value.ToString.Trim, _
                     DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("C06").Value.ToString.Trim, _
                     DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("C04").Value.ToString.Trim)
        frmItemWH_a.Show()
    End Sub
    Private Sub DataGridView4_DataBindingComplete(sender As Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView4.DataBindingComplete
        If DataGridView4.RowCount > 0 Then
            ' The link is only ever made visible here, never hidden.
            LinkLabC09.Visible = True
        End If
    End Sub
    Private Sub Label3_TextChanged(sender As System.Object, e As System.EventArgs) Handles Label3.TextChanged
        ' Refreshes the open warehouse window with the current row's values; does nothing while it
        ' is closed.
        If frmItemWH_a.Visible = False Then Exit Sub
        frmItemWH_a.Owner = Me
        frmItemWH_a.gHelp( _
                     DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("A01").Value.ToString.Trim, _
                     DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("C01").Value.ToString.Trim, _
                     DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("C09").Value.ToString.Trim, _
                     DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("C06").Value.ToString.Trim, _
                     DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("C04").Value.ToString.Trim)
    End Sub
    Private Sub lkSupplier_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkSupplier.LinkClicked
        Dim frmX As New frmItemSupplier
        frmX.Owner = Me
        frmX.ShowDialog()
        ' The supplier count is re-read after the modal dialog closes, so it reflects any changes
        ' made there.
        subReSupp()
    End Sub
    Private Sub subReSupp()
        ' Counts TBA006Item rows whose A02 equals the item code in txtA01 and shows the total as
        ' "共有 N 家供應商".
        lkSupplier.Text = Fun_frmAuto.fw("共有 ") & Fun_Days.Fun_GetData(Fun_Days.AdoConn1, "select count(*) from TBA006Item where A02 =" & Fun_Days.SqlInsert(txtA01.Text) & "") & Fun_frmAuto.fw(" 家供應商")
        lkSupplier.Refresh()
    End Sub
    Private Sub TxtC04L_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TxtC04L.LinkClicked
        If mydt.Rows.Count > 0 Then
            Try
                Dim start_i As Int64 = 0
                Dim start_txt As String = ""
                Dim start_txt1 As String = ""
                Dim start_txt2 As String = ""
                Dim Bl01 As Boolean = True
                Dim frmX As New frmItemAddBatchInput
                frmX.Owner = Me
                ' Once gHelp returns True, start_txt is the first value and start_i is passed to
                ' AddZero with every value generated.
                If frmX.gHelp(start_i, start_txt) = True Then
                    ' Scans ever-longer suffixes until IsNumeric_X rejects one, splitting the text
                    ' there: "AB012" fails at "B012", giving start_txt1 = "AB" and start_txt2 =
                    ' "012". If no suffix is rejected, Bl01 stays True and the whole text is
                    ' treated as a number.
                    For xi As Integer = 1 To start_txt.Length
                        If IsNumeric_X(start_txt.Substring(start_txt.Length - xi)) = False Then
                            start_txt1 = start_txt.Substring(0, start_txt.Length - xi + 1)
                            start_txt2 = start_txt.Substring(start_txt.Length - xi + 1)
                            Bl01 = False
                            Exit For
                        End If
                    Next

                    If DataGridView4.Rows.Count > 0 Then
                        Dim j_txt As String = Fun_Days.AddZero(start_txt, Convert.ToInt64(start_i))
                        Dim J As Int64 = 0
                        For i As Integer = 0 To DataGridView4.Rows.Count - 1
                            ' Only ticked rows are numbered. J counts rows already numbered, so
                            ' with "AB012" the ticked rows receive AB012, AB013 and AB014 in grid
                            ' order (each passed through AddZero).
                            If DataGridView4.Rows(i).Cells(0).Value = 1 Then
                                DataGridView4.Rows(i).Cells("C30").Value = j_txt

                                If Bl01 = True Then
                                    j_txt = Fun_Days.AddZero((Convert.ToInt64(start_txt) + J + 1).ToString, Convert.ToInt64(start_i))
                                Else
                                    ' The numeric part is left-padded back to its original width;
                                    ' PadLeft never shortens, so "A99" is followed by "A100".
                                    j_txt = Fun_Days.AddZero(start_txt1 & ((Convert.ToInt64(start_txt2) + J + 1).ToString().PadLeft(start_txt2.Length, CType("0", Char))), Convert.ToInt64(start_i))
                                End If

                                ' Set after each C30 write, so the following CellValueChanged
                                ' event is skipped instead of being treated as a user edit.
                                BTxtC04L = True
                                J += 1
                            End If
                        Next
                    End If
                End If
                frmX.Close()
                frmX = Nothing
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub PictureBox1_DragEnter(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragEnter
        Dim photoPath As String = ""
        ' drop_Pic loads the dragged image into PictureBox1 and returns its path, which picup_sql
        ' then reads from txtPhoto.
        Fun_App3.drop_Pic(e, PictureBox1, photoPath)
        txtPhoto.Text = photoPath
        picup_sql()
        If Fun_Days.PuC41 = "Y" Then
            Dim J1 As String = "H"
            Dim JText1 As String = ""
            Dim JVal1 As Double = 0
            Dim JVal2 As Double = 0
            Dim J2 As String = Fun_frmAuto.fw("E|修改") + txtA01.Text.Trim + Fun_frmAuto.fw("的圖片")
            Dim J3 As String = ""
            Dim J4 As String = ""
            Dim J5 As String = ""
            Dim J6 As String = ""
            ' This local mydt shadows the form's table, so funLog receives Nothing as its table.
            Dim mydt As DataTable = Nothing
            Fun_App.funLog(J1, JText1, JVal1, JVal2, J2, J3, J4, J5, J6, mydt)
        End If

    End Sub
    Private Sub picup_sql()
        ' With no ticked rows, the picture belongs to the single item in txtA01; otherwise, each
        ' ticked row's code in column 1 names its own image file.
        If count_fun() = 0 Then
            Dim FILE_NAME As String = Fun_Days.Apppath & "\Image\Item" & txtA01.Text.Trim
            Dim formerFile As String = txtPhoto.Text.Trim
            If txtPhoto.Text.Trim <> "" Then
                If My.Computer.FileSystem.FileExists(txtPhoto.Text.Trim) Then
                    ' When fun_ImgCh returns True, nothing is written.
                    If fun_ImgCh(formerFile, FILE_NAME) = True Then Exit Sub
                    ' The image is compressed into a "Temp" file first. On MSSQL it is also
                    ' uploaded, and the temp copy then overwrites the final file and is removed,
                    ' so the final file is replaced only after compression succeeds.
                    If fun_ImageZip(formerFile, FILE_NAME & "Temp", True) = True Then
                        Select Case Fun_Days.PubDBType
                            Case "MSSQL"
                                fun_fileUp("A", "Item" & txtA01.Text.Trim, FILE_NAME & "Temp", FILE_NAME)
                        End Select
                        My.Computer.FileSystem.CopyFile(FILE_NAME & "Temp", FILE_NAME, True)
                        My.Computer.FileSystem.DeleteFile(FILE_NAME & "Temp")
                    End If
                End If
            Else
                ' An empty photo path means the picture was cleared, so any stored file for the
                ' item is deleted.
                If My.Computer.FileSystem.FileExists(FILE_NAME) Then
                    My.Computer.FileSystem.DeleteFile(FILE_NAME)
                End If
            End If
        Else
            For i As Integer = 0 To DataGridView4.RowCount - 1
                If DataGridView4.Rows(i).Cells(0).Value = 1 Then
                    Dim FILE_NAME As Object = (Fun_Days.Apppath & "\Image\Item") & DataGridView4.Rows(i).Cells(1).Value.Trim
                    Dim formerFile As String = txtPhoto.Text.Trim
                    If txtPhoto.Text.Trim <> "" Then
                        ' Same sequence as the single-item branch; here a row whose image
                        ' fun_ImgCh reports is skipped instead of ending the loop.
                        If My.Computer.FileSystem.FileExists(txtPhoto.Text.Trim) AndAlso fun_ImgCh(formerFile, FILE_NAME) = False AndAlso fun_ImageZip(formerFile, FILE_NAME & "Temp", True) = True Then
                            Select Case Fun_Days.PubDBType
                                Case "MSSQL"
                                    fun_fileUp("A", "Item" & DataGridView4.Rows(i).Cells(1).Value.Trim, FILE_NAME & "Temp", FILE_NAME)
                            End Select
                            My.Computer.FileSystem.CopyFile(FILE_NAME & "Temp", FILE_NAME, True)
                            My.Computer.FileSystem.DeleteFile(FILE_NAME & "Temp")
                        End If
                    ElseIf My.Computer.FileSystem.FileExists(FILE_NAME) Then
                        My.Computer.FileSystem.DeleteFile(FILE_NAME)
                    End If

                End If
            Next
        End If
    End Sub

    Private Sub frmItemAddBatch_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Try
            ' F8 opens the permissions view through Power_show; any error is reported through
            ' ShowMsg.
            If e.KeyCode = vbKeyF8 Then
                Fun_App.Power_show(Me, False)
            End If
        Catch ex As Exception
            Fun_Days.ShowMsg(Me, ex, Err)
        End Try
    End Sub
    Private Sub LinkLabel4_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Fun_Days.MsgBox_fw("商品名稱過長的時候" & Fun_Days.strNewLine2 & _
                           "此功能可去除商品名稱中多餘的字" & Fun_Days.strNewLine2 & _
                           "請在右側文字方塊輸入要去除的字" & Fun_Days.strNewLine2 & _
                           "按【去除】按鈕")
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' The check is on the untrimmed text, while the removal uses the trimmed text.
        If mydt.Rows.Count <= 0 OrElse TxtC01ref.Text = "" Then Exit Sub

        Dim fin_txt As String = TxtC01ref.Text.Trim
        Dim no_txt As String = ""

        Try
            If Panel2.Visible = False Then
                Panel2.Visible = True
                Label14.Text = mydt.Rows.Count
                ' Maximum is one above the row count, so incrementing once per row never exceeds
                ' it.
                ProgressBar1.Maximum = mydt.Rows.Count + 1 '最大值,'資料筆數,載入進度
                ProgressBar1.Minimum = 0 '最小值
                ProgressBar1.Value = 0
                Application.DoEvents()
            End If

            For i As Integer = 0 To mydt.Rows.Count - 1
                ' Uses And, so both conditions are evaluated; only ticked rows with a non-blank
                ' C01 are changed.
                If Trim(mydt.Rows(i).Item("C01")) <> "" And mydt.Rows(i).Item(0) = 1 Then
                    no_txt = Trim(mydt.Rows(i).Item("C01"))
                    ' The name is trimmed before removal, not after: removing "XL" from "Blue Cup
                    ' XL" leaves "Blue Cup " with a trailing space.
                    mydt.Rows(i).Item("C01") = no_txt.Replace(fin_txt, "")
                End If
                With ProgressBar1
                    .Value += 1

                    ' Yields to the UI every second row to keep the progress bar responsive
                    ' without pumping messages on every row.
                    If .Value Mod 2 = 0 Then Application.DoEvents()
                End With
            Next
            DataGridView4.EndEdit()
            ' Stores the current row position in P1 before sub2 runs.
            P1 = DataGridView4.CurrentRow.Index
            sub2()

            CheckBox1.Checked = False
            TxtC01ref.Text = ""

        Catch ex As Exception
        Finally
            Panel2.Visible = False
            ProgressBar1.Value = 0
            Application.DoEvents()
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If panOut1.Visible = False Then
            panOut1.Visible = True
            ' Right-aligns the panel with Label2 each time it is shown.
            panOut1.Left = Label2.Right - panOut1.Width
        Else
            panOut1.Visible = False
        End If
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        panOut1.Visible = False
        TxtC01ref.Text = ""

    End Sub

    Private Sub DataGridView4_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridView4.KeyUp
        ' key_shift is true from a key press with Shift held until a key is released without
        ' Shift.
        If Not e.Shift Then key_shift = False
    End Sub

    Private Sub DataGridView4_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridView4.KeyDown
        If e.Shift Then key_shift = True
    End Sub
End Class
