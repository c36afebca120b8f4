' Drives a form that sets up and sends mail greetings (cards) and manages a logo image. Load reads
' shared settings from Fun_Days and Fun_App, then fills the pause and name-display combos and
' restores the saved card layout from pipe-delimited setting strings. Card fields go back into the
' controls through ShowCardData. Picture boxes store their image paths in prtxtPhoto, using the
' digit in each box's name as the slot. subSaveLogo checks and stores the logo size, then writes a
' compressed copy of the chosen picture through a temporary file. Closing asks for confirmation
' while BackgroundWorkerMail_bitch is still busy.
Imports MessagingToolkit.QRCode.Codec
Imports System.Drawing
Imports System.Drawing.Printing
Imports EzTooL.MBastIn
Imports EzTooL.Fun_Days
Imports EzTooL.Fun_frmAuto

Partial Public Class frmSMailSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form opens. Any exception, including the raised connection error, jumps
    ''' to the Catch, so every setup step after the failing one is skipped. The Finally block still
    ''' adjusts button visibility for the owner and for Pub_comppu_user.
    ''' </summary>
    Private Sub frmSMailCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFontSize(Me)

        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = MBastIn.AppFromIcon()

        Call Fun_Days.sub_FormLoadMose(True)

        Try

            Call LOAD_DATA()

            Call SHOW_EMAILLOG()

            Call Fun_Days.sub_FormLoadMose(False)

            ' intQty holds the remaining point count and is shown in lkbuy.
            intQty = Fun_App.get_sm_count  ''--取剩餘點數

            lkbuy.Text = intQty.ToString
            '-- 帶入參數值
            Call subsetData()

            txtC223.Text = Fun_Days.PuC223
            txtC174.Text = Fun_Days.FormatRound(Fun_Days.PuC174, True, False)
            txtC175.Text = Fun_Days.FormatRound(Fun_Days.PuC175, True, False)

            txtC223.BackColor = Fun_Days.UnLockColor
            txtC174.BackColor = Fun_Days.UnLockColor
            txtC175.BackColor = Fun_Days.UnLockColor

            Dim Strerr As String = "" '開啟資料庫
            ' Err.Raise moves control to the Catch with the description set just above, so the
            ' user sees the connection message.
            If Fun_Days.OpenDB(AdoSER, Strerr) = False Then
                Err.Description = "連線簡訊主機失敗，請檢查是否可上網，或者稍後在試。"
                Err.Raise(1)
            End If

            ' When the card has no text-message option, the cell-phone part is hidden.
            If ckMsg.Checked = False Then
                Call SHOW_CELL(False)
            End If

            txtTestMail.Text = Fun_Days.PuStoreMail

            Call subSetBackColor()  '--背景顏色

            '輸入限制
            ImeSet(Me, "TextBox", Windows.Forms.ImeMode.OnHalf, "txtEmail,txtUID,txtUPW,txtTestMail,txtC90,txtC91,TextBoxCELL,txtC215", Windows.Forms.ImeMode.Disable)

            Me.comboT2.SelectedValue = "B"
            Me.comboT2.Visible = False
            Me.txtT2.Text = ""
            Me.txtT2.Visible = False

            ' Clearing Parent takes these tab pages off the tab control.
            Me.TabPage5.Parent = Nothing
            Me.TabPage6.Parent = Nothing


            ' The logo is read into a MemoryStream instead of from the file path, so no open
            ' handle is left on the file that subSaveLogo may later overwrite or delete.
            If My.Computer.FileSystem.FileExists(Fun_Days.Apppath & "\Image\" & Fun_Days.PuIMGLOG_004) = False Then
                Me.PictureBox1.Image = Nothing
                prtxtPhoto1 = ""
            Else
                Try
                    Me.PictureBox1.Image = Image.FromStream(New System.IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(Fun_Days.Apppath & "\Image\" & Fun_Days.PuIMGLOG_004)))
                    prtxtPhoto1 = Fun_Days.Apppath & "\Image\" & Fun_Days.PuIMGLOG_004
                Catch ex As Exception
                    Me.PictureBox1.Image = Nothing
                End Try
            End If

            ' A stored logo size of zero is replaced by 60 in the box only. The setting is not
            ' saved until subSaveLogo runs.
            If CDBL_X(Fun_Days.PuC174) = 0.0 Then
                Me.txtC174.Text = "60"
            End If

            If CDBL_X(Fun_Days.PuC175) = 0.0 Then
                Me.txtC175.Text = "60"
            End If

            ' An empty mail list gets one row holding the store's mail address, with blank or zero
            ' values in the other columns.
            If Fun_App.mail_list.Rows.Count = 0 Then
                Dim R As System.Data.DataRow = Fun_App.mail_list.NewRow
                R("A01") = Fun_Days.PuStoreMail
                R("C02") = ""
                R("C07") = 0
                R("C03") = ""
                R("C04") = ""
                R("C05") = ""

                Fun_App.mail_list.Rows.Add(R)
            End If


        Catch ex As Exception

            Call ShowMsg(Me, ex, Err, "", False)

        Finally
            ' A form opened from afrmTest is detached from its owner. One opened from frmCustMain
            ' has Button5 hidden.
            If Not Me.Owner Is Nothing Then
                If Me.Owner.Name = "afrmTest" Then
                    Me.Owner = Nothing
                ElseIf Me.Owner.Name = "frmCustMain" Then
                    Me.Button5.Visible = False
                End If
            End If

            If Fun_App.Pub_comppu_user = True Then
                Me.txtTit.Visible = True
                Me.Button8.Visible = True
                Me.Button9.Visible = True
            Else
                Me.txtTit.Visible = False
                Me.Button8.Visible = False
                Me.Button9.Visible = False
            End If

        End Try

    End Sub
    ''' <summary>
    ''' The width limit is 185 and the height limit is 60. A numeric value over either limit shows a
    ''' message and stops before anything is saved. Non-numeric text skips the check and is saved as
    ''' typed.
    ''' </summary>
    Private Sub subSaveLogo()
        If IsNumeric(Me.txtC174.Text) = True Then
            If Convert.ToDouble(Me.txtC174.Text) > 185 Then
                MsgBox_fw("LOGO 長(X) 不得大於 185 像素", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
        End If

        If IsNumeric(Me.txtC175.Text) = True Then
            If Convert.ToDouble(Me.txtC175.Text) > 60 Then
                MsgBox_fw("LOGO 高(Y) 不得大於 60 像素", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
        End If


        Call UpTBA001WH("C174", Me.txtC174.Text.Trim, False, "", False)
        Fun_Days.PuC174 = Me.txtC174.Text.Trim

        Call UpTBA001WH("C175", Me.txtC175.Text.Trim, False, "", False)
        Fun_Days.PuC175 = Me.txtC175.Text.Trim


        ' fn is the fixed logo path, and fnx is the file the user picked. When fun_ImgCh returns
        ' False, the picked file is compressed into fn & "Temp". For MSSQL it is also passed to
        ' fun_fileUp. The temp file is then copied over fn and deleted.
        Dim fn As String = Fun_Days.Apppath & "\Image\" & Fun_Days.PuIMGLOG_004
        Dim fnx As String = prtxtPhoto1
        If Me.prtxtPhoto1.Trim <> "" Then
            If My.Computer.FileSystem.FileExists(prtxtPhoto1) = True Then
                If fun_ImgCh(fnx, fn) = False Then
                    If fun_ImageZip(fnx, fn & "Temp", True) = True Then
                        Select Case Fun_Days.PubDBType
                            Case "MSSQL"
                                Call fun_fileUp("A", Fun_Days.PuIMGLOG_004, fn & "Temp", fn)

                        End Select

                        My.Computer.FileSystem.CopyFile(fn & "Temp", fn, True)
                        My.Computer.FileSystem.DeleteFile(fn & "Temp")
                    End If
                End If
            End If
        Else
            ''-- 如果圖檔不存在，則刪除檔案
            If My.Computer.FileSystem.FileExists(fn) Then
                My.Computer.FileSystem.DeleteFile(fn)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps a pause code to a number. These match the labels put into ComboT1 by subsetData, so
    ''' both lists must change together. Unknown codes give the default of 5, "J" draws a value from
    ''' rnd_x(1, 25), and "K" gives 0.
    ''' </summary>
    Public Function RE_sleeptime(ByVal in_str As String) As Integer
        Dim no As Integer = 5

        Select Case in_str
            Case "A"
                no = 1
            Case "B"
                no = 3
            Case "C"
                no = 5
            Case "D"
                no = 10
            Case "E"
                no = 12
            Case "F"
                no = 15
            Case "G"
                no = 18
            Case "H"
                no = 20
            Case "I"
                no = 30
            Case "J" '隨機停留
                no = rnd_x(1, 25)
            Case "K" '不暫停
                no = 0
        End Select

        Return no
    End Function

    Private Sub subsetData()
        Dim ccch_no(), ccch_str() As String
        ' Seven slots, indexed by the digit in a PictureBox name (PB4 uses slot 4).
        ReDim prtxtPhoto(6)

        ReDim ccch_no(10)
        ReDim ccch_str(10)

        ccch_no(0) = "A"
        ccch_str(0) = "1"
        ccch_no(1) = "B"
        ccch_str(1) = "3"
        ccch_no(2) = "C"
        ccch_str(2) = "5"
        ccch_no(3) = "D"
        ccch_str(3) = "10"
        ccch_no(4) = "E"
        ccch_str(4) = "12"
        ccch_no(5) = "F"
        ccch_str(5) = "15"
        ccch_no(6) = "G"
        ccch_str(6) = "18"
        ccch_no(7) = "H"
        ccch_str(7) = "20"
        ccch_no(8) = "I"
        ccch_str(8) = "30"
        ccch_no(9) = "J"
        ccch_str(9) = fw("隨機停留")
        ccch_no(10) = "K"
        ccch_str(10) = fw("不暫停")
        Call Fun_Days.ComboListsNotDB(Me.ComboT1, ccch_no, ccch_str)

        ReDim ccch_no(1)
        ReDim ccch_str(1)

        ccch_no(0) = "A"
        ccch_str(0) = "公司名稱"
        ccch_no(1) = "B"
        ccch_str(1) = "不顯示"

        Call Fun_Days.ComboListsNotDB(Me.comboT2, ccch_no, ccch_str)

        ' The e-mail combo is bound to mail_list here, before the load handler may add its default
        ' row.
        Call Fun_Days.ComboListsNotDB_From_DataTable(Me.ComboBoxEmail_list, Fun_App.mail_list, "A01", "A01")

        ''讀取設定 
        Call LOAD_CARD()
        ' Must come after the combos are filled, so that saved SelectedValue codes match existing
        ' items.
        Call SubShowSetData()

        '--顯示卡片
        Call ShowCardData(PuC222, Me.ckAuto1, Me.RB1, Me.RB4, Me.txtT1, Me.txtT2, Me.txtT3, Me.ComboT1, Me.comboT2, Me.PB4, fw("生日快樂"))
    End Sub

    Private Sub subSetBackColor()
        Me.txtT1.BackColor = Fun_Days.UnLockColor
        Me.txtT2.BackColor = Fun_Days.UnLockColor
        Me.txtT3.BackColor = Fun_Days.UnLockColor
        Me.txtUID.BackColor = Fun_Days.UnLockColor
        Me.txtUSN.BackColor = Fun_Days.UnLockColor
        Me.txtTestMail.BackColor = Fun_Days.UnLockColor
        Me.TextBoxCELL.BackColor = Fun_Days.UnLockColor
        Me.ComboT1.BackColor = Fun_Days.UnLockColor
        Me.comboT2.BackColor = Fun_Days.UnLockColor
        Me.txtC215.BackColor = Fun_Days.UnLockColor
        Me.TextBox1.BackColor = Fun_Days.UnLockColor
        Me.ComboBoxEmail_list.BackColor = Fun_Days.UnLockColor
    End Sub

    Private Sub SubShowSetData()
        Dim sendmailList() As String
        Dim cchno As String = ""
        ' PuC211 is pipe-delimited. Field 1 is the user ID, field 3 is the sender name, and field
        ' 4 is the ckEzSend flag. Fields 0 and 2 are skipped here. For example, "x|abc|y||True"
        ' sets txtUID to "abc", falls back to the store name for txtUSN, and checks ckEzSend.
        cchno = Fun_Days.PuC211

        If cchno = "" Then
            Me.txtUID.Text = ""
            Me.txtUSN.Text = Fun_Days.PubMSCompName
        Else
            sendmailList = Split(cchno, "|")
            For i = 0 To UBound(sendmailList)
                Select Case i
                    Case "0"
                    Case "1"
                        Me.txtUID.Text = sendmailList(i)
                    Case "2"
                    Case "3"
                        If sendmailList(i) = "" Then
                            Me.txtUSN.Text = Fun_Days.PuStoreName
                        Else
                            Me.txtUSN.Text = sendmailList(i)
                        End If
                    Case "4"
                        ' The text is converted to Boolean, so this field must hold "True" or
                        ' "False".
                        Me.ckEzSend.Checked = sendmailList(i)
                End Select
            Next
        End If


        Me.txtC215.Text = Fun_Days.PuC215 '-- 下次提示語

        ' Covers the empty-setting branch when PubMSCompName is blank.
        If Me.txtUSN.Text.Trim = "" Then
            Me.txtUSN.Text = Fun_Days.PuStoreName
        End If

    End Sub


    ''' <summary>
    ''' An empty StrPuc loads the default greeting, with Strday placed into the first line.
    ''' Otherwise the fields of the pipe-delimited string are applied by position, 0 to 8. A shorter
    ''' string leaves the remaining controls unchanged, and extra fields are ignored. ckMsg is a
    ''' form control rather than a parameter.
    ''' </summary>
    Private Sub ShowCardData(ByVal StrPuc As String, ByRef ck As CheckBox, ByRef rb1 As RadioButton, ByRef rb4 As RadioButton, ByRef t1 As TextBox, ByRef t2 As TextBox, ByRef t3 As TextBox, ByRef combo1 As ComboBox, ByRef combo2 As ComboBox, ByRef PB As PictureBox, ByVal Strday As String)
        Dim wqArr() As String
        Dim intCh As Integer

        If StrPuc = "" Then
            ck.Checked = True
            rb1.Checked = True

            combo1.SelectedValue = "A"
            combo2.SelectedValue = "A"


            t1.Text = fw("您好，祝您") & Strday & "，"
            t2.Text = fw("送上最誠摯的祝福。")

            t3.Text = ""
            ckMsg.Checked = False
            PB.Image = Nothing
            Exit Sub
        End If


        wqArr = Split(StrPuc, "|")

        For intCh = 0 To UBound(wqArr)
            Select Case intCh
                Case "0"
                    ck.Checked = wqArr(intCh)
                Case "1"
                    ' Only the values "1" and "4" select a radio button. Any other value leaves
                    ' the current choice.
                    Select Case wqArr(intCh)
                        Case "1"
                            rb1.Checked = True
                        Case "4"
                            rb4.Checked = True
                    End Select
                Case "2"
                    combo1.SelectedValue = wqArr(intCh)

                Case "3"
                    t1.Text = wqArr(intCh)
                Case "4"
                    combo2.SelectedValue = wqArr(intCh)
                Case "5"
                    t2.Text = wqArr(intCh)
                Case "6"
                    t3.Text = wqArr(intCh)
                Case "7"
                    ckMsg.Checked = wqArr(intCh)
                Case "8"
                    ' Field 8 is a file name relative to Apppath\Image. It fills the picture box,
                    ' the prtxtPhoto slot taken from the third character of PB.Name, and PB.Tag.
                    ' For PB4, Mid gives "4", so slot 4 is used.
                    If wqArr(intCh).Trim <> "" Then
                        If My.Computer.FileSystem.FileExists(Fun_Days.Apppath & "\Image\" & wqArr(intCh)) = False Then
                            PB.Image = Nothing
                            prtxtPhoto(CInt(Mid(PB.Name, 3, 1))) = ""
                        Else
                            Try
                                PB.Image = Image.FromStream(New System.IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(Fun_Days.Apppath & "\Image\" & wqArr(intCh))))
                                prtxtPhoto(CInt(Mid(PB.Name, 3, 1))) = Fun_Days.Apppath & "\Image\" & wqArr(intCh)
                                PB.Tag = wqArr(intCh)
                            Catch ex As Exception
                                PB.Image = Nothing
                            End Try
                        End If
                    Else
                        PB.Image = Nothing
                    End If
            End Select
        Next


    End Sub

    Private Sub btnCLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCLS.Click
        ' The confirmation appears only while the background mail send is still running.
        If BackgroundWorkerMail_bitch.IsBusy = True Then
            If MsgBox_fw("信件正在寄送中，確定要關閉?", MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
                Me.Close()
            End If

        Else
            Me.Close()
        End If

    End Sub


    ''' <summary>
    ''' No mail is sent here. The test-mail panel is shown, placed at txtT1's position.
    ''' </summary>
    Private Sub btnSendTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendTest.Click
        Me.panMail.Visible = True
        Me.panMail.Location = Me.txtT1.Location
    End Sub

End Class
