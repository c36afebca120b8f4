' Runs batch edits on the checked rows of DataGridView4 and its table mydt, where a value of 1 in
' column 0 marks a row as checked. One handler numbers column C30 of the checked grid rows,
' starting from a code returned by a frmItemAddBatchInput dialog. Another removes a typed string
' from column C01 of the checked table rows while a progress panel is shown. The picture handler
' stores an image through picup_sql, for the single item in txtA01 or for each checked row when
' count_fun() is non-zero, and can write a log entry. Small handlers toggle panels, show help,
' react to F8 and track the Shift key.
Partial Public Class frmItemAddBatch_EZ
    Inherits System.Windows.Forms.Form

    Private Sub TxtC04L_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TxtC04L.LinkClicked
        If mydt.Rows.Count <= 0 Then Exit Sub
        Try
            Dim pLen As Long = 0
            Dim p2 As String = ""
            Dim ChStr1 As String = ""
            Dim ChStr2 As String = ""
            Dim ChChk As Boolean = True

            Dim frm As New frmItemAddBatchInput
            frm.Owner = Me
            If frm.gHelp(pLen, p2) Then
                ' Grows a suffix of p2 from the right until Fun_App.IsNumeric_X rejects it. That
                ' splits p2 into a prefix ending in the rejected character and a numeric tail. For
                ' example, "AB007" gives ChStr1 "AB" and ChStr2 "007". If every suffix passes,
                ' ChChk stays True and all of p2 is treated as one number.
                For jj As Integer = 1 To p2.Length
                    If Fun_App.IsNumeric_X(p2.Substring(p2.Length - jj)) = False Then
                        ChStr1 = p2.Substring(0, p2.Length - jj + 1)
                        ChStr2 = p2.Substring(p2.Length - jj + 1)
                        ChChk = False
                        Exit For
                    End If
                Next
                If DataGridView4.Rows.Count > 0 Then
                    ' The first checked row gets p2 itself. Each later checked row gets the base
                    ' number plus kk + 1, so the codes run in sequence and unchecked rows are
                    ' skipped without using up a number.
                    Dim Chrr1 As String = Fun_Days.AddZero(p2, pLen)
                    Dim kk As Long = 0
                    For ii As Integer = 0 To DataGridView4.Rows.Count - 1
                        If DataGridView4.Rows(ii).Cells(0).Value = 1 Then
                            DataGridView4.Rows(ii).Cells("C30").Value = Chrr1
                            If ChChk Then
                                Chrr1 = Fun_Days.AddZero((System.Convert.ToInt64(p2) + kk + 1).ToString, pLen)
                            Else
                                ' The tail is padded back to its original width, so "AB007" is
                                ' followed by "AB008" and not "AB8". If p2 ends in a non-numeric
                                ' character, ChStr2 is empty and ToInt64 throws. The empty Catch
                                ' then ends the loop after the first checked row has been filled.
                                Chrr1 = Fun_Days.AddZero(ChStr1 & (System.Convert.ToInt64(ChStr2) + kk + 1).ToString.PadLeft(ChStr2.Length, "0"), pLen)
                            End If
                            ' This is set only when at least one checked row received a value.
                            BTxtC04L = True
                            kk = kk + 1
                        End If
                    Next
                End If
            End If

            ' The dialog is closed only when no exception was raised above.
            frm.Close()
            frm = Nothing
        Catch ex As Exception
        End Try
    End Sub


    Private Sub PictureBox1_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs)
        Dim FNm As String = ""
        ' The image is written as soon as txtPhoto is filled, because picup_sql reads its path
        ' from txtPhoto.
        Call Fun_App3.drop_Pic(e, PictureBox1, FNm)
        txtPhoto.Text = FNm

        Call picup_sql()

        If PuC41 = "Y" Then
            '交易記錄
            Dim pLogSno As String = "H"
            Dim pSaleno As String = ""
            Dim pAmt1 As Double = 0
            Dim pAmt2 As Double = 0
            Dim pDetailMsg1 As String = Fun_frmAuto.fw("E|修改") & txtA01.Text.Trim & Fun_frmAuto.fw("的圖片")
            Dim pDetailMsg2 As String = ""
            Dim pDetailMsg3 As String = ""
            Dim pDtlSno_fun As String = ""
            ' This local mydt shadows the form's table, so Fun_App.funLog receives Nothing here.
            Dim mydt As DataTable = Nothing
            Call Fun_App.funLog(pLogSno, pSaleno, pAmt1, pAmt2, pDetailMsg1, pDetailMsg2, pDetailMsg3, pDtlSno_fun, "", mydt, "")
        End If
    End Sub

    Private Sub picup_sql()

        ' A zero count means single-item mode, with the item code taken from txtA01. Otherwise
        ' each row whose column 0 is 1 is processed, with the item code taken from column 1.
        If count_fun() = 0 Then
            '單一商品上傳
            Dim OutPh As String = Fun_Days.Apppath & "\Image\Item" & txtA01.Text.Trim

            If txtPhoto.Text.Trim <> "" Then
                Dim Pho As String = txtPhoto.Text.Trim
                If My.Computer.FileSystem.FileExists(Pho) Then
                    ' Work is done only when fun_ImgCh returns False. fun_ImageZip writes to a
                    ' "Temp" file beside the target, and nothing changes if it fails.
                    If Not fun_ImgCh(Pho, OutPh) Then
                        If MBastIn.fun_ImageZip(Pho, OutPh & "Temp", True) Then
                            If PubDBType = "MSSQL" Then
                                ' When PubDBType is "MSSQL", the upload is given both the temp
                                ' path and the final path. It runs before the copy and delete, so
                                ' the temp file still exists at that point.
                                MBastIn.fun_fileUp(
                                "A",
                                "Item" & txtA01.Text.Trim,
                                OutPh & "Temp",
                                OutPh
                                )
                            End If

                            ' The temp file overwrites the target and is then removed, so only
                            ' Item<code> remains in the Image folder.
                            My.Computer.FileSystem.CopyFile(OutPh & "Temp", OutPh, True)
                            My.Computer.FileSystem.DeleteFile(OutPh & "Temp")
                        End If
                    End If
                End If
            Else

                ' An empty txtPhoto means the picture was cleared, so any stored image for the
                ' item is deleted.
                If My.Computer.FileSystem.FileExists(OutPh) Then
                    My.Computer.FileSystem.DeleteFile(OutPh)
                End If
            End If
        Else
            '一次多筆
            For zz As Integer = 0 To DataGridView4.RowCount - 1
                If DataGridView4.Rows(zz).Cells(0).Value = 1 Then
                    Dim OutPh As Object
                    OutPh = Fun_Days.Apppath & "\Image\Item" & DataGridView4.Rows(zz).Cells(1).Value.Trim
                    If txtPhoto.Text.Trim <> "" Then
                        Dim Pho As String = txtPhoto.Text.Trim
                        If My.Computer.FileSystem.FileExists(Pho) Then
                            If Not fun_ImgCh(Pho, OutPh) Then
                                If MBastIn.fun_ImageZip(Pho, OutPh & "Temp", True) Then
                                    If PubDBType = "MSSQL" Then
                                        MBastIn.fun_fileUp(
                                            "A",
                                            "Item" & DataGridView4.Rows(zz).Cells(1).Value.Trim,
                                            OutPh & "Temp",
                                            OutPh
                                            )
                                    End If

                                    My.Computer.FileSystem.CopyFile(OutPh & "Temp", OutPh, True)
                                    My.Computer.FileSystem.DeleteFile(OutPh & "Temp")
                                End If
                            End If
                        End If
                    Else

                        If My.Computer.FileSystem.FileExists(OutPh) Then
                            My.Computer.FileSystem.DeleteFile(OutPh)
                        End If
                    End If
                End If

            Next

        End If
    End Sub

    Private Sub frmItemAddBatch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Try
            If e.KeyCode = Keys.F8 Then
                Fun_App.Power_show(Me, False, "")
            End If

        Catch ex As Exception
            Fun_Days.ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' Explains the strip feature shown below: type the text to remove in the box on the right,
        ' then press the remove button.
        MsgBox_fw("商品名稱過長的時候" & strNewLine2 _
                        & "此功能可去除商品名稱中多餘的字" & strNewLine2 _
                        & "請在右側文字方塊輸入要去除的字" & strNewLine2 _
                        & "按【去除】按鈕", MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If mydt.Rows.Count <= 0 Then Exit Sub
        If TxtC01ref.Text = "" Then
            Exit Sub
        End If
        Dim Tmp1 As String = TxtC01ref.Text.Trim
        Dim Tmp2 As String = ""
        Try
            ' The progress panel is set up only when it is hidden. Its Maximum is the row count
            ' plus one, so the one-per-row increments never pass it.
            If Panel2.Visible = False Then
                Panel2.Visible = True
                Label14.Text = mydt.Rows.Count
                ProgressBar1.Maximum = mydt.Rows.Count + 1
                ProgressBar1.Minimum = 0
                ProgressBar1.Value = 0
                Application.DoEvents()
            End If

            For ii As Integer = 0 To mydt.Rows.Count - 1

                ' Only checked rows with a non-blank C01 are changed. Replace removes every
                ' occurrence, so with "-XL" typed, "ABC-XL" becomes "ABC".
                If Trim(mydt.Rows(ii).Item("C01")) <> "" And mydt.Rows(ii).Item(0) = 1 Then
                    Tmp2 = Trim(mydt.Rows(ii).Item("C01"))

                    mydt.Rows(ii).Item("C01") = Tmp2.Replace(Tmp1, "")
                End If

                ProgressBar1.Value += 1
                ' Calling DoEvents on every second row keeps the UI responsive without calling it
                ' for each row.
                If ProgressBar1.Value Mod 2 = 0 Then
                    Application.DoEvents()
                End If
            Next
            DataGridView4.EndEdit()

            ' This throws if the grid has no current row. The Finally block still hides the panel.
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

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If Not panOut1.Visible Then
            panOut1.Visible = True
            ' Places the panel so its right edge lines up with Label2's right edge.
            panOut1.Left = Label2.Right - panOut1.Width
        Else
            panOut1.Visible = False
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        panOut1.Visible = False
        TxtC01ref.Text = ""
    End Sub

    Private Sub DataGridView4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView4.KeyDown
        ' key_shift stays True from the first key pressed with Shift held until a key is released
        ' without Shift.
        If e.Shift Then
            key_shift = True
        End If
    End Sub

    Private Sub DataGridView4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView4.KeyUp
        If Not e.Shift Then
            key_shift = False
        End If
    End Sub

End Class
