' Lists pending mail-log rows from TBBEMAILX, loads recipient rows into Cdt from SQL typed by the
' user or from a customer query dialog, and edits the sender list kept in mail_list and saved to
' TBBEMAILSET. Button9 starts a background mail worker and enables Timer2. While loop1 is set,
' each tick that finds the worker idle deletes the pending rows, reloads recipients through
' Button8_Click and starts the worker again through Button9_Click, so sending repeats in cycles.
' Cmaillog and mail_list are changed under SyncLock here. A tray icon hides and restores the form,
' and a panel edits a 70-character SMS text that is saved when the panel is hidden.
Partial Public Class frmSMailSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds Cmaillog under its lock: clears it, then fills it with the distinct C02, C03 and
    ''' C04 values of rows whose C01 is 'A' and whose C12 is empty. mycnStr_X is only assigned when
    ''' TextBox1 has text, so with a blank box whatever that field already holds is appended to the
    ''' query.
    ''' </summary>
    Private Sub SHOW_EMAILLOG()
        SyncLock Cmaillog
            Cmaillog.Rows.Clear()

            ' The first Ft_Like piece opens with "And(", the next two join with "or", and a
            ' closing parenthesis is added, so the three column matches form one grouped
            ' alternative ANDed onto the base condition.
            If TextBox1.Text.Trim <> "" Then
                mycnStr_X = Ft_Like("And(", "C02", TextBox1.Text)
                mycnStr_X &= Ft_Like("or", "C03", TextBox1.Text)
                mycnStr_X &= Ft_Like("or", "C04", TextBox1.Text) & ")"
            End If
            STRSQL_X = "select distinct C02,C03,C04 from TBBEMAILX  where C01='A' and C12=''" & mycnStr_X
            AdoConn1.objCmd.CommandText = STRSQL_X

            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(Cmaillog)

            ' With no rows the grid keeps its previous data source and only the count label is
            ' hidden.
            If Cmaillog.Rows.Count > 0 Then
                DataGridView2.DataSource = Cmaillog
                DataGridView2.Refresh()
                Call fix_datagrid(DataGridView2)

                Label4.Text = fw("共") & Cmaillog.Rows.Count & fw("筆資料")
                Label4.Visible = True
            Else
                Label4.Visible = False
            End If


        End SyncLock
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim msg1 = ""
        ' The label is updated only when GETTOTIME returns True; it shows slp_flag minutes and the
        ' remaining-time text left in msg1.
        If GETTOTIME(strBackTime, slp_flag, msg1) Then
            LabelLAG.Text = "將於" & slp_flag.ToString & "分鐘後開始寄送下一批。尚餘 " & msg1
            LabelLAG.Refresh()
            LabelLAG.Visible = True
        End If

        ' A minus sign anywhere in the label text is the stop condition: the timer is switched off
        ' and the label cleared.
        If InStr(LabelLAG.Text, "-") <> 0 Then
            Timer1.Enabled = False
            LabelLAG.Text = ""
        End If
    End Sub

    Private Sub DataGridView1_Click(sender As System.Object, e As System.EventArgs) Handles DataGridView1.Click
        Try
            ' A count above 1 is required before the current row is recoloured; any exception,
            ' such as a missing current row, is swallowed.
            If DataGridView1.RowCount > 1 Then
                DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.SelectionBackColor = bgColor
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView2_Click(sender As System.Object, e As System.EventArgs) Handles DataGridView2.Click
        Try
            If DataGridView2.RowCount > 1 Then
                DataGridView2.Rows(DataGridView2.CurrentRow.Index).DefaultCellStyle.SelectionBackColor = bgColor
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Hides the form and shows the tray icon; double-clicking the icon reverses this.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        NotifyIcon1.Visible = True
        Me.Visible = False
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        NotifyIcon1.Visible = False
        Me.Show()
    End Sub

    Private Sub frmSMailSales_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub

    Private Sub DataGridView2_DataError(sender As System.Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError
    End Sub
    Private Sub DataGridView1_DataError(sender As System.Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
    End Sub
    ''' <summary>
    ''' Cdt is emptied before the modal dialog opens and is checked only after the dialog closes, so
    ''' only rows present at that point are bound.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Cdt.Rows.Clear()
        Dim fm As New frmCusomerQuest2
        fm.Owner = Me
        fm.ShowDialog()

        If Cdt.Rows.Count > 0 Then
            DataGridView1.DataSource = Cdt
            DataGridView1.Refresh()

        End If

    End Sub


    ''' <summary>
    ''' Fires on any rebinding of DataGridView1 and always reports Cdt's row count, whatever source
    ''' was bound.
    ''' </summary>
    Private Sub DataGridView1_DataSourceChanged(sender As Object, e As EventArgs) Handles DataGridView1.DataSourceChanged
        Labelmail_msg.Text = fw("共") & Cdt.Rows.Count & fw("筆資料")
        Labelmail_msg.Visible = True
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        panKey.Visible = True
        panKey.Location = txtT1.Location

    End Sub

    Private Sub btnClosePan_Click(sender As System.Object, e As System.EventArgs) Handles btnClosePan.Click
        panKey.Visible = False
    End Sub
    ''' <summary>
    ''' Runs the text of txtTit as a query on AdoSER into Cdt. Clearing Cdt first matters because
    ''' Fill appends rows to an existing table. Timer2 also calls this at the start of each sending
    ''' cycle, and any failure shows only a generic error message.
    ''' </summary>
    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        If txtTit.Text.Trim = "" Then
            MsgBox_fw("請輸入SQL語法", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        Cdt.Rows.Clear()
        Dim STRSQL1X As String = ""
        STRSQL1X = txtTit.Text.Trim

        Try
            AdoSER.objCmd.CommandText = STRSQL1X
            AdoSER.objAdapt.SelectCommand = AdoSER.objCmd
            AdoSER.objAdapt.Fill(Cdt)
            If Cdt.Rows.Count > 0 Then
                DataGridView1.DataSource = Cdt
                DataGridView1.Refresh()
                Call fix_datagrid(DataGridView1)
                Labelmail_msg.Text = fw("共") & Cdt.Rows.Count & fw("筆資料")
                Labelmail_msg.Visible = True
            Else
                Labelmail_msg.Text = ""
                Labelmail_msg.Visible = False
            End If

        Catch ex As Exception
            MsgBox_fw("執行錯誤", MsgBoxStyle.OkOnly, "")
        End Try

    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Clears the photo path and picture, then deletes the image file
        ' Apppath\Image\PuIMGLOG_004 if it exists.
        prtxtPhoto1 = "" : PictureBox1.Image = Nothing
        If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_004) Then

            My.Computer.FileSystem.DeleteFile(Apppath & "\Image\" & PuIMGLOG_004)
        End If
    End Sub

    Private Sub PB1_Click(sender As System.Object, e As System.EventArgs) Handles PB1.Click

    End Sub

    ''' <summary>
    ''' Requires at least one sender row in mail_list. It copies the combo values and text boxes
    ''' into the _x fields, where &amp; "" turns a Nothing SelectedValue into an empty string. It
    ''' then swaps the buttons so that only Button7 (cancel) is shown.
    ''' </summary>
    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        If mail_list.Rows.Count = 0 Then
            MsgBox_fw("請先設定寄件者。", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        TextBox1.Text = ""

        ComboT1_x = ComboT1.SelectedValue & ""
        comboT2_x = comboT2.SelectedValue & ""
        txtT1_x = txtT1.Text
        txtT2_x = txtT2.Text
        txtT3_x = txtT3.Text


        Button7.Visible = True
        Button5.Visible = False
        Button9.Visible = False


        ' RunWorkerAsync throws if the worker is already busy, so the IsBusy check guards the
        ' start, and Timer2 and loop1 are armed with it.
        If BackgroundWorkerMail_bitch.IsBusy <> True Then
            Timer2.Enabled = True
            loop1 = True
            BackgroundWorkerMail_bitch.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Acts only when looping is on and the previous run has finished. It counts the cycle in the
    ''' button caption, deletes the pending TBBEMAILX rows (C01='A', empty C12), reloads recipients,
    ''' and restarts sending through Button9_Click.
    ''' </summary>
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        If loop1 AndAlso BackgroundWorkerMail_bitch.IsBusy = False Then
            loopcount += 1
            Button9.Text = fw("循還-") & loopcount.ToString
            Button9.Refresh()


            Dim STRSQL1 As String = ""
            STRSQL1 = "delete From TBBEMAILX  where C01='A' and C12=''"
            Exec_Sql(AdoConn1, STRSQL1, 0, True, "")
            Button8_Click(Button8, EventArgs.Empty)
            Button9_Click(Button9, EventArgs.Empty)
        End If
    End Sub


    Private Sub LinkLabel4_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        GetWeb(pubhttpMain & "teach/mailteach.htm", False)
    End Sub

    Private Sub LinkLabel5_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        GetWeb("https://www.google.com/settings/", False)
    End Sub

    ''' <summary>
    ''' Tab index 3 shows every Cmaillog row. Any other tab binds the default view filtered to rows
    ''' whose C02 is empty, and that filter stays on Cmaillog.DefaultView until tab 3 is selected
    ''' again.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 3 Then
            Cmaillog.DefaultView.RowFilter = ""
            DataGridView2.DataSource = Cmaillog
            DataGridView2.Refresh()

        Else
            Cmaillog.DefaultView.RowFilter = "C02=''"
            DataGridView2.DataSource = Cmaillog.DefaultView
            DataGridView2.Refresh()
        End If

    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        txtC223.Text = ""
    End Sub

    ''' <summary>
    ''' Only hides the panel; the save happens in panKey_VisibleChanged.
    ''' </summary>
    Private Sub btnInput_Click(sender As System.Object, e As System.EventArgs)
        panKey.Visible = False
    End Sub

    Private Sub panKey_VisibleChanged(sender As System.Object, e As System.EventArgs) Handles panKey.VisibleChanged
        If panKey.Visible = False Then
            ' Saves only a non-blank text that differs from PuC223, then stores it in PuC223 so
            ' that hiding the panel again does not write the same text twice.
            If Not txtC223.Text.Trim = "" AndAlso PuC223 <> txtC223.Text Then

                UpTBA001WH("C223", txtC223.Text & "", False, "", False)
                PuC223 = txtC223.Text
            End If

        End If
    End Sub

    Private Sub panKey_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles panKey.Paint

    End Sub

    Private Sub txtC223_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtC223.TextChanged
        COUNT_TEXT()

        ' Length is checked on the untrimmed text. Setting Text here raises TextChanged again, and
        ' that nested call sees exactly 70 characters and passes. Example: pasting 72 characters
        ' shows the message once, cuts the text to 70 and leaves 0 remaining.
        If txtC223.Text.Length > 70 Then
            MsgBox_fw("簡訊字數不得超過70個字", MsgBoxStyle.OkOnly, "")
            txtC223.Text = Microsoft.VisualBasic.Left(txtC223.Text, 70)
        End If
        COUNT_TEXT()
    End Sub

    ''' <summary>
    ''' Remaining count uses the trimmed length, so leading and trailing spaces are not counted.
    ''' Example: 65 characters of text shows 5 remaining.
    ''' </summary>
    Private Sub COUNT_TEXT()
        Label12.Text = fw("可輸入70字，") & strNewLine & _
                        fw("剩餘") & (70 - txtC223.Text.Trim.Length).ToString & fw("個字")
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        If BackgroundWorkerMail_bitch.IsBusy Then
            If MsgBox_fw("是否確定要中止?" & vbLf & vbCr & "如果確定要中止,按確認後請稍等片刻" & vbLf & vbCr & "程式將執行中止整理作業。", MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
                ' CancelAsync only sets a cancellation request, so sending stops only when the
                ' worker checks CancellationPending.
                BackgroundWorkerMail_bitch.CancelAsync()
                MessageBox.Show("中止寄送email..")
            End If
        End If


    End Sub

    Private Sub DataGridView3_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick
        ' A click in column 0 removes the matching mail_list row under its lock; an out-of-range
        ' index, such as the new-row line, throws and is ignored.
        If e.ColumnIndex = 0 AndAlso _
            DataGridView3.RowCount > 0 AndAlso _
            DataGridView3.CurrentCell.RowIndex >= 0 Then
            Try
                SyncLock mail_list
                    mail_list.Rows.RemoveAt(e.RowIndex)
                    DataGridView3.Refresh()

                End SyncLock

            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Replaces every TBBEMAILSET row with the rows of mail_list inside one transaction, so a
    ''' failure rolls back to the previous set.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        TL1.Visible = True
        TL1.Refresh()

        Dim STRSQL1 As String = ""

        ' Selecting a cell in the last row and calling EndEdit commits any pending grid edit into
        ' mail_list before its rows are read.
        DataGridView3.Columns(0).Visible = True
        DataGridView3.Item(0, DataGridView3.RowCount - 1).Selected = True
        DataGridView3.EndEdit()

        Try
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()

            STRSQL1 = " Delete From TBBEMAILSET "
            AdoConn1.objCmd.CommandText = STRSQL1
            AdoConn1.objCmd.ExecuteNonQuery()

            For rowid = 0 To mail_list.Rows.Count - 1

                ' Rows with a blank A01 are skipped. A01 is written to both A01 and C01, and C02
                ' is the value load_userdim reads as the password. C07 and C08 are written as 0
                ' and C03 as empty, so saving resets the usage counts.
                If mail_list.Rows(rowid).Item("A01").ToString.Trim <> "" Then
                    STRSQL1 = " Insert into TBBEMAILSET (A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13) Values("
                    STRSQL1 &= SqlInsert(mail_list.Rows(rowid).Item("A01").ToString.Trim, False) & ","
                    STRSQL1 &= SqlInsert(mail_list.Rows(rowid).Item("A01").ToString.Trim, False) & ","
                    STRSQL1 &= SqlInsert(mail_list.Rows(rowid).Item("C02").ToString.Trim, False) & ","
                    STRSQL1 &= SqlInsert("", False) & ","
                    STRSQL1 &= SqlInsert("", False) & ","
                    STRSQL1 &= SqlInsert("", False) & ","
                    STRSQL1 &= SqlInsert("", False) & ","

                    STRSQL1 &= SqlInsert(0, True) & ","

                    STRSQL1 &= SqlInsert(0, True) & ","
                    STRSQL1 &= SqlInsert("", False) & ","
                    STRSQL1 &= SqlInsert("", False) & ","
                    STRSQL1 &= SqlInsert("", False) & ","
                    STRSQL1 &= SqlInsert(0, True) & ","
                    STRSQL1 &= SqlInsert(0, True) & ")"


                    AdoConn1.objCmd.CommandText = STRSQL1
                    AdoConn1.objCmd.ExecuteNonQuery()

                End If

                TL1.Text = fw("處理中...") & (rowid + 1).ToString
                TL1.Refresh()


            Next

            AdoConn1.objCmd.Transaction.Commit()


            If mail_list.Rows.Count > 0 Then

                DataGridView3.DataSource = mail_list
                DataGridView3.Refresh()
                Call fix_datagrid(DataGridView3)


            End If

            ' The sender combo is refilled from mail_list only after the commit, using A01 as both
            ' text and value.
            ComboListsNotDB_From_DataTable(ComboBoxEmail_list, mail_list, "A01", "A01")

        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            Err.Description = Err.Description

            ShowMsg(Me, ex, Err, "", False)
        Finally
            TL1.Visible = False
            TL1.Refresh()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the A01 and C02 of the sender with the lowest C07, or empty strings when there are
    ''' no senders. It sorts a copy, so mail_list keeps its order. Example: C07 values of 3, 1 and 2
    ''' select the row holding 1.
    ''' </summary>
    Private Sub load_userdim(ByRef acc1 As String, ByRef pw1 As String)

        Dim aaa As New DataTable
        aaa = mail_list.Copy
        If aaa.Rows.Count = 0 Then
            acc1 = ""
            pw1 = ""
            Exit Sub
        End If
        aaa.DefaultView.Sort = "C07"
        acc1 = aaa.DefaultView.ToTable.Rows(0)("A01").ToString
        pw1 = aaa.DefaultView.ToTable.Rows(0)("C02").ToString

    End Sub

    ''' <summary>
    ''' For every row whose trimmed A01 equals acc1, adds 1 to C07 and stamps C03 with ctime5().
    ''' Paired with load_userdim, which picks the lowest C07, this moves the next pick to another
    ''' sender once this sender's count passes theirs.
    ''' </summary>
    Private Sub update_userdim(acc1 As String)

        SyncLock mail_list

            For i = 0 To mail_list.Rows.Count - 1

                If mail_list.Rows(i)("A01").ToString.Trim = acc1 Then
                    With mail_list.Rows(i)
                        .Item("C07") += 1
                        mail_list.Rows(i)("C03") = ctime5()
                    End With
                End If

            Next


        End SyncLock

    End Sub

    Private Sub DataGridView2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

        ' Deletes from TBBEMAILX every C01='A' row with the clicked C02, doubling quotes in the
        ' value, and then removes that row from Cmaillog. e.RowIndex is used directly as an index
        ' into Cmaillog.Rows, and any exception is ignored.
        If e.ColumnIndex = 0 AndAlso _
            DataGridView2.RowCount > 0 AndAlso _
            DataGridView2.CurrentCell.RowIndex >= 0 Then
            Try

                Dim STRSQL1 As String = ""
                STRSQL1 = " Delete From TBBEMAILX Where C01='A' and C02='" & Replace(Cmaillog.Rows(e.RowIndex)("C02").ToString.Trim, "'", "''") & "'"

                AdoConn1.objCmd.CommandText = STRSQL1
                AdoConn1.objCmd.ExecuteNonQuery()

                SyncLock Cmaillog


                    Cmaillog.Rows.RemoveAt(e.RowIndex)
                    DataGridView2.Refresh()
                End SyncLock

                If Cmaillog.Rows.Count > 0 Then

                    Label4.Text = fw("共") & Cmaillog.Rows.Count & fw("筆資料")
                    Label4.Visible = True
                Else

                    Label4.Visible = False
                End If
            Catch ex As Exception

            End Try

        End If
    End Sub


End Class
