' Saves and restores this form's mail and SMS card settings, and queues outgoing mail rows. Each
' setting group is packed into a pipe-delimited string and written only when it differs from its
' cached Pu* copy; the cache is then updated, so repeated saves of unchanged data do nothing. Card
' images picked through SetCard4 are recorded in prtxtPhoto, keyed by the digit after "PB" in the
' picture box name, and subSavePic compresses and copies them into the Image folder. The set
' button and several Leave or CheckedChanged handlers call the save routines, so they may run many
' times in one session.
Imports System.IO
Imports System.IO.Compression
Imports System.EventArgs
Imports System.ComponentModel
Imports System.Drawing.Printing
Partial Public Class frmSMailCard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one TBBEMAILX row from a key taken from NumberMY, the kind, the recipient, the
    ''' current ctime5 time, the title, the body, the two numbers and the card kind. When strfrm is
    ''' "2", it also writes the recipient, the time and an fw text to a log table through the
    ''' separate AdoSER connection.
    ''' </summary>
    Private Sub subAddSandMailR(ByVal StrKind As String, ByVal strSendMail As String, ByVal strTit As String, ByVal strBody As String, ByVal strCNo As String, ByVal StrSno As String, ByVal strCardKind As String)
        Dim strW As String
        Dim StrA01 As String

        ' Len counts characters, so a 300-character body keeps its first 255, and each CJK
        ' character counts as one.
        If Len(strBody) > 255 Then strBody = Microsoft.VisualBasic.Left(strBody, 255)
        StrA01 = NumberMY(AdoConn1, "TBBEMAILX", "A01", "", True)

        strW = " Insert into TBBEMAILX (A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13) Values("
        strW = strW & SqlInsert(StrA01, False) & ","
        strW = strW & SqlInsert(StrKind, False) & ","
        strW = strW & SqlInsert((strSendMail), False) & ","
        strW = strW & SqlInsert((ctime5()), False) & ","
        strW = strW & SqlInsert((strTit), False) & ","
        strW = strW & SqlInsert((strBody), False) & ","
        strW = strW & SqlInsert((strCNo), False) & ","
        strW = strW & SqlInsert(StrSno, False) & ","
        ' Columns C08 to C11 and C13 start as empty strings; this routine never fills them.
        strW = strW & SqlInsert("", False) & ","  '已發送
        strW = strW & SqlInsert("", False) & ","  '發送失敗
        strW = strW & SqlInsert("", False) & ","  '錯誤訊息
        strW = strW & SqlInsert("", False) & ","  '發送時間
        strW = strW & SqlInsert(strCardKind, False) & ","
        strW = strW & SqlInsert("", False) & ")" '顯示發送者
        AdoConn1.objCmd.CommandText = strW
        AdoConn1.objCmd.ExecuteNonQuery()

        If strfrm = "2" Then
            strW = " Insert into cardhome.dbo.EZAUTOELOG (C01,C02,C03) Values("
            strW = strW & SqlInsert((strSendMail), False) & ","
            strW = strW & SqlInsert((ctime5()), False) & ","
            strW = strW & SqlInsert(fw("廠商"), False) & ")"
            AdoSER.objCmd.CommandText = strW '放在AdoSER資料庫 
            AdoSER.objCmd.ExecuteNonQuery()
        End If
    End Sub


    ''' <summary>
    ''' Packs email|uid|password|usn|True/False, for example "a@b|a@b|pw|Shop|True". get_acc reads
    ''' fields 0 to 3 back by position, so the order must stay the same. The write to C211 is
    ''' skipped when the string equals PuC211.
    ''' </summary>
    Private Sub subSaveSet()
        Dim Str221 As String = ""
        Str221 = txtEmail.Text & "|" & txtUID.Text & "|" & txtUPW.Text & "|" & txtUSN.Text & "|" & CStr(ckEzSend.Checked)
        If Not (PuC211 = Str221) Then
            UpTBA001WH("C211", Str221, False, "", False)
            PuC211 = Str221
        End If
    End Sub


    ''' <summary>
    ''' Acts only when the C215 text changed. C200 becomes "A" only when ckRemail is checked and the
    ''' email or the password is filled. Otherwise it becomes "B", and the box is unchecked, which
    ''' repeats the rule in ckRemail_CheckedChanged.
    ''' </summary>
    Private Sub subSaveC215()
        If Not (PuC215 = txtC215.Text) Then
            UpTBA001WH("C215", txtC215.Text, False, "", False)
            PuC215 = txtC215.Text
            If ckRemail.Checked Then
                If txtEmail.Text = "" And txtUPW.Text = "" Then
                    UpTBA001WH("C200", "B", False, "", False)
                    PuC200 = "B"
                    ckRemail.Checked = False
                Else
                    UpTBA001WH("C200", "A", False, "", False)
                    PuC200 = "A"
                End If
            Else
                UpTBA001WH("C200", "B", False, "", False)
                PuC200 = "B"
            End If
        End If
    End Sub
    Private Sub subSaveCard()
        ' Saves only the C221 card group. StrPuc is ByRef, so PuC221 is refreshed when the value
        ' changes.
        subSaveCardData(PuC221, ckAuto1, RB1, RB4, txtT1, txtT2, txtT3, ComboT1, comboT2, PB14, "C221")
        Dim strcompPUUSER As String = Pub_comppu_user
    End Sub
    ''' <summary>
    ''' The format is checked|radio|combo1 value|t1|combo2 value|t2|t3|ckMsg|picture box name. When
    ''' neither radio button is checked, no radio field is added, and every later field moves one
    ''' position earlier.
    ''' </summary>
    Private Sub subSaveCardData(ByRef StrPuc As String, ByRef ck As CheckBox, ByRef rb1 As RadioButton, ByRef rb4 As RadioButton, ByRef t1 As TextBox, ByRef t2 As TextBox, ByRef t3 As TextBox, _
                                ByRef combo1 As ComboBox, ByRef combo2 As ComboBox, ByRef PB As PictureBox, ByVal strWHN As String)
        Dim strSet As String = "", strW As String
        ' Concatenating a Boolean gives "True" or "False".
        strSet = ck.Checked & "|"
        If rb1.Checked Then
            strSet = strSet & "1|"
        ElseIf rb4.Checked Then
            strSet = strSet & "4|"
        End If
        strSet = strSet & combo1.SelectedValue & "|"
        strSet = strSet & t1.Text & "|"
        strSet = strSet & combo2.SelectedValue & "|"
        strSet = strSet & t2.Text & "|"
        strSet = strSet & t3.Text & "|"
        strSet = strSet & ckMsg.Checked & "|"
        strSet = strSet & PB.Name
        ' The picture is saved on every call, before the change check, so a new image is stored
        ' even when the text fields are unchanged.
        subSavePic(PB, PB.Name)
        If Not (StrPuc = strSet) Then
            strW = ""
            ' C221 goes through UpTBA001WH. C224, C225 and C226 update columns C26, C27 and C28 on
            ' AdoSER, with single quotes doubled. Any other key leaves strW empty.
            If strWHN = "C221" Then
                UpTBA001WH(strWHN, strSet, False, "", False)
            Else
                Select Case strWHN
                    Case "C224" '每日排程
                        strW = "update ralsalioTooL.dbo.HAIRnetOption SET C26='" & Replace(strSet, "'", "''") & "'"
                    Case "C225" '每月2號
                        strW = "update ralsalioTooL.dbo.HAIRnetOption SET C27='" & Replace(strSet, "'", "''") & "'"
                    Case "C226" '每年1號
                        strW = "update ralsalioTooL.dbo.HAIRnetOption SET C28='" & Replace(strSet, "'", "''") & "'"
                End Select

                Try
                    AdoSER.objCmd.CommandText = strW
                    AdoSER.objCmd.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            End If

            StrPuc = strSet
        End If
    End Sub
    ''' <summary>
    ''' Mid(name,3,1) picks the prtxtPhoto slot; for PB24 it is "2". When fun_ImgCh returns False
    ''' for the recorded file, the file is compressed to a "Temp" copy, uploaded first on MSSQL, and
    ''' copied over the stored image before the temp file is deleted. An empty slot deletes the
    ''' stored image.
    ''' </summary>
    Private Sub subSavePic(ByRef pb As PictureBox, ByVal strImg As String)
        Dim tmpPath As String = Apppath & "\Image\" & strImg
        Dim strPhoto As String = prtxtPhoto(Mid(pb.Name, 3, 1))
        If strPhoto <> "" Then
            If My.Computer.FileSystem.FileExists(strPhoto) Then
                If fun_ImgCh(strPhoto, tmpPath) = False Then
                    If fun_ImageZip(strPhoto, tmpPath & "Temp", True) Then
                        Select Case PubDBType
                            Case "MSSQL"
                                fun_fileUp("A", strImg, tmpPath & "Temp", tmpPath)
                        End Select
                        My.Computer.FileSystem.CopyFile(tmpPath & "Temp", tmpPath, True)
                        My.Computer.FileSystem.DeleteFile(tmpPath & "Temp")
                    End If
                End If
            End If
        ElseIf My.Computer.FileSystem.FileExists(tmpPath) Then
            My.Computer.FileSystem.DeleteFile(tmpPath)
        End If
    End Sub
    ''' <summary>
    ''' Saves the account, then C215 and then the card group, and confirms only after all three
    ''' return.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        subSaveSet()
        subSaveC215()
        subSaveCard()
        MsgBox_fw(fw("設定成功"), MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>
    ''' Raises error 1 with a message on the first rule that fails: a &amp; or ' in the text, a
    ''' blank message, or more than 70 characters.
    ''' </summary>
    Private Sub subCheckMsg(ByVal strMsg As String)
        If strMsg.IndexOf("&") >= 0 Then : Err.Description = "簡訊內容中，不可有這些符號 ',& 符號" : Err.Raise(1) : End If
        If strMsg.IndexOf("'") >= 0 Then : Err.Description = "簡訊內容中，不可有這些符號 ',& 符號" : Err.Raise(1) : End If
        If strMsg.Trim = "" Then : Err.Description = "請填寫要發送的訊息資料。" : Err.Raise(1) : Exit Sub : End If
        If Len(strMsg) > 70 Then : Err.Description = "發送內容，最多70個字，" & vbCrLf & "包括標點符號空白，不可超過，請修改簡訊內容。" : Err.Raise(1) : End If
    End Sub

    ''' <summary>
    ''' Shows or hides the phone fields to follow the message option.
    ''' </summary>
    Private Sub ckMsg_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckMsg.CheckedChanged
        If ckMsg.Checked = True Then
            Call SHOW_CELL(True)
        Else
            Call SHOW_CELL(False)
        End If
    End Sub


    Private Sub lkbuy_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkbuy.LinkClicked
        ' Will not start a second copy of the helper process. Without a logged-in account it opens
        ' the account dialog and returns without launching anything.
        If Process.GetProcessesByName("GardeBex").Length >= 1 Then
            MsgBox_fw(fw("已啟動。"), MsgBoxStyle.OkOnly, "") : Exit Sub
        End If
        If PubMSCompUser.Trim = "" Then
            MsgBox_fw(fw("尚無帳號，請登入帳號，即可購買。"), MsgBoxStyle.OkOnly, "")
            Call frmMainAsUp.ShowDialog()
            Exit Sub
        End If
        Shell("GardeBex " & EZ簡訊購買 & "/*/" & PubMSCompUser & "/*/END", AppWinStyle.NormalNoFocus)
    End Sub

    Private Sub frmSMailCard_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub txtEmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged
        ' The user ID mirrors the email on every keystroke, so the saved string repeats the email
        ' unless the ID is edited afterward.
        txtUID.Text = txtEmail.Text
    End Sub
    ''' <summary>
    ''' The sender must be a TextBox, because the chosen path is written back into it.
    ''' </summary>
    Private Sub txtFile1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strFirst As String
        strFirst = ""
        strFirst = fw("所有檔案 (*.*)|*.*")
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = Application.StartupPath
        OpenFileDialog1.Filter = strFirst
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CType(sender, TextBox).Text = OpenFileDialog1.FileName
            CType(sender, TextBox).Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Saves C215 whenever the pointer leaves the box; subSaveC215 skips the write if the text is
    ''' unchanged.
    ''' </summary>
    Private Sub txtC215_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles txtC215.MouseLeave
        subSaveC215()
    End Sub

    ''' <summary>
    ''' Both branches reset the phone text to PuStorePhone, so hiding the fields also discards any
    ''' edit.
    ''' </summary>
    Private Sub SHOW_CELL(ByVal SHOW1 As Boolean)
        If SHOW1 Then
            LabelCELL.Visible = True
            TextBoxCELL.Visible = True
            TextBoxCELL.Text = PuStorePhone
        Else
            LabelCELL.Visible = False
            TextBoxCELL.Visible = False
            TextBoxCELL.Text = PuStorePhone
        End If
    End Sub

    Private Sub txtUPW_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtUPW.Leave
        ' A blank password is not saved on leave.
        If Not (txtUPW.Text.Trim = "") Then
            subSaveSet()
        End If
    End Sub

    Private Sub txtUSN_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtUSN.Leave
        ' A blank name is not saved on leave.
        If Not (txtUSN.Text.Trim = "") Then
            subSaveSet()
        End If
    End Sub

    Private Sub ckRemail_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckRemail.CheckedChanged
        If ckRemail.Checked Then
            ' Both the email and the password must be empty to refuse; And evaluates both sides.
            If txtEmail.Text = "" And txtUPW.Text = "" Then
                MsgBox_fw(fw("請先填寫gmail寄件者，才可允許用戶回覆"), MsgBoxStyle.OkOnly, "")
                ckRemail.Checked = False
            End If
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frmHelp.gHelp("14-06", "131", "")
    End Sub

    ''' <summary>
    ''' Checking this hides the email and password fields and clears the password. The save that
    ''' follows then stores an empty password field in C211.
    ''' </summary>
    Private Sub ckEzSend_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckEzSend.CheckedChanged
        If ckEzSend.Checked Then
            lblEmail.Visible = False
            txtEmail.Visible = False
            lblUPW.Visible = False
            txtUPW.Visible = False
            txtUPW.Text = ""
            LinkLabel3.Visible = False
            LinkLabel2.Visible = False
        Else

            lblEmail.Visible = True
            txtEmail.Visible = True
            lblUPW.Visible = True
            txtUPW.Visible = True
            LinkLabel3.Visible = True
            LinkLabel2.Visible = True
        End If
        subSaveSet()
    End Sub

    ''' <summary>
    ''' GetCelestialStem returns 1 to 10 and GetTerrestrialBranch returns 1 to 12, so subtracting 1
    ''' gives zero-based indexes into the two strings. This assumes the strings returned by fw keep
    ''' 10 and 12 characters.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim myCal As New System.Globalization.TaiwanLunisolarCalendar()
        Dim celestialStem1 As String = fw("甲乙丙丁戊己庚辛壬癸")
        Dim terrestrialBranch1 As String = fw("子丑寅卯辰巳午未申酉戌亥")
        Dim year As Integer = myCal.GetSexagenaryYear(Now)
        Dim celestialStemNum As Integer = myCal.GetCelestialStem(year) - 1
        Dim terrestrialBranchNum As Integer = myCal.GetTerrestrialBranch(year) - 1
        Dim month As Integer = myCal.GetMonth(Now)
        Dim leapMonth As Integer = myCal.GetLeapMonth(myCal.GetYear(Now))
        ' In a leap year GetMonth runs from 1 to 13. If GetLeapMonth returns 7, month 7 is the
        ' leap repeat of 6 and shows as 6, and month 8 shows as 7.
        If leapMonth > 0 Then
            If month >= leapMonth Then
                month = month - 1
            End If
        End If
        Dim day As Integer = myCal.GetDayOfMonth(Now)

        MsgBox_fw(String.Format("農曆:{0}年{1}月{2}日", celestialStem1(celestialStemNum) & terrestrialBranch1(terrestrialBranchNum), month, day), MsgBoxStyle.OkOnly, "")
    End Sub
    ''' <summary>
    ''' All six "…4" picture boxes share one picker.
    ''' </summary>
    Private Sub PB4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB14.Click, PB24.Click, PB34.Click, PB44.Click, PB54.Click, PB64.Click
        Call SetCard4(sender)
    End Sub

    ''' <summary>
    ''' Reading the bytes into a MemoryStream leaves the chosen file free of the lock that
    ''' Image.FromFile would hold. On any error the slot and the image are both cleared.
    ''' </summary>
    Private Sub SetCard4(ByRef PB14 As PictureBox)
        Try
            Dim filterOfAllPic As String = "Image Files(*.bmp *.gif *.jpg *.png)|*.bmp;*.gif;*.jpg;*.png"
            ofd = New OpenFileDialog()
            ofd.Filter = filterOfAllPic
            ofd.Multiselect = False

            If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If My.Computer.FileSystem.FileExists(ofd.FileName) Then
                    PB14.Image = Image.FromStream(New MemoryStream(My.Computer.FileSystem.ReadAllBytes(ofd.FileName)))
                    prtxtPhoto(Mid(PB14.Name, 3, 1)) = ofd.FileName
                Else
                    Err.Description = "錯誤!!檔案存取不存在!!"
                    Err.Raise(1)
                End If
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            prtxtPhoto(Mid(PB14.Name, 3, 1)) = ""
            PB14.Image = Nothing
        End Try
    End Sub

    Private Sub PB14_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles PB14.DoubleClick, PB24.DoubleClick, PB34.DoubleClick, PB44.DoubleClick, PB54.DoubleClick, PB64.DoubleClick
        Call ShowGigImg(sender)
    End Sub
    ''' <summary>
    ''' Shows the image enlarged to 600×600 at RB1's position; clicking the enlarged image hides it
    ''' again.
    ''' </summary>
    Private Sub ShowGigImg(ByRef pb As PictureBox)
        PictureBox1.Visible = False
        If pb.Image Is Nothing Then Exit Sub
        PictureBox1.Image = pb.Image
        PictureBox1.Location = RB1.Location
        PictureBox1.Height = 600
        PictureBox1.Width = 600
        PictureBox1.Visible = True
    End Sub
    Private Sub PB1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles PB1.DoubleClick, PB21.DoubleClick, PB31.DoubleClick, PB41.DoubleClick, PB51.DoubleClick, PB61.DoubleClick
        Call ShowGigImg(sender)
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        PictureBox1.Visible = False
    End Sub

    Private Sub txtEmail_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtEmail.Leave
        If Not (txtEmail.Text.Trim = "") Then
            subSaveSet()
        End If
    End Sub

    ''' <summary>
    ''' Loads six fixed sample images from the htm folder into the "…1" boxes, skipping any file
    ''' that is missing.
    ''' </summary>
    Private Sub LOAD_CARD()
        Dim prtxtPhoto21 As String = Apppath & "\htm\Image51.jpg"
        Dim prtxtPhoto1 As String = Apppath & "\htm\ImageBd1.jpg"
        Dim prtxtPhoto31 As String = Apppath & "\htm\ImageM1.jpg"
        Dim prtxtPhoto51 As String = Apppath & "\htm\ImageN1.jpg"
        Dim prtxtPhoto61 As String = Apppath & "\htm\ImageS1.jpg"
        Dim prtxtPhoto41 As String = Apppath & "\htm\ImageX1.jpg"
        If My.Computer.FileSystem.FileExists(prtxtPhoto21) Then
            PB21.Image = Image.FromStream(New MemoryStream(My.Computer.FileSystem.ReadAllBytes(prtxtPhoto21)))
        End If

        If My.Computer.FileSystem.FileExists(prtxtPhoto1) Then
            PB1.Image = Image.FromStream(New MemoryStream(My.Computer.FileSystem.ReadAllBytes(prtxtPhoto1)))
        End If

        If My.Computer.FileSystem.FileExists(prtxtPhoto31) Then
            PB31.Image = Image.FromStream(New MemoryStream(My.Computer.FileSystem.ReadAllBytes(prtxtPhoto31)))
        End If

        If My.Computer.FileSystem.FileExists(prtxtPhoto51) Then
            PB51.Image = Image.FromStream(New MemoryStream(My.Computer.FileSystem.ReadAllBytes(prtxtPhoto51)))
        End If
        If My.Computer.FileSystem.FileExists(prtxtPhoto61) Then
            PB61.Image = Image.FromStream(New MemoryStream(My.Computer.FileSystem.ReadAllBytes(prtxtPhoto61)))
        End If

        If My.Computer.FileSystem.FileExists(prtxtPhoto41) Then
            PB41.Image = Image.FromStream(New MemoryStream(My.Computer.FileSystem.ReadAllBytes(prtxtPhoto41)))
        End If



    End Sub
    ''' <summary>
    ''' Takes the first of PuC181, PuC186, PuC191, PuC211 and PuC220 that contains "@"; InStr
    ''' returns a position, and any nonzero position counts as True.
    ''' </summary>
    Private Sub get_acc()
        Dim str181 As String = ""
        If InStr(PuC181, "@") Then
            str181 = PuC181
        ElseIf InStr(PuC186, "@") Then
            str181 = PuC186
        ElseIf InStr(PuC191, "@") Then
            str181 = PuC191
        ElseIf InStr(PuC211, "@") Then
            str181 = PuC211
        ElseIf InStr(PuC220, "@") Then
            str181 = PuC220
        End If
        If str181 = "" Then
            txtEmail.Text = ""
            txtUID.Text = ""
            txtUPW.Text = ""
            txtUSN.Text = PubMSCompName
        Else
            Dim str1 As String()
            str1 = Split(str181, "|")


            ' Fields are applied by position. Email is set before the ID, so the stored ID
            ' overwrites the copy made by txtEmail_TextChanged. With fewer than four fields, the
            ' boxes after the last field keep their current text.
            For i As Integer = 0 To UBound(str1)
                Select Case i
                    Case "0"
                        txtEmail.Text = str1(i).Trim
                    Case "1"
                        txtUID.Text = str1(i).Trim
                    Case "2"
                        txtUPW.Text = str1(i).Trim
                    Case "3"
                        If str1(i).Trim = "" Then
                            txtUSN.Text = PubMSCompName
                        Else
                            txtUSN.Text = str1(i).Trim
                        End If

                End Select

            Next

        End If
    End Sub


    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Opens the mail setup guide page.
        GetWeb(pubhttpMain & "teach/mailteach.htm", False)
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Opens the account settings page used for the mail sender.
        GetWeb("https://www.google.com/settings/", False)
    End Sub

End Class
