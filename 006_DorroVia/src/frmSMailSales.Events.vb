' Runs the bulk send of the sales card. Button3 checks that senders, recipients and a subject
' exist, saves the card, copies the control values into the _x fields and starts
' BackgroundWorkerMail_bitch. The worker walks Cdt row by row and reports through numbered
' ProgressChanged codes, so labels and the mail log are updated on the UI thread.
' RunWorkerCompleted restores the buttons and shows the totals. The other handlers edit the
' recipient list, the sent-mail log in TBBEMAILX, the card pictures and the settings C211, C215
' and C222.
Partial Public Class frmSMailSales

    ''' <summary>
    ''' Sends the mail to every recipient of Cdt (A01, Uname, UMail, UTel) from the least used
    ''' sender of mail_list, pausing slp_flag minutes (ComboT1, RE_sleeptime) after each batch of 20
    ''' to 30 mails; with 僅發送簡訊 (ckAuto1) only the text message goes out. Stops on Button7.
    ''' </summary>
    Private Sub BackgroundWorkerMail_bitch_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerMail_bitch.DoWork
        Dim bw As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        ' ComboT1_x is the copy of ComboT1's value that Button3 took; a slp_flag of 0 turns the
        ' pauses off (see the test below).
        slp_flag = RE_sleeptime(ComboT1_x)
        ' Each batch gets a size drawn by rnd_x(20, 30), drawn again after every pause.
        Dim batch As Integer = 0, batchMax As Integer = rnd_x(20, 30)
        For i As Integer = 0 To Cdt.Rows.Count - 1
            ' Cancellation through Button7 is checked before each recipient; a send in progress is
            ' never cut short.
            If bw.CancellationPending Then e.Cancel = True : Exit For
            Dim r As DataRow = Cdt.Rows(i)
            ' Appending "" turns a DBNull field into an empty string before Trim.
            Dim mail As String = Trim(r("UMail") & ""), tel As String = Trim(r("UTel") & "")
            Dim msg As String = ""
            Dim ok As Boolean
            If ckAuto1.Checked Then
                ' Dashes and spaces go, so "0912-345 678" becomes "0912345678" and passes the 09
                ' test; a number without 09 at the start or an empty text is not sent.
                tel = tel.Replace("-", "").Replace(" ", "")
                ok = tel.StartsWith("09") AndAlso txtC223.Text.Trim <> ""
                ' Progress 4 refreshes the remaining message count shown on lkbuy.
                If ok Then subSend(tel, txtC223.Text, msg) : bw.ReportProgress(4)
            ElseIf CheckEmailTXT(mail) Then
                ' load_userdim fills txtEmail_x and txtUPW_x with the sender for this mail;
                ' progress 6 then shows that address.
                load_userdim(txtEmail_x, txtUPW_x)
                bw.ReportProgress(6)
                ok = funStarSMail(mail, tel, Trim(r("Uname") & ""), Trim(r("A01") & ""), "", msg)
                ' update_userdim is called only after a successful send, with the sender that made
                ' it.
                If ok Then update_userdim(txtEmail_x)
            End If
            If ok Then intOk += 1 Else intNo += 1
            ' Progress 1 refreshes the success and failure counts after every recipient.
            bw.ReportProgress(1)
            batch += 1
            ' No pause follows the last recipient. Example: with 45 rows and batchMax 25 the run
            ' pauses once after row 25; the next batch of at least 20 reaches the end of the list.
            If slp_flag > 0 AndAlso batch >= batchMax AndAlso i < Cdt.Rows.Count - 1 Then
                batch = 0 : batchMax = rnd_x(20, 30)
                ' Emptied so GETTOTIME sets a fresh resume time slp_flag minutes from now.
                strBackTime = ""
                GETTOTIME(strBackTime, slp_flag, msg)
                ' Progress 2 starts Timer1 on the UI thread for the wait.
                bw.ReportProgress(2)
                ' Polls once a second until the resume time passes; GETTOTIME then clears
                ' strBackTime and returns False.
                Do While GETTOTIME(strBackTime, slp_flag, msg)
                    ' Exit For leaves the outer For from inside the Do loop, so a cancel ends the
                    ' whole run within about a second.
                    If bw.CancellationPending Then e.Cancel = True : Exit For
                    System.Threading.Thread.Sleep(1000)
                Loop
            End If
        Next
    End Sub

    ''' <summary>0 a mail went out (kept in TBBEMAILX as kind A), 1 the counts, 2 a pause begins, 4 a text went out, 6 the sender in use.</summary>
    Private Sub BackgroundWorkerMail_bitch_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorkerMail_bitch.ProgressChanged
        Select Case e.ProgressPercentage
            Case 0
                ' The y_ fields must already hold the sent mail when progress 0 is reported; the
                ' log row is then written on the UI thread.
                subAddSandMailR("A", y_Sendemail, y_strTit, y_strBody, y_CNo, y_Sno, y_strfrm)
            Case 1
                LabelsendCount.Text = fw("成功 ") & intOk & fw(" 筆，失敗 ") & intNo & fw(" 筆")
                LabelsendCount.Visible = True
            Case 2
                Timer1.Enabled = True
            Case 4
                lkbuy.Text = get_sm_count().ToString
            Case 6
                Labelnowemail.Text = txtEmail_x
        End Select
    End Sub

    Private Sub BackgroundWorkerMail_bitch_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerMail_bitch.RunWorkerCompleted
        ' Stops the pause countdown and hides its label, however the run ended.
        Timer1.Enabled = False : LabelLAG.Visible = False
        Button7.Visible = False
        Button3.Visible = True : Button5.Visible = True
        ' Button9 comes back only for Pub_comppu_user.
        Button9.Visible = Pub_comppu_user
        ' A cancelled run forces loop1 to False, so the totals box below shows for it.
        If e.Cancelled Then loop1 = False
        ' The log is reloaded so the mails just sent appear.
        SHOW_EMAILLOG()
        If Not loop1 Then MsgBox_fw(fw("寄送完成，成功 ") & intOk & fw(" 筆，失敗 ") & intNo & fw(" 筆"), MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>開始寄送: the card's subject and text as they stand, sent in the background.</summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The checks run in this order: a sender, then recipients, then a subject, which a
        ' text-only run (ckAuto1) does not need.
        If mail_list.Rows.Count = 0 Then MsgBox_fw("請先設定寄件者。", MsgBoxStyle.OkOnly, "") : Exit Sub
        If Cdt.Rows.Count = 0 Then MsgBox_fw("請先代入顧客。", MsgBoxStyle.OkOnly, "") : Exit Sub
        If Not ckAuto1.Checked AndAlso txtT1.Text.Trim = "" Then MsgBox_fw("請輸入主旨。", MsgBoxStyle.OkOnly, "") : Exit Sub
        ' Stops a second start while a run is going.
        If BackgroundWorkerMail_bitch.IsBusy Then Exit Sub
        ' The card is saved before its values are copied for the worker.
        subSaveCard()
        ' The worker reads these _x copies, not the controls; appending "" turns a Nothing
        ' SelectedValue into "".
        ComboT1_x = ComboT1.SelectedValue & "" : comboT2_x = comboT2.SelectedValue & ""
        txtT1_x = txtT1.Text : txtT2_x = txtT2.Text : txtT3_x = txtT3.Text
        ' The counters restart for each run, and a loop1 of False lets RunWorkerCompleted show the
        ' totals.
        intOk = 0 : intNo = 0 : loop1 = False
        Button7.Visible = True
        Button3.Visible = False : Button5.Visible = False : Button9.Visible = False
        ' Both flags must be set before RunWorkerAsync, or ReportProgress and cancelling would
        ' throw InvalidOperationException.
        BackgroundWorkerMail_bitch.WorkerReportsProgress = True
        BackgroundWorkerMail_bitch.WorkerSupportsCancellation = True
        BackgroundWorkerMail_bitch.RunWorkerAsync()
    End Sub

    ''' <summary>查詢: the sent-mail log, filtered by the keyword.</summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        mycnStr_X = ""
        SHOW_EMAILLOG()
    End Sub

    ''' <summary>刪除下方資料: deletes the log rows the grid shows.</summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' With nothing shown, nothing is deleted.
        If Cmaillog.Rows.Count = 0 Then Exit Sub
        If MsgBox_fw("是否確定刪除下方 " & Cmaillog.Rows.Count & " 筆資料?", MsgBoxStyle.YesNo, "") <> MsgBoxResult.Yes Then Exit Sub
        For Each r As DataRow In Cmaillog.Rows
            ' Deletes by C02 among kind A rows with an empty C12, so any other such stored row
            ' with the same C02 goes too, even when the grid does not show it.
            SqlExecP(AdoConn1, "Delete From TBBEMAILX Where C01='A' and C12='' and C02=?", Trim(r("C02") & ""))
        Next
        SHOW_EMAILLOG()
    End Sub

    ''' <summary>刪 (column DL) takes the recipient off the list.</summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Acts only on the first column (DL) of a real data row; the header row has index -1.
        If e.ColumnIndex <> 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= Cdt.Rows.Count Then Exit Sub
        ' The worker walks Cdt by index, so no row is removed during a run.
        If BackgroundWorkerMail_bitch.IsBusy Then Exit Sub
        ' RemoveAt drops the row from the table outright, so Cdt.Rows.Count excludes it at once.
        Cdt.Rows.RemoveAt(e.RowIndex)
        Labelmail_msg.Text = fw("共") & Cdt.Rows.Count & fw("筆資料")
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frmHelp.gHelp("14-06", "", "")
    End Sub

    ''' <summary>圖片一: the card goes out with the first picture.</summary>
    Private Sub PB1_DoubleClick(sender As Object, e As EventArgs) Handles PB1.DoubleClick
        ' subSaveCard stores RB4 as 4 and any other choice as 1.
        RB1.Checked = True
    End Sub

    ''' <summary>自訂圖片: the chosen picture is kept as Image\PB4, the file funSMail attaches.</summary>
    Private Sub PB4_Click(sender As Object, e As EventArgs) Handles PB4.Click
        Using dlg As New OpenFileDialog
            dlg.Filter = "Image Files(*.bmp *.gif *.jpg *.png)|*.bmp;*.gif;*.jpg;*.png"
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' Loaded from the bytes so the picked file stays unlocked.
            PB4.Image = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(dlg.FileName)))
            ' Overwrites the kept copy; the card string that subSaveCard saves carries PB4.Name.
            My.Computer.FileSystem.CopyFile(dlg.FileName, Apppath & "\Image\" & PB4.Name, True)
            RB4.Checked = True
        End Using
    End Sub

    ''' <summary>Double-click drops the custom picture; the card falls back to picture one.</summary>
    Private Sub PB4_DoubleClick(sender As Object, e As EventArgs) Handles PB4.DoubleClick
        PB4.Image = Nothing
        ' The existence check keeps DeleteFile from failing when no custom picture was ever kept.
        If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PB4.Name) Then My.Computer.FileSystem.DeleteFile(Apppath & "\Image\" & PB4.Name)
        RB1.Checked = True
    End Sub

    ''' <summary>Picks the LOGO; subSaveLogo stores it with the settings.</summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Using dlg As New OpenFileDialog
            dlg.Filter = "Image Files(*.bmp *.gif *.jpg *.png)|*.bmp;*.gif;*.jpg;*.png"
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            PictureBox1.Image = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(dlg.FileName)))
            ' Only the path is kept here, for subSaveLogo.
            prtxtPhoto1 = dlg.FileName
        End Using
    End Sub

    ''' <summary>確認設定: the card, the LOGO and the next-time text.</summary>
    Private Sub btnSet_Click(sender As Object, e As EventArgs) Handles btnSet.Click
        ' The steps run in this order: the card (C222), the LOGO, then the C215 text through a
        ' direct call to its MouseLeave handler. The success message shows even when nothing
        ' changed.
        subSaveCard()
        subSaveLogo()
        txtC215_MouseLeave(txtC215, EventArgs.Empty)
        MsgBox_fw(fw("設定成功"), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub ckMsg_CheckedChanged(sender As Object, e As EventArgs) Handles ckMsg.CheckedChanged
        SHOW_CELL(ckMsg.Checked)
    End Sub

    Private Sub lkbuy_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lkbuy.LinkClicked
        ' As in frmSMailMsg, only one GardeBex runs at a time, and an account must be logged in
        ' first.
        If Process.GetProcessesByName("GardeBex").Length >= 1 Then MsgBox_fw(fw("已啟動。"), MsgBoxStyle.OkOnly, "") : Exit Sub
        If PubMSCompUser.Trim = "" Then
            MsgBox_fw(fw("尚無帳號，請登入帳號，即可購買。"), MsgBoxStyle.OkOnly, "")
            frmMainAsUp.ShowDialog()
            Exit Sub
        End If
        Shell("GardeBex " & EZ簡訊購買 & "/*/" & PubMSCompUser & "/*/END", AppWinStyle.NormalNoFocus)
    End Sub

    Private Sub txtC215_MouseLeave(sender As Object, e As EventArgs) Handles txtC215.MouseLeave
        ' Written only when the text differs from the cached PuC215, which is then updated.
        If PuC215 <> txtC215.Text Then UpTBA001WH("C215", txtC215.Text, False, "", False) : PuC215 = txtC215.Text
    End Sub

    ''' <summary>The sender's display name is the fourth field of C211, as SubShowSetData reads it.</summary>
    Private Sub txtUSN_Leave(sender As Object, e As EventArgs) Handles txtUSN.Leave
        If txtUSN.Text.Trim = "" Then Exit Sub
        ' The padding keeps f(2) in range: an empty PuC211 splits into five empty fields.
        Dim f As String() = (PuC211 & "||||").Split("|"c)
        ' Fields 0 and 2 are kept; 1 becomes txtUID, 3 the name and 4 ckEzSend as True or False.
        Dim s As String = f(0) & "|" & txtUID.Text & "|" & f(2) & "|" & txtUSN.Text & "|" & CStr(ckEzSend.Checked)
        If s <> PuC211 Then UpTBA001WH("C211", s, False, "", False) : PuC211 = s
    End Sub

End Class
