' Prepares and runs a dialog that sends a document by e-mail, with optional text-message and
' attached-file settings. gHelp first copies the caller's user, form code, title, document number
' and date into class fields, then fills the combo lists through subsetData. It then shows or
' hides the SMS, file and logistics controls according to the form code in strfrm and the PuC108,
' PuC198 and PuC199 settings. Finally it either shows the form modally or calls funSendEmail
' directly. The Load handler reads strFrmTit and strfrm, so gHelp must set them before ShowDialog
' raises Load.
Partial Public Class frmSMailMsg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True or False directly only on the unshown path after funSendEmail. Every other
    ''' path, including form code "3" and the modal path, ends by returning CLle. CLle is reset to
    ''' False on entry.
    ''' </summary>
    Public Function gHelp(ByVal ByA01 As String, ByVal byFrm As String,
                          ByVal byTit As String, ByVal byShow As Boolean, Optional ByVal clear_acc As Boolean = False, Optional option_otName As String = "xls", Optional option_dNO As String = "", Optional option_A03 As String = "") As Boolean
        sub_FormLoadMose(True)
        Try

            CLle = False
            strA01 = ByA01      'SQL 使用者
            strA03 = option_A03 '銷售日期
            strfrm = byFrm      'Form 編號
            strFrmTit = byTit   'Form 標題
            myOtDNO = option_dNO

            ' The match is case-sensitive, so "PDF" falls to Case Else and becomes "xls", and any
            ' unknown name also becomes "xls".
            Select Case option_otName
                Case "xls".ToLower
                    myOtName = "xls"
                Case "pdf".ToLower
                    myOtName = "pdf"
                Case Else
                    myOtName = "xls"
            End Select

            sub_FormLoadMose(False)
            ' Runs after strfrm is assigned, because subsetData chooses the ComboM2 options from
            ' it.
            subsetData()

            If clear_acc = True Then
                txtEmail.Text = ""
                txtUPW.Text = ""
            End If

            Dim strERR As String = ""
            '物件宣告
            If strfrm <> "3" And strfrm <> "4" And strfrm <> "5" And strfrm <> "9" And strfrm <> "10.1" And strfrm <> "10.2" Then
                If Not OpenDB(AdoSER, strERR) Then
                    Err.Description = "連線簡訊主機失敗，請檢查是否可上網，或者稍後在試。"
                    ' Raising here jumps to the Catch block, which passes this Description through
                    ' Err to ShowMsg, and the Finally block still closes the form.
                    Err.Raise(1)
                End If
            End If

            If strfrm <> "3" And strfrm <> "4" And strfrm <> "5" And strfrm <> "9" And strfrm <> "10.1" And strfrm <> "10.2" Then
                intQty = get_sm_count()
                lkbuy.Text = intQty.ToString
                ckMsg.Visible = True
                panSMsg.Visible = True
                Panel_sm.Visible = True
                panFile.Visible = False
                lblFName.Visible = True
                txtFname.Visible = True
                ckFDate.Visible = True
                ' Called by hand so the panels match the current checkbox state even when Checked
                ' has not changed.
                ckMsg_CheckedChanged(ckMsg, EventArgs.Empty)
            Else
                ckMsg.Checked = False
                ckMsg.Visible = False
                panSMsg.Visible = False
                Panel_sm.Visible = False
                panFile.Visible = False
                lblFName.Visible = False
                txtFname.Visible = False
                ckFDate.Visible = False
                Select Case strfrm
                    ' Codes 4, 5, 10.1 and 10.2 show the file panel and hide ComboM2; code "3"
                    ' shows neither; code "9" instead gets the invoice test button below.
                    Case "4", "5", "10.1", "10.2"
                        panFile.Visible = True
                        ComboM2.Visible = False
                End Select
                Select Case strfrm
                    Case "9"
                        btnSendInvTest.Visible = True
                End Select

            End If

            '是否顯示出貨物流與物流編號選項
            If strfrm = "3" Or strfrm = "9" Then
                ' Logistics and tracking-number options appear only for codes 3 and 9, and only
                ' when PuC108 is "A".
                If PuC108 = "A" Then
                    Label3.Visible = True
                    Label4.Visible = True
                    ComboM5.Visible = True
                    ComboM6.Visible = True
                Else
                    ComboM5.Visible = False
                    ComboM6.Visible = False
                    Label3.Visible = False
                    Label4.Visible = False
                End If
            Else
                ComboM5.Visible = False
                ComboM6.Visible = False
                Label3.Visible = False
                Label4.Visible = False
            End If

            '隱藏簡訊列印
            If (strfrm = "1" Or strfrm = "1.1") And PuC198 = "B" Then
                ckMsg.Checked = False
                ckMsg.Visible = False
                panSMsg.Visible = False
                Panel_sm.Visible = False
            End If
            If (strfrm = "2" Or strfrm = "2.1") And PuC199 = "B" Then
                ckMsg.Checked = False
                ckMsg.Visible = False
                panSMsg.Visible = False
                Panel_sm.Visible = False
            End If

            ' Applied once, after every rule that may have unchecked ckMsg.
            If ckMsg.Checked = False Then SHOW_CELL(False)

            If byShow Then
                Me.ShowDialog()
            Else
                ' With byShow False the form is never displayed, so frmSMailMsg_Load does not run
                ' before funSendEmail.
                If funSendEmail(False) Then
                    ' Exit Try skips both the message and the explicit Return, so code "3" falls
                    ' through to Return CLle. Code "9" returns silently.
                    If strfrm = "3" Then Exit Try
                    If strfrm <> "9" Then MsgBox_fw(byTit & "已傳送", MsgBoxStyle.OkOnly, "")
                    Return True
                Else
                    If strfrm = "3" Then Exit Try
                    If strfrm <> "9" Then MsgBox_fw(byTit & "傳送失敗", MsgBoxStyle.OkOnly, "")
                    Return False
                End If
            End If

        Catch ex As Exception
            ' The Finally block repeats the Close and Dispose, so they also run on the success
            ' path and after ShowDialog returns.
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
            Me.Dispose()
        Finally
            If AdoSER IsNot Nothing Then AdoSER.Close()
            Me.Close()
            Me.Dispose()
            sub_FormLoadMose(False)
        End Try
        Return CLle
    End Function

    Private Sub frmSMailMsg_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Call SetFontSize(Me)
        ' When titletype is True the caption is prefixed with the form's name in brackets, for
        ' example "[frmSMailMsg]" followed by the title.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & strFrmTit & Me.Text

        Me.Icon = AppFromIcon()

        If PuStoreName = "" Then
            MsgBox_fw("請先至【設定】填寫您的公司名稱", MsgBoxStyle.OkOnly, "")
        End If

        '設定標題
        gpSet.Text = strFrmTit & gpSet.Text
        gpMail.Text = strFrmTit & gpMail.Text

        txtTestMail.Text = PuStoreMail

        Call subSetBackColor()


        If My.Computer.FileSystem.FileExists(Apppath & "\Image\" & PuIMGLOG_004) = False Then
            PictureBox1.Image = Nothing
            prtxtPhoto = ""
        Else
            Try
                ' The bytes are read into memory first, so the picture is built from a memory
                ' stream rather than opened from the file path. prtxtPhoto is set only after the
                ' image loads, so a failed load leaves it unchanged.
                Dim bits As Byte() = My.Computer.FileSystem.ReadAllBytes(Apppath & "\Image\" & PuIMGLOG_004)
                Dim memory As New IO.MemoryStream(bits)
                PictureBox1.Image = Image.FromStream(memory)
                prtxtPhoto = Apppath & "\Image\" & PuIMGLOG_004
            Catch ex As Exception
                PictureBox1.Image = Nothing
            End Try
        End If

        ' The default distance is written only when the stored global converts to zero; otherwise
        ' the text box keeps its current contents.
        If CDBL_X(PuC174) = 0 Then txtC174.Text = "60"       '兩聯列印上下列印距離
        If CDBL_X(PuC175) = 0 Then txtC175.Text = "60"       '兩聯列印上下列印距離

        ' If either credential box is blank after trimming, easy send is checked.
        If txtUPW.Text.Trim = "" Or txtEmail.Text.Trim = "" Then
            ckEzSend.Checked = True
        Else
            ckEzSend.Checked = False
        End If

        ' The listed boxes are passed with ImeMode.Disable, and the remaining text boxes with
        ' ImeMode.OnHalf.
        ImeSet(Me, "TextBox", ImeMode.OnHalf, "txtEmail,txtUID,txtUPW,txtTestMail,txtC90,txtC91,TextBoxCELL,txtC215", ImeMode.Disable)

        Select Case strfrm
            Case "9", "10.2", "10.1"
                LinkLabel4.Visible = True
            Case Else
                LinkLabel4.Visible = False
        End Select

    End Sub

    Private Sub subsetData()
        ' The code/label arrays are kept in step by index and reused for each combo, overwritten
        ' before every ComboListsNotDB call.
        Dim Msdata(1) As String
        Dim Msname(1) As String

        Msdata(0) = "A" : Msname(0) = "收件人"
        Msdata(1) = "B" : Msname(1) = "不顯示"
        Call ComboListsNotDB(ComboT1, Msdata, Msname)
        Call ComboListsNotDB(ComboM1, Msdata, Msname)
        Call ComboListsNotDB(ComboMsg, Msdata, Msname)

        Msdata(0) = "A" : Msname(0) = "顯示物流"
        Msdata(1) = "B" : Msname(1) = "不顯示"
        Call ComboListsNotDB(ComboM5, Msdata, Msname)

        Msdata(0) = "A" : Msname(0) = "顯示物流單號"
        Msdata(1) = "B" : Msname(1) = "不顯示"
        Call ComboListsNotDB(ComboM6, Msdata, Msname)

        Msdata(0) = "A" : Msname(0) = "E-mail"
        Msdata(1) = "B" : Msname(1) = "不顯示"
        Call ComboListsNotDB(ComboMsg1, Msdata, Msname)

        Select Case strfrm
            Case "3"
                ' ReDim without Preserve discards the earlier pairs, and codes 3 and 9 widen
                ' ComboM2 to four choices, from A to D.
                ReDim Msdata(3)
                ReDim Msname(3)
                Msdata(0) = "A" : Msname(0) = "訂單編號"
                Msdata(1) = "B" : Msname(1) = "不顯示"
                Msdata(2) = "C" : Msname(2) = "訂單金額"
                Msdata(3) = "D" : Msname(3) = "訂單編號及訂單金額"
                Call ComboListsNotDB(ComboM2, Msdata, Msname)
            Case "9"
                ReDim Msdata(3)
                ReDim Msname(3)
                Msdata(0) = "A" : Msname(0) = "銷售編號"
                Msdata(1) = "B" : Msname(1) = "不顯示"
                Msdata(2) = "C" : Msname(2) = "銷售金額"
                Msdata(3) = "D" : Msname(3) = "銷售編號及銷售金額"
                Call ComboListsNotDB(ComboM2, Msdata, Msname)
            Case "10.1", "10.2"
                ReDim Msdata(1)
                ReDim Msname(1)
                Msdata(0) = "A" : Msname(0) = "銷售單號"
                Msdata(1) = "B" : Msname(1) = "不顯示"
                Call ComboListsNotDB(ComboM2, Msdata, Msname)
            Case Else
                ReDim Msdata(1)
                ReDim Msname(1)
                Msdata(0) = "A" : Msname(0) = "單號"
                Msdata(1) = "B" : Msname(1) = "不顯示"
                Call ComboListsNotDB(ComboM2, Msdata, Msname)
        End Select

        ' Called only after every combo has its item list.
        Call SubShowData()

    End Sub

    Private Sub subSetBackColor()
        txtE1.BackColor = UnLockColor
        txtEmail.BackColor = UnLockColor
        txtMsg1.BackColor = UnLockColor
        txtMsg2.BackColor = UnLockColor
        txtT1.BackColor = UnLockColor
        txtT2.BackColor = UnLockColor
        txtUID.BackColor = UnLockColor
        txtUPW.BackColor = UnLockColor
        txtUSN.BackColor = UnLockColor
        txtTestMail.BackColor = UnLockColor
        TextBoxCELL.BackColor = UnLockColor
        txtM1.BackColor = UnLockColor
        txtM2.BackColor = UnLockColor
        txtM3.BackColor = UnLockColor
        ComboM1.BackColor = UnLockColor
        ComboM2.BackColor = UnLockColor
        ComboM5.BackColor = UnLockColor
        ComboM6.BackColor = UnLockColor
        ComboT1.BackColor = UnLockColor

        ComboMsg.BackColor = UnLockColor
        ComboMsg1.BackColor = UnLockColor

        ' The two file-path boxes use SelectColor, while every other input here gets UnLockColor.
        txtFile1.BackColor = SelectColor
        txtFile2.BackColor = SelectColor
        txtC215.BackColor = UnLockColor
        txtFname.BackColor = UnLockColor
        txtC174.BackColor = UnLockColor
        txtC175.BackColor = UnLockColor

    End Sub

End Class
