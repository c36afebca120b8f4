' Handles the mail screen's events: the user picks up to two attachment files, a LOGO and an
' advertisement picture, and chooses whether EzTooL or their own gmail account sends. btnSend
' calls funSendEmail on the UI thread and closes the form only when the send reports success.
' Sender settings go to subSaveSet when ckEzSend changes or a filled password or name box is left,
' and the C215 text goes to subSaveC215 when the mouse leaves its box. Three links open help or
' account pages, and lkbuy starts GardeBex only when no copy runs and an account is logged in.
Partial Public Class frmSMailMsg

    ''' <summary>
    ''' Disposing on FormClosed releases the form and its controls as soon as it closes, whether
    ''' through Button1, btnSend or the window's close box.
    ''' </summary>
    Private Sub frmSMailMsg_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    ''' <summary>僅關閉: closes without saving the format (btnCLS saves first).</summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>確認寄送: saves the format, then sends; CLle (gHelp's result) says it was sent.</summary>
    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        leave_x(False, False)
        ' funSendEmail runs on the UI thread and blocks it, so Refresh paints the sending notice
        ' at once; without it the label would not appear before the send ends.
        lblSend2.Visible = True : lblSend2.Refresh()
        CLle = funSendEmail(False)
        lblSend2.Visible = False
        ' On failure the form stays open with its contents, so the user can correct them and send
        ' again.
        If CLle Then
            MsgBox_fw(strFrmTit & "已傳送", MsgBoxStyle.OkOnly, "")
            Me.Close()
        End If
    End Sub

    ''' <summary>The invoice mail's test button opens the same test-address panel as btnSendTest.</summary>
    Private Sub btnSendInvTest_Click(sender As Object, e As EventArgs) Handles btnSendInvTest.Click
        ' Passes btnSendTest as the sender, so that handler sees the same call as its own click.
        btnSendTest_Click(btnSendTest, EventArgs.Empty)
    End Sub

    ''' <summary>瀏覽 / double-click: picks the file of attachment one or two.</summary>
    Private Sub txtFile_DoubleClick(sender As Object, e As EventArgs) Handles txtFile1.DoubleClick, txtFile2.DoubleClick, ButtonAT1.Click, ButtonAT2.Click
        ' A click on ButtonAT2 or a double-click on txtFile2 fills txtFile2; ButtonAT1 and
        ' txtFile1 fill txtFile1.
        Dim txt As TextBox = IIf(sender Is ButtonAT2 Or sender Is txtFile2, txtFile2, txtFile1)
        ' Cleared so the last picked file is not offered again; on Cancel the box keeps its old
        ' path.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = Application.StartupPath
        OpenFileDialog1.Filter = fw("所有檔案 (*.*)|*.*")
        OpenFileDialog1.FilterIndex = 1
        ' RestoreDirectory puts the process's current directory back after the dialog closes.
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then txt.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub btnC1_Click(sender As Object, e As EventArgs) Handles btnC1.Click
        txtFile1.Text = ""
    End Sub

    Private Sub btnC2_Click(sender As Object, e As EventArgs) Handles btnC2.Click
        txtFile2.Text = ""
    End Sub

    ''' <summary>The attachment name may not hold the characters a file name refuses.</summary>
    Private Sub txtFname_TextChanged(sender As Object, e As EventArgs) Handles txtFname.TextChanged
        ' Keeps only characters outside Path.GetInvalidFileNameChars; for example "a/b?.pdf"
        ' becomes "ab.pdf" on Windows.
        Dim s As String = String.Concat(txtFname.Text.Where(Function(c) Not IO.Path.GetInvalidFileNameChars().Contains(c)))
        ' Setting Text raises TextChanged again, but that pass finds nothing to strip and stops;
        ' the caret is moved to the end because assigning Text resets it.
        If s <> txtFname.Text Then txtFname.Text = s : txtFname.SelectionStart = s.Length
    End Sub

    ''' <summary>Picks the LOGO; subSaveLogo stores it when the format is saved.</summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Using ofd As New OpenFileDialog
            ofd.Filter = "Image Files(*.bmp *.gif *.jpg *.png)|*.bmp;*.gif;*.jpg;*.png"
            If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' Loading from a copy of the bytes leaves the picked file unlocked, which
            ' Image.FromFile would not.
            PictureBox1.Image = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(ofd.FileName)))
            ' The path, not the picture, is kept; LinkLabel5 empties it to mean no LOGO.
            prtxtPhoto = ofd.FileName
        End Using
    End Sub

    ''' <summary>清除: no LOGO (subSaveLogo then deletes the stored one).</summary>
    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        PictureBox1.Image = Nothing
        prtxtPhoto = ""
    End Sub

    ''' <summary>設定廣告圖: the picture the invoice mail shows (SMailMsgPicBox_AD1.jpg, used while C256 is A).</summary>
    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Using ofd As New OpenFileDialog
            ofd.Filter = "Image Files(*.jpg)|*.jpg"
            If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' Overwrites any earlier advertisement picture kept under the same name.
            My.Computer.FileSystem.CopyFile(ofd.FileName, Apppath & "\Image\SMailMsgPicBox_AD1.jpg", True)
            ' The setting is written through UpTBA001WH and mirrored in PuC256, so the running
            ' program sees A without reloading.
            UpTBA001WH("C256", "A", False, "", False) : PuC256 = "A"
        End Using
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the help screen for this form; frmSMailSales passes the same first code without
        ' the second.
        frmHelp.gHelp("14-06", "131", "")
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Shown only while ckEzSend is unchecked, like LinkLabel3 (see ckEzSend_CheckedChanged).
        GetWeb(pubhttpMain & "teach/mailteach.htm", False)
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        GetWeb("https://www.google.com/settings/", False)
    End Sub

    ''' <summary>Sending by EzTooL needs no gmail account of one's own (as frmSMailCard).</summary>
    Private Sub ckEzSend_CheckedChanged(sender As Object, e As EventArgs) Handles ckEzSend.CheckedChanged
        ' own is True when the user's own gmail account sends; the address, the password and both
        ' gmail links show only then.
        Dim own As Boolean = Not ckEzSend.Checked
        lblEmail.Visible = own : txtEmail.Visible = own
        lblUPW.Visible = own : txtUPW.Visible = own
        LinkLabel2.Visible = own : LinkLabel3.Visible = own
        ' The password is emptied when EzTooL sends, so it is blank when subSaveSet runs.
        If Not own Then txtUPW.Text = ""
        subSaveSet()
    End Sub

    Private Sub ckMsg_CheckedChanged(sender As Object, e As EventArgs) Handles ckMsg.CheckedChanged
        SHOW_CELL(ckMsg.Checked)
    End Sub

    Private Sub ckRemail_CheckedChanged(sender As Object, e As EventArgs) Handles ckRemail.CheckedChanged
        ' Refused only when both the address and the password are blank; with either filled the
        ' box stays checked. Unchecking here raises the event again, and that pass does nothing.
        If ckRemail.Checked AndAlso txtEmail.Text = "" And txtUPW.Text = "" Then
            MsgBox_fw(fw("請先填寫gmail寄件者，才可允許用戶回覆"), MsgBoxStyle.OkOnly, "")
            ckRemail.Checked = False
        End If
    End Sub

    ''' <summary>購買簡訊 through the maker's purchase program, as frmSMailCard does.</summary>
    Private Sub lkbuy_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lkbuy.LinkClicked
        ' Only one GardeBex may run; a click while it is open just shows the notice.
        If Process.GetProcessesByName("GardeBex").Length >= 1 Then MsgBox_fw(fw("已啟動。"), MsgBoxStyle.OkOnly, "") : Exit Sub
        If PubMSCompUser.Trim = "" Then
            MsgBox_fw(fw("尚無帳號，請登入帳號，即可購買。"), MsgBoxStyle.OkOnly, "")
            ' After logging in the user must click again, because the purchase program is not
            ' started in this pass.
            frmMainAsUp.ShowDialog()
            Exit Sub
        End If
        Shell("GardeBex " & EZ簡訊購買 & "/*/" & PubMSCompUser & "/*/END", AppWinStyle.NormalNoFocus)
    End Sub

    Private Sub txtC215_MouseLeave(sender As Object, e As EventArgs) Handles txtC215.MouseLeave
        ' Saved when the mouse leaves the box, not when focus leaves it.
        subSaveC215()
    End Sub

    Private Sub txtEmail_TextChanged(sender As Object, e As EventArgs) Handles txtEmail.TextChanged
        ' The login ID follows the sender address on every keystroke.
        txtUID.Text = txtEmail.Text
    End Sub

    Private Sub txtUPW_Leave(sender As Object, e As EventArgs) Handles txtUPW.Leave, txtUSN.Leave
        ' Both boxes share this handler; leaving a blank one does not call subSaveSet.
        If CType(sender, TextBox).Text.Trim <> "" Then subSaveSet()
    End Sub

End Class
