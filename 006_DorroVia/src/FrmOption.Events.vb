Partial Public Class FrmOption
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills every option control from the stored values as FrmOptionPos's Load does: the lists first (setcombobox), then each
    ''' ComboCnnn / TxtCnnn from its PuCnnn, the company data and the logo, the page the caller asks for (auto_index), this
    ''' computer's own copy (ini section FrmOption, written by the save) and the dependent controls of the choices made.
    ''' </summary>
    Private Sub FrmOption_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If InStr_fw(Me.Text, Me.Name) = 0 Then Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = AppFromIcon()
        Call SetFontSize(Me)
        If PubDBType = "MSSQL" Then
            '兩位小數之單位: only then the places of decimals are a choice (LinkLabC11)
            prileC11 = AdoConn1.GetData(AdoConn1, "SELECT top 1 TABLE_NAME FROM INFORMATION_SCHEMA.COLUMNS WHERE DATA_TYPE ='decimal' and NUMERIC_SCALE=2", False).Trim <> ""
            LinkLabC11.Visible = prileC11
        Else
            prileC11 = True
            LinkLabC11.Visible = False
        End If
        LabC11.Visible = Not LinkLabC11.Visible
        Call setcombobox()
        pri_ShowSettings(Me)
        TxtA01.Text = PuStoreName
        TxtC03.Text = PuStorePhone
        TxtC04.Text = PuStoreMail
        TxtC01.Text = PuStoreZip
        TxtC02.Text = PuStoreAddess
        TxtC05.Text = PuStoreUser
        CheckBoxC07.Checked = (puStorePrSaDef & "" = "Y")
        ComboC08.SelectedValue = puStoreSaleType
        ComboC09.SelectedValue = IIf(PubItemImageShow, "Y", "N")
        ckC709.Checked = (PuC709 & "" = "A")
        ComboBIG.SelectedValue = PuCBIG
        prtxtPhoto = Apppath & "\Image\" & PuIMGLOG_001
        If My.Computer.FileSystem.FileExists(prtxtPhoto) Then
            PictureBox1.Image = Image.FromStream(New System.IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(prtxtPhoto)))
        Else
            PictureBox1.Image = Nothing : prtxtPhoto = ""
        End If
        ' The page asked for: the invoice set-up (V) on the hardware page, the sales slip printer (X, E, C) where the save sends the user.
        Select Case auto_index
            Case "V"
                TabControl5.SelectedTab = TabPageHD : TabControl4.SelectedTab = TabPageHDD
                LL06.Visible = False : Timermsg.Enabled = True
            Case "X", "E", "C"
                TabControl5.SelectedTab = TabPageHD : TabControl4.SelectedTab = TabPagePRN
                If auto_index = "X" Then LL06_1.Visible = False : Timer1.Enabled = True
        End Select
        pub_ini_Settings(Me, "FrmOption", False)
        For Each h As Action In New Action() {
            Sub() ComboC08_SelectionChangeCommitted(ComboC08, EventArgs.Empty), Sub() ComboC19_SelectionChangeCommitted(ComboC19, EventArgs.Empty),
            Sub() ComboC22_SelectionChangeCommitted(ComboC22, EventArgs.Empty), Sub() ComboC703_SelectionChangeCommitted(ComboC703, EventArgs.Empty),
            Sub() ComboC237_SelectionChangeCommitted(ComboC237, EventArgs.Empty), Sub() ComboC121_SelectionChangeCommitted(ComboC121, EventArgs.Empty),
            Sub() ComboC157_SelectionChangeCommitted(ComboC157, EventArgs.Empty), Sub() ComboC231_SelectionChangeCommitted(ComboC231, EventArgs.Empty),
            Sub() ComboC13_SelectionChangeCommitted(ComboC13, EventArgs.Empty), Sub() ComboC53_SelectionChangeCommitted(ComboC53, EventArgs.Empty),
            Sub() ComboC321_SelectionChangeCommitted(ComboC321, EventArgs.Empty), Sub() ComboC26_SelectionChangeCommitted(ComboC26, EventArgs.Empty),
            Sub() ComboC60_SelectionChangeCommitted(ComboC60, EventArgs.Empty), Sub() ComboC280_SelectionChangeCommitted(ComboC280, EventArgs.Empty),
            Sub() ComboC109_SelectionChangeCommitted(ComboC109, EventArgs.Empty), Sub() ComboC794_SelectionChangeCommitted(ComboC794, EventArgs.Empty),
            Sub() pri_ShowDependents()}
            h()
        Next
    End Sub

    ''' <summary>Each ComboCnnn / TxtCnnn under parent shows the setting PuCnnn (a code stored as a number is matched as a whole number).</summary>
    Private Sub pri_ShowSettings(ByVal parent As Control)
        For Each c As Control In parent.Controls
            Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(c.Name, "^(?:Txt|Combo)C(\d+)$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim f As System.Reflection.FieldInfo = If(m.Success, GetType(Fun_Days).GetField("PuC" & m.Groups(1).Value, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.IgnoreCase), Nothing)
            If f IsNot Nothing Then
                Dim v As String = f.GetValue(Nothing) & ""
                Dim cb As ComboBox = TryCast(c, ComboBox)
                If cb Is Nothing Then
                    c.Text = v
                Else
                    cb.SelectedValue = v
                    If cb.SelectedIndex < 0 AndAlso IsNumeric(v) Then cb.SelectedValue = CStr(CINT_X(v))
                End If
            ElseIf c.HasChildren Then
                pri_ShowSettings(c)
            End If
        Next
    End Sub

    ''' <summary>Another warehouse's settings: its options are loaded and shown (FormClosed puts the warehouse in use back).</summary>
    Private Sub ComboWarehouse_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboWarehouse.SelectionChangeCommitted
        If ComboWarehouse.SelectedValue & "" = "" OrElse ComboWarehouse.SelectedValue & "" = PuWarehouse Then Exit Sub
        PuWarehouse = ComboWarehouse.SelectedValue & ""
        fun_LoadOption(AdoConn1, New DataTable)
        fun_LoadStoreOption(AdoConn1)
        Call FrmOption_Load(Me, EventArgs.Empty)
    End Sub

    ''' <summary>Whether services are sold (C110) is asked only in the goods-first mode (C08 "B"), as on FrmOptionPos.</summary>
    Private Sub ComboC08_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC08.SelectionChangeCommitted
        lblC110.Visible = (ComboC08.SelectedValue & "" = "B")
        ComboC110.Visible = lblC110.Visible
    End Sub

    ''' <summary>No services sold (C110 "A") leaves no use for tickets (C141), as the save sets.</summary>
    Private Sub ComboC110_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC110.SelectionChangeCommitted
        Call ComboC22_SelectionChangeCommitted(ComboC22, EventArgs.Empty)
    End Sub

    ''' <summary>The tax rate and whether prices include tax are asked only when sales tax is used (C19 "A").</summary>
    Private Sub ComboC19_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC19.SelectionChangeCommitted
        Select Case ComboC19.SelectedValue & ""
            Case "A", "B"
                TL20.Visible = (ComboC19.SelectedValue & "" = "A")
                TL21.Visible = TL20.Visible : TxtC20.Visible = TL20.Visible : ComboC21.Visible = TL20.Visible
        End Select
    End Sub

    ''' <summary>Stored value (C140) and tickets (C141) need prepayment (C22 "A"); without it both are closed ("A") as the save sets,
    ''' tickets also without services (C110 "A").</summary>
    Private Sub ComboC22_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC22.SelectionChangeCommitted
        ComboC140.Enabled = (ComboC22.SelectedValue & "" = "A")
        ComboC141.Enabled = ComboC140.Enabled AndAlso ComboC110.SelectedValue & "" <> "A"
        If Not ComboC140.Enabled Then ComboC140.SelectedValue = "A"
        If Not ComboC141.Enabled Then ComboC141.SelectedValue = "A"
        Call ComboC140_SelectionChangeCommitted(ComboC140, EventArgs.Empty)
        Call ComboC141_SelectionChangeCommitted(ComboC141, EventArgs.Empty)
    End Sub

    ''' <summary>The stored value's number change, reminder (C328), reward (C707) and C161 apply only with stored value in use (C140 "B").</summary>
    Private Sub ComboC140_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC140.SelectionChangeCommitted
        Dim b As Boolean = (ComboC140.SelectedValue & "" = "B")
        LinkLabelC140B.Visible = b : ComboC161.Visible = b
        lblC707.Visible = b : ComboC707.Visible = b
        LabC328.Visible = b : ComboC328.Visible = b
        Call ComboC707_SelectionChangeCommitted(ComboC707, EventArgs.Empty)
    End Sub

    ''' <summary>How tickets are deducted (C712) and their monthly use (C843) apply only with tickets in use (C141 "B").</summary>
    Private Sub ComboC141_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC141.SelectionChangeCommitted
        Dim b As Boolean = (ComboC141.SelectedValue & "" = "B")
        lblC712.Visible = b : ComboC712.Visible = b
        LblC843.Visible = b : ComboC843.Visible = b
    End Sub

    ''' <summary>The reward plans are set up only when the stored-value reward is shown and used (C707 "A").</summary>
    Private Sub ComboC707_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC707.SelectionChangeCommitted
        lkC707.Visible = ComboC707.Visible AndAlso ComboC707.SelectedValue & "" = "A"
    End Sub

    ''' <summary>Combined items are set up only when they are used (C703 "A").</summary>
    Private Sub ComboC703_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC703.SelectionChangeCommitted
        lkC703.Visible = (ComboC703.SelectedValue & "" = "A")
    End Sub

    ''' <summary>The invoice settings link shows only with invoices in use (C237 "B").</summary>
    Private Sub ComboC237_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC237.SelectionChangeCommitted
        LinkLabelINV.Visible = (ComboC237.SelectedValue & "" = "B")
    End Sub

    ''' <summary>The seat set-up link applies only with seats controlled (C121 "A").</summary>
    Private Sub ComboC121_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC121.SelectionChangeCommitted
        LinkC121.Visible = (ComboC121.SelectedValue & "" = "A")
    End Sub

    ''' <summary>Cash drawer (C157): B none; A on the invoice printer (its test), C on a COM port (port and test), D on the receipt printer (C392).</summary>
    Private Sub ComboC157_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC157.SelectionChangeCommitted
        Dim v As String = ComboC157.SelectedValue & ""
        BtnC74.Visible = (v = "A")
        lblC83.Visible = (v = "C") : ComboC83.Visible = (v = "C") : BtnC83.Visible = (v = "C")
        LabelC392.Visible = (v = "D") : ComboC392.Visible = (v = "D")
    End Sub

    ''' <summary>The customer display's port and texts (panC231) apply only when one is used (C231 "A").</summary>
    Private Sub ComboC231_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC231.SelectionChangeCommitted
        panC231.Visible = (ComboC231.SelectedValue & "" = "A")
    End Sub

    ''' <summary>Slip format (C13): the A4 printer (C14) unless Excel (F, Z) or label (X), lines a page (C44) for the A4 formats the save
    ''' checks (A, E, F); the item display (C43) offers the code alone (B) only on the receipt printers B and C, as setcombobox builds it.</summary>
    Private Sub ComboC13_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC13.SelectionChangeCommitted
        Dim v As String = ComboC13.SelectedValue & ""
        lblC14.Visible = Not (v = "F" OrElse v = "Z" OrElse v = "X") : ComboC14.Visible = lblC14.Visible
        lblC44.Visible = (v = "A" OrElse v = "E" OrElse v = "F") : txtC44.Visible = lblC44.Visible : lblC44R.Visible = lblC44.Visible
        Dim n As Integer = If(v = "B" OrElse v = "C", 4, 3)
        Dim keep As String = ComboC43.SelectedValue & ""
        ComboListsNotDB(ComboC43, New String() {"N", "Y", "A", "B"}.Take(n).ToArray, New String() {"商品名稱", "代碼+名稱", "條碼+名稱", "商品代碼"}.Take(n).ToArray)
        ComboC43.SelectedValue = If(sC43 <> "", sC43, keep)
        If ComboC43.SelectedIndex < 0 Then ComboC43.SelectedValue = "N"
    End Sub

    ''' <summary>The item display chosen, kept so that a change of the slip format (C13) can give it back.</summary>
    Private Sub ComboC43_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC43.SelectionChangeCommitted
        sC43 = ComboC43.SelectedValue & ""
    End Sub

    ''' <summary>Printing from several printers (C53 A/B/C = 1/2/3): the second (C70) and third (C71) printer, as the save requires them.</summary>
    Private Sub ComboC53_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC53.SelectionChangeCommitted
        Dim v As String = ComboC53.SelectedValue & ""
        lblC70.Visible = (v = "B" OrElse v = "C") : ComboC70.Visible = lblC70.Visible
        lblC71.Visible = (v = "C") : ComboC71.Visible = lblC71.Visible
    End Sub

    ''' <summary>The label printer (C345) is asked only when labels print with the slip (C321 A or C), as on FrmOptionPos.</summary>
    Private Sub ComboC321_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC321.SelectionChangeCommitted
        Label120.Visible = (ComboC321.SelectedValue & "" = "A" OrElse ComboC321.SelectedValue & "" = "C")
        ComboC345.Visible = Label120.Visible
    End Sub

    ''' <summary>Logistics (C108) can be used only with orders (C26 "A"), as the save requires.</summary>
    Private Sub ComboC26_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC26.SelectionChangeCommitted
        ComboC108.Enabled = (ComboC26.SelectedValue & "" = "A")
        If Not ComboC108.Enabled Then ComboC108.SelectedValue = "B"
    End Sub
    Private Sub ComboC108_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC108.SelectionChangeCommitted
        Call ComboC26_SelectionChangeCommitted(ComboC26, EventArgs.Empty)
    End Sub

    ''' <summary>Cash at once (C60 "B") fixes C46 to "B" and C12 to "Y", as the save sets them.</summary>
    Private Sub ComboC60_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC60.SelectionChangeCommitted
        Dim b As Boolean = (ComboC60.SelectedValue & "" = "B")
        If b Then ComboC46.SelectedValue = "B" : ComboC12.SelectedValue = "Y"
        ComboC46.Enabled = Not b : ComboC12.Enabled = Not b
    End Sub

    ''' <summary>The closing date (C282) applies only with the closing in use (C280 "A").</summary>
    Private Sub ComboC280_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC280.SelectionChangeCommitted
        Dim b As Boolean = (ComboC280.SelectedValue & "" = "A")
        txtC282.Visible = b : LabC280_2.Visible = b : LabC280_3.Visible = b
    End Sub

    ''' <summary>The places of the line amounts (C950) can't exceed those of the values (C11), as the save checks.</summary>
    Private Sub ComboC11_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC11.SelectionChangeCommitted
        If CINT_X(ComboC950.SelectedValue) > CINT_X(ComboC11.SelectedValue) Then ComboC950.SelectedValue = ComboC11.SelectedValue
    End Sub

    ''' <summary>The logo (PictureBox1): a click picks a picture, 清除 removes it; the save keeps it as PuIMGLOG_001.</summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click
        If ofd Is Nothing Then ofd = New OpenFileDialog With {.Filter = "Image|*.jpg;*.jpeg;*.png;*.bmp;*.gif"}
        If ofd.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        PictureBox1.Image = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(ofd.FileName)))
        prtxtPhoto = ofd.FileName
    End Sub
    Private Sub LinkLabel19_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel19.LinkClicked
        PictureBox1.Image = Nothing : prtxtPhoto = ""
    End Sub

    ''' <summary>Tests the cash drawer (ESC p) on the invoice printer's port (C157 A) or on this computer's port C83 (C157 C).</summary>
    Private Sub BtnC74_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnC74.Click
        pri_DrawerTest(PuC74)
    End Sub
    Private Sub BtnC83_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnC83.Click
        pri_DrawerTest(ComboC83.SelectedValue & "")
    End Sub
    Private Sub pri_DrawerTest(ByVal port As String)
        If port.Trim = "" Then MsgBox_fw("請先設定錢箱接孔") : Exit Sub
        Dim sp As New IO.Ports.SerialPort, r As String = ""
        Try
            Iv2_ready(sp, port, r)
            Iv2_sendall(sp, Chr(27) & "p" & Chr(0) & Chr(25) & Chr(250))
        Catch ex As Exception
            MsgBox_fw(ex.Message)
        Finally
            If sp.IsOpen Then sp.Close()
        End Try
    End Sub

    ''' <summary>Shows the two resting lines on the customer display at the port chosen (C227).</summary>
    Private Sub btnC227_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnC227.Click
        Dim old As String = PuC227, rErr As String = ""
        PuC227 = ComboC227.SelectedValue & ""
        POSLCD_PRINT(rErr, txtC229.Text, txtC230.Text)
        PuC227 = old
        If rErr <> "" Then MsgBox_fw(rErr)
    End Sub

    ''' <summary>發票設定: the invoice settings, told that the settings call them.</summary>
    Private Sub LinkLabelINV_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelINV.LinkClicked
        Dim f As New frmDSInvoiceSet
        f.Owner = Me
        f.Text = fw("發票設定")
        f.gHelp(Me.Name)
        f.Dispose()
    End Sub

    ''' <summary>組合商品設定, 儲值回饋設定 and 價格折扣 open the combined items, the reward plans and the discounts, as on FrmOptionPos.</summary>
    Private Sub lkC703_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lkC703.LinkClicked
        pri_ShowForm(New frmItemGroup)
    End Sub
    Private Sub lkC707_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lkC707.LinkClicked
        pri_ShowForm(New frmCostFeedback3)
    End Sub
    Private Sub LinkLabel6_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        pri_ShowForm(New frmMainSalesOff)
    End Sub
    Private Sub pri_ShowForm(ByVal f As Form)
        f.Owner = Me
        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>The help pages the POS screen's own menu opens: cash drawer P-07, customer display P-09.</summary>
    Private Sub LinkLabelC83_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelC83.LinkClicked
        frmHelp.gHelp("P-07")
    End Sub
    Private Sub LinkLabel7_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        frmHelp.gHelp("P-09")
    End Sub

    ''' <summary>Opened for the invoice set-up (auto_index V), 發票設定 is pointed at with a blinking "&lt;&lt; 按此" for five seconds.</summary>
    Private Sub Timermsg_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timermsg.Tick
        msg1 += 1
        LL06.Visible = Not LL06.Visible
        If msg1 >= 10 Then Timermsg.Enabled = False : msg1 = 0 : LL06.Visible = True
    End Sub

    ''' <summary>安裝多套: the panel for another installation folder opens and closes (X); the folder is browsed for and the shortcut's
    ''' name is asked only when a shortcut is made.</summary>
    Private Sub LinkLabel_new_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_new.LinkClicked
        panEZ.Visible = True
    End Sub
    Private Sub btnX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnX.Click
        panEZ.Visible = False
    End Sub
    Private Sub panEZ_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles panEZ.VisibleChanged
        Labelmsg.Visible = False
        Call ckPath_CheckedChanged(ckPath, EventArgs.Empty)
    End Sub
    Private Sub btnSet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSet.Click
        Using d As New FolderBrowserDialog
            If d.ShowDialog(Me) = DialogResult.OK Then txtPath.Text = d.SelectedPath
        End Using
    End Sub
    Private Sub ckPath_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckPath.CheckedChanged
        lblPath.Visible = ckPath.Checked : txtPathName.Visible = ckPath.Checked
    End Sub

    ''' <summary>The closing date (C282) is picked on the calendar, as the program's date boxes are.</summary>
    Private Sub txtC282_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txtC282.DoubleClick
        txtC282.Text = ShowHelp.SelectDate(txtC282.Text, "", False, False, False)
    End Sub

    ''' <summary>The explanations FrmOptionPos gives for the same two settings (C950, C951).</summary>
    Private Sub LinkLabC950_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabC950.LinkClicked
        Fun_Days.MsgBox_fw("適用於POS、報價單、訂單、銷售單及銷退單。", vbOKOnly, "")
    End Sub
    Private Sub LinkLabC951_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabC951.LinkClicked
        Fun_Days.GetWeb("https://www.vendor-help.example/teach/pic14.png", False)
    End Sub

    ''' <summary>The card machine's settings (信用卡機 設定), where the multi-payment machine (多元支付設定) is set up too.</summary>
    Private Sub LinkLabel15_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel15.LinkClicked, LinkLabel26.LinkClicked
        Dim f As New frmCCardSet
        f.Owner = Me
        f.gHelp(Me.Name)
        f.Dispose()
    End Sub

    ''' <summary>The document prints (C794-C798, C941, C942): A 自訂格式 prints the document's own Excel template, whose 設定 shows
    ''' only then.</summary>
    Private Sub ComboC794_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC794.SelectionChangeCommitted,
        ComboC795.SelectionChangeCommitted, ComboC796.SelectionChangeCommitted, ComboC797.SelectionChangeCommitted, ComboC798.SelectionChangeCommitted,
        ComboC941.SelectionChangeCommitted, ComboC942.SelectionChangeCommitted
        For Each c As ComboBox In New ComboBox() {ComboC794, ComboC795, ComboC796, ComboC797, ComboC798, ComboC941, ComboC942}
            Me.Controls.Find("LinkLabel" & c.Name.Substring(5), True)(0).Visible = (c.SelectedValue & "" = "A")
        Next
    End Sub
    ''' <summary>設定 of the purchase order (TBB022), the foreign one (TBB022Q) and the receipt of goods (TBB014): their templates.</summary>
    Private Sub LinkLabelC796_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelC796.LinkClicked
        pri_Template("TBB022")
    End Sub
    Private Sub LinkLabelC797_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelC797.LinkClicked
        pri_Template("TBB022Q")
    End Sub
    Private Sub LinkLabelC798_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelC798.LinkClicked
        pri_Template("TBB014")
    End Sub
    Private Sub pri_Template(ByVal tb As String)
        Dim f As New afrmTExcel
        f.Owner = Me
        f.gHelp(tb)
        f.Dispose()
    End Sub

    ''' <summary>設定登入帳號密碼: the accounts (frmUser) as the main screen opens them, once the company has a valid Email for
    ''' forgotten passwords; otherwise the Email box is shown.</summary>
    Private Sub LinkLabelACC_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelACC.LinkClicked
        If PuStoreMail = "" OrElse CheckEmailTXT(PuStoreMail) = False Then
            MsgBox_fw(fw("若要設定帳號，設定 Email") & vbCrLf2 & fw("做為日後忘記密碼時的寄送信箱。"), MsgBoxStyle.OkOnly, "")
            TabControl5.SelectedTab = TabPage18 : TabControl3.SelectedTab = TabPage12
            TxtC04.Focus()
        Else
            frmUser.ShowDialog()
        End If
    End Sub

    ''' <summary>安裝目錄: the program's folder.</summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start(Apppath)
    End Sub

    ''' <summary>The rules below for the choices as loaded (Load runs them once the settings are shown).</summary>
    Private Sub pri_ShowDependents()
        Dim e As EventArgs = EventArgs.Empty
        ComboC101_SelectionChangeCommitted(ComboC101, e) : ComboC107_SelectionChangeCommitted(ComboC107, e) : ComboC118_SelectionChangeCommitted(ComboC118, e)
        ComboC162_SelectionChangeCommitted(ComboC162, e) : ComboC235_SelectionChangeCommitted(ComboC235, e) : ComboC263_SelectionChangeCommitted(ComboC263, e)
        ComboC51_SelectionChangeCommitted(ComboC51, e) : ComboC704_SelectionChangeCommitted(ComboC704, e) : ComboC708_SelectionChangeCommitted(ComboC708, e)
        ComboC756_SelectionChangeCommitted(ComboC756, e) : ComboC766_SelectionChangeCommitted(ComboC766, e) : ComboC777_SelectionChangeCommitted(ComboC777, e)
        ComboC779_SelectionChangeCommitted(ComboC779, e) : ComboC784_SelectionChangeCommitted(ComboC784, e) : ComboC837_SelectionChangeCommitted(ComboC837, e)
        ComboC840_SelectionChangeCommitted(ComboC840, e) : ComboC875_SelectionChangeCommitted(ComboC875, e) : ComboC876_SelectionChangeCommitted(ComboC876, e)
        ComboC883_SelectionChangeCommitted(ComboC883, e) : ComboC958_SelectionChangeCommitted(ComboC958, e) : ComboC776_SelectionChangeCommitted(ComboC776, e)
        ComboC884_SelectionChangeCommitted(ComboC884, e) : ComboC785_SelectionChangeCommitted(ComboC785, e)
    End Sub

    ''' <summary>Item units (C101 "A") and purchase units (C756 "A") are set up only when used, as the item screen shows them; the
    ''' sorting of specifications (LKC708) likewise with C708 "A".</summary>
    Private Sub ComboC101_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC101.SelectionChangeCommitted
        lblC101.Visible = (ComboC101.SelectedValue & "" = "A")
    End Sub
    Private Sub ComboC756_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC756.SelectionChangeCommitted
        LKC756.Visible = (ComboC756.SelectedValue & "" = "A")
    End Sub
    Private Sub ComboC708_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC708.SelectionChangeCommitted
        LKC708.Visible = (ComboC708.SelectedValue & "" = "A")
    End Sub

    ''' <summary>A document not used (A 使用, B 不使用) leaves the settings of its row without use: quotations (C107) their sending
    ''' and print, foreign quotations (C766) their print and places, foreign purchase orders (C875) their places, after-sales
    ''' follow-up (C777) the documents it follows.</summary>
    Private Sub ComboC107_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC107.SelectionChangeCommitted
        pri_EnableRow(ComboC107, ComboC198, ComboC794, LinkLabelC794)
    End Sub
    Private Sub ComboC766_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC766.SelectionChangeCommitted
        pri_EnableRow(ComboC766, ComboC795, LinkLabelC795, ComboC748)
    End Sub
    Private Sub ComboC875_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC875.SelectionChangeCommitted
        pri_EnableRow(ComboC875, ComboC749)
    End Sub
    Private Sub ComboC777_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC777.SelectionChangeCommitted
        pri_EnableRow(ComboC777, ComboC925, ComboC924)
    End Sub
    ''' <summary>The order reminder (C779 A 提醒) is of the orders chosen in C779Type.</summary>
    Private Sub ComboC779_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC779.SelectionChangeCommitted
        pri_EnableRow(ComboC779, ComboC779Type)
    End Sub
    ''' <summary>The purchase settings (PanelC704) apply only with purchase orders in use (C704 "A"); the suggestions' way and
    ''' formula only with suggestions in use (C51 "A").</summary>
    Private Sub ComboC704_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC704.SelectionChangeCommitted
        pri_EnableRow(ComboC704, PanelC704)
    End Sub
    Private Sub ComboC51_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC51.SelectionChangeCommitted
        pri_EnableRow(ComboC51, ComboC954, ComboC955)
        LKC51.Visible = (ComboC51.SelectedValue & "" = "A")
    End Sub
    ''' <summary>The POS screen (C118 "A"): whether it opens at the start (C145), the number of customers (C758) and its settings.</summary>
    Private Sub ComboC118_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC118.SelectionChangeCommitted
        pri_EnableRow(ComboC118, ComboC145, ComboC758)
        LinkLabelPOSSET.Visible = (ComboC118.SelectedValue & "" = "A")
    End Sub
    Private Sub pri_EnableRow(ByVal use As ComboBox, ByVal ParamArray ctls() As Control)
        For Each c As Control In ctls
            c.Enabled = (use.SelectedValue & "" = "A")
        Next
    End Sub

    ''' <summary>Reservations (C162 B 使用): their hours, interval and days ahead (panC162).</summary>
    Private Sub ComboC162_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC162.SelectionChangeCommitted
        panC162.Visible = (ComboC162.SelectedValue & "" = "B")
    End Sub
    ''' <summary>The range of the orders reminded of (C236) applies only with the reminder (C235 A 提醒).</summary>
    Private Sub ComboC235_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC235.SelectionChangeCommitted
        lblC236.Visible = (ComboC235.SelectedValue & "" = "A") : ComboC236.Visible = lblC236.Visible
    End Sub
    ''' <summary>The card machine is set up only when one is used (C263 "A").</summary>
    Private Sub ComboC263_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC263.SelectionChangeCommitted
        LinkLabel15.Visible = (ComboC263.SelectedValue & "" = "A")
    End Sub
    ''' <summary>The texts of the stock states (and their limits) apply only when the state is shown (C784 B 顯示庫存狀態).</summary>
    Private Sub ComboC784_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC784.SelectionChangeCommitted
        For Each c As Control In New Control() {txtC738, txtC739, txtC740, txtC801, txtC802}
            c.Enabled = (ComboC784.SelectedValue & "" = "B")
        Next
    End Sub
    ''' <summary>Processing at sale (C921) needs the processing work (C837 "A"); without it C921 is B 不使用.</summary>
    Private Sub ComboC837_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC837.SelectionChangeCommitted
        pri_EnableRow(ComboC837, ComboC921)
        If Not ComboC921.Enabled Then ComboC921.SelectedValue = "B"
    End Sub
    ''' <summary>Shelves are set up only when used (C840 A 使用).</summary>
    Private Sub ComboC840_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC840.SelectionChangeCommitted
        LinkLabel840.Visible = (ComboC840.SelectedValue & "" = "A")
    End Sub
    ''' <summary>E-commerce sales (C876 "A"): Shopee (C877) and momo (C878) can be used only then; otherwise both are B 不使用.</summary>
    Private Sub ComboC876_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC876.SelectionChangeCommitted
        pri_EnableRow(ComboC876, ComboC877, ComboC878)
        If Not ComboC877.Enabled Then ComboC877.SelectedValue = "B" : ComboC878.SelectedValue = "B"
        Call ComboC877_SelectionChangeCommitted(ComboC877, EventArgs.Empty)
    End Sub
    ''' <summary>Shopee in use (C877 A or C): its authorisation, logistics numbers, shipping and order lines.</summary>
    Private Sub ComboC877_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC877.SelectionChangeCommitted
        Dim b As Boolean = (ComboC877.SelectedValue & "" <> "B")
        LinkLabel20.Visible = b
        For Each c As Control In New Control() {ComboC885, Panel2, ComboC890}
            c.Enabled = b
        Next
    End Sub
    ''' <summary>授權設定: the shop's authorisation (Fun_AppAPI.pub_蝦皮授權設定).</summary>
    Private Sub LinkLabel20_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel20.LinkClicked
        pub_蝦皮授權設定(LinkLabel20.Text)
    End Sub
    ''' <summary>The history is computed only for the sale-time costs (C883 A or C), not the system default (B).</summary>
    Private Sub ComboC883_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC883.SelectionChangeCommitted
        LinkLabeC883.Visible = (ComboC883.SelectedValue & "" <> "B")
    End Sub
    ''' <summary>歷史資料計算: sale and return lines saved without a cost (C27) take their item's cost (TBA011.C34), the rule CostAvg1
    ''' gives a sale's lines, so the sale-time cost reports (C883 A or C) also cover the sales made before the switch.</summary>
    Private Sub LinkLabeC883_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabeC883.LinkClicked
        If MsgBox_fw(LinkLabeC883.Text & "?", MsgBoxStyle.YesNo) <> vbYes Then Exit Sub
        Try
            For Each tb As String In {"TBB011", "TBB011R"}
                Exec_SqlMSAC(AdoConn1, Ft_Update_Join(tb, "TBA011", "a.C27=b.C34", "a.C01=b.A01", Ft_IIF_Isnull("a.C27", "0") & "=0"))
            Next
            MsgBox_fw("完成")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub
    ''' <summary>The home-delivery API (C958 "A") is set up only when used.</summary>
    Private Sub ComboC958_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC958.SelectionChangeCommitted
        LinkLabel30.Visible = (ComboC958.SelectedValue & "" = "A")
    End Sub

    ''' <summary>The online stock chart (C776 A 使用) points at its texts below (編輯↓).</summary>
    Private Sub ComboC776_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC776.SelectionChangeCommitted
        LL08.Visible = (ComboC776.SelectedValue & "" = "A")
    End Sub
    ''' <summary>Transfer requests (C884 A 使用) bring the choice of the movement list beside them (C920).</summary>
    Private Sub ComboC884_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC884.SelectionChangeCommitted
        pri_EnableRow(ComboC884, ComboC920)
    End Sub
    ''' <summary>Lines kept in the order typed (C785 B) can take a new line below the one chosen (C944); sorted lines can't.</summary>
    Private Sub ComboC785_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC785.SelectionChangeCommitted
        ComboC944.Enabled = (ComboC785.SelectedValue & "" = "B")
    End Sub
    ''' <summary>架位設定: the shelves of this site, where shelves are added.</summary>
    Private Sub LinkLabel840_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel840.LinkClicked
        Dim f As New sHelpStand, a() As String = Nothing, n() As String = Nothing
        f.Owner = Me
        f.gHelp(PuWarehouse, a, n)
    End Sub

    ''' <summary>※列印內容設定: the print contents (PanelS41) open with the box and close with X.</summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox2.CheckedChanged
        PanelS41.Visible = CheckBox2.Checked
        If PanelS41.Visible Then PanelS41.BringToFront()
    End Sub
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        CheckBox2.Checked = False
    End Sub
    ''' <summary>簽收欄: the signature line the documents print, added to the footer (頁尾加印).</summary>
    Private Sub btnPrnS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrnS.Click
        txtC76.Text = If(txtC76.Text = "", "", txtC76.Text & vbCrLf) & fw("簽    收 ______________")
    End Sub

    ''' <summary>Opened for the logistics slips (auto_index X), 超商取貨列印設定 is pointed at with a blinking "&lt;&lt; 按此".</summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        msg1 += 1
        LL06_1.Visible = Not LL06_1.Visible
        If msg1 >= 10 Then Timer1.Enabled = False : msg1 = 0 : LL06_1.Visible = True
    End Sub

    ''' <summary>The screens the links name.</summary>
    Private Sub LKC51_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LKC51.LinkClicked
        pri_ShowForm(New frmInvtryAutoQty)
    End Sub
    Private Sub LKC708_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LKC708.LinkClicked
        pri_ShowForm(New frmItemSizeSort)
    End Sub
    Private Sub LinkLabelC140B_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelC140B.LinkClicked
        pri_ShowForm(New frmCardMain)
    End Sub
    Private Sub LinkLabelpicall_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelpicall.LinkClicked
        pri_ShowForm(New frmMainAsToMS_PIC2)
    End Sub
    Private Sub LinkLabelPOSSET_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelPOSSET.LinkClicked
        Dim f As New FrmOptionPos
        f.Owner = Me
        f.gHelp()
    End Sub
    Private Sub LinkLabel17_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel17.LinkClicked
        Dim fa As New frmMainprnSOp
        fa.gHelp("", PuWarehouse, "B", "")
    End Sub
    Private Sub LinkLabel30_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel30.LinkClicked
        Dim f As New frmLogisticsNoQuest, a() As String = Nothing
        f.Owner = Me
        f.gHelp(a)
    End Sub
    ''' <summary>設定據點: the sites of this login; the list of sites is read again.</summary>
    Private Sub LinkC109_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkC109.LinkClicked
        Dim f As New frmUserWH
        f.Owner = Me
        f.gHelp(PubLoginID, "")
        f.Dispose()
        ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL(""), "", Nothing)
        ComboWarehouse.SelectedValue = PuWarehouse
    End Sub
    ''' <summary>位置設定: the help page of the seat settings, as the POS screen's own menu opens it (P-04).</summary>
    Private Sub LinkC121_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkC121.LinkClicked
        frmHelp.gHelp("P-04")
    End Sub

    ''' <summary>The lists kept as phrases: the units of the items (TBA105) and of their purchase (TBA115), the ways of payment
    ''' (TBB009AC), whose usual one (C216) is chosen again from the list read anew.</summary>
    Private Sub lblC101_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lblC101.LinkClicked
        pri_Phrases("TBA105")
    End Sub
    Private Sub LKC756_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LKC756.LinkClicked
        pri_Phrases("TBA115")
    End Sub
    Private Sub LinkC60_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkC60.LinkClicked
        pri_Phrases("TBB009AC")
        Dim v As Object = ComboC216.SelectedValue
        ComboLists(ComboC216, "select A01 as cNo,C01 as cText from TBB009AC where A01 not in(" & SqlInsert("00000") & ")", "TextClear", Nothing)
        ComboC216.SelectedValue = v
    End Sub
    Private Sub pri_Phrases(ByVal tb As String)
        Dim f As New frmPhraseAll
        f.lblAcc.Text = tb
        pri_ShowForm(f)
    End Sub

    ''' <summary>修改出庫入庫用途分類: the names of the three uses of goods out (C719-C721) and in (C722-C724), kept at once.</summary>
    Private Sub lkC724_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lkC724.LinkClicked
        Dim d() As String = {"報廢", "消耗", "其他用途"}, v() As String = {PuC719, PuC720, PuC721, PuC722, PuC723, PuC724}
        For i As Integer = 0 To 5
            Dim s As String = InputBox(fw(If(i < 3, "商品出庫用途", "商品入庫用途")) & " " & (i Mod 3 + 1), Me.Text, If(v(i) = "", fw(d(i Mod 3)), v(i))).Trim
            If s = "" Then Exit Sub
            v(i) = s
        Next
        For i As Integer = 0 To 5
            UpTBA001("C" & (719 + i), v(i), False)
        Next
        PuC719 = v(0) : PuC720 = v(1) : PuC721 = v(2) : PuC722 = v(3) : PuC723 = v(4) : PuC724 = v(5)
    End Sub

    ''' <summary>將商品代碼位數修改到26碼: the item code columns widened to 26 characters in one transaction.</summary>
    Private Sub LinkLabel8_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        If MsgBox_fw(fw("是否將商品代碼位數修改到26碼?"), MsgBoxStyle.YesNo, "") <> MsgBoxResult.Yes Then Exit Sub
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
        Try
            Call Update10274_X_New(AdoConn1)
            Call Update10275_X_New(AdoConn1)
            AdoConn1.objCmd.Transaction.Commit()
            PuC730 = "26"
            MsgBox_fw("設定成功")
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox_fw(ex.Message)
        End Try
    End Sub

    ''' <summary>數值小數位 (shown while the database keeps amounts to two places, so only 0-2 are offered): asked, its two-place
    ''' decimal columns are widened to four, as frmMainAsToMS widens them for 3 or more places, and 0-4 places are offered.</summary>
    Private Sub LinkLabC11_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabC11.LinkClicked
        If MsgBox_fw(fw("是否開放 3、4 位小數?"), MsgBoxStyle.YesNo, "") <> MsgBoxResult.Yes Then Exit Sub
        Try
            For Each r As DataRow In SqlTableP(AdoConn1, "select TABLE_NAME,COLUMN_NAME from INFORMATION_SCHEMA.COLUMNS where DATA_TYPE='decimal' and NUMERIC_SCALE=2").Rows
                SqlExecP(AdoConn1, String.Format("ALTER TABLE {0} ALTER COLUMN {1} decimal(16,4) Null", r("TABLE_NAME"), r("COLUMN_NAME")))
            Next
            Dim v() As String = {"0", "1", "2", "3", "4"}, t() As String = v.Select(Function(x) x & " 位數").ToArray
            For Each c As ComboBox In {ComboC11, ComboC950}
                Dim old As Object = c.SelectedValue
                ComboListsNotDB(c, v, t)
                c.SelectedValue = old
            Next
            prileC11 = False : LinkLabC11.Visible = False : LabC11.Visible = True
        Catch ex As Exception
            MsgBox_fw(ex.Message)
        End Try
    End Sub

    ''' <summary>商品標籤: the label template printed with each sale (C321 A the first, C the second), as on FrmOptionPos.</summary>
    Private Sub LinkLabel29_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel29.LinkClicked
        Dim f As New afrmTExcel
        f.Owner = Me
        f.gHelp(If(ComboC321.SelectedValue & "" = "C", "TBA011_02", "TBA011_01"))
        f.Dispose()
    End Sub
    ''' <summary>設定 of the quotation (TBB009Q), the foreign one (TBB009QN), goods out (TBB018) and goods in (TBB020): their templates.</summary>
    Private Sub LinkLabelC794_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelC794.LinkClicked
        pri_Template("TBB009Q")
    End Sub
    Private Sub LinkLabelC795_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelC795.LinkClicked
        pri_Template("TBB009QN")
    End Sub
    Private Sub LinkLabelC941_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelC941.LinkClicked
        pri_Template("TBB018")
    End Sub
    Private Sub LinkLabelC942_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelC942.LinkClicked
        pri_Template("TBB020")
    End Sub

    ''' <summary>將本機圖片同步至其他電腦: "圖片同步中" shows, then (Timerpic) every picture of Apppath\Image is stored in the
    ''' database's ImageTable, from where the other computers take them (將其他電腦圖片同步至本機).</summary>
    Private Sub LinkLabelpic_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelpic.LinkClicked
        Labelpic_show.Visible = True : LinkLabelpic.Enabled = False
        Timerpic.Enabled = True
    End Sub
    Private Sub Timerpic_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timerpic.Tick
        Timerpic.Enabled = False
        Try
            Dim fs() As String = System.IO.Directory.GetFiles(Apppath & "\Image"), n As Integer = 0
            For Each f As String In fs
                If fun_fileUp("A", System.IO.Path.GetFileName(f), f, f) Then n += 1
            Next
            MsgBox_fw(fw("圖片同步完成") & " " & n & "/" & fs.Length)
        Catch ex As Exception
            MsgBox_fw(ex.Message)
        Finally
            Labelpic_show.Visible = False : LinkLabelpic.Enabled = True
        End Try
    End Sub

    ''' <summary>確定執行: the program's folder copied to the new one (which must be another), with a desktop shortcut when asked.</summary>
    Private Sub btnRun_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRun.Click
        Dim d As String = txtPath.Text.Trim.TrimEnd("\"c), msg As String = ""
        If d = "" OrElse String.Equals(d, Apppath.TrimEnd("\"c), StringComparison.OrdinalIgnoreCase) Then MsgBox_fw(Label83.Text) : Exit Sub
        If ckPath.Checked AndAlso txtPathName.Text.Trim = "" Then MsgBox_fw(lblPath.Text) : txtPathName.Focus() : Exit Sub
        Labelmsg.Visible = True : Labelmsg.Refresh()
        Dim ok As Boolean = copy_dir(Apppath, d, msg)
        If ok AndAlso ckPath.Checked Then ok = add_desk(d, System.IO.Path.GetFileName(Application.ExecutablePath), txtPathName.Text.Trim, msg)
        Labelmsg.Visible = False
        If ok Then MsgBox_fw("設定成功") : panEZ.Visible = False Else MsgBox_fw(msg)
    End Sub

    ''' <summary>The remote help and monitor, as the error screen offers them: AnyDesk, TeamViewer (downloaded when missing), its
    ''' download, the resource monitor.</summary>
    Private Sub LinkLabel12_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel12.LinkClicked
        fun_AnyDesk_Start()
    End Sub
    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        If My.Computer.FileSystem.FileExists(Apppath & "\TV.exe") OrElse frmDownTV.gHelp("TV", ".exe", "遠端控管下載中................", "", "", "", True, 0) Then
            Shell("TV ", AppWinStyle.NormalNoFocus)
        End If
    End Sub
    Private Sub LinkLabel9_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        GetWeb(pubhttpMain & "TEAM.EXE", False)
    End Sub
    Private Sub LinkLabel14_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel14.LinkClicked
        Process.Start("resmon.exe")
    End Sub

    ''' <summary>The pages of the maker's site the main screen opens: contact (連繫我們), the enterprise zone for the account, its
    ''' password and computers, its sign-out of computers (Zone 4), the hardware FAQ.</summary>
    Private Sub LinkLabel24_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel24.LinkClicked
        GetWeb(pubhttpMain & "contact.aspx?cNo=" & PubMyID, False)
    End Sub
    Private Sub LinkLabel18_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel18.LinkClicked, LinkLabel21.LinkClicked, LinkLabel22.LinkClicked
        GetWeb(pubhttpMain & "EnterpriseLogin.aspx?busid=" & PubMSCompUser & "&cuname=" & My.Computer.Name, False)
    End Sub
    Private Sub LinkLabel23_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel23.LinkClicked
        GetWeb(pubhttpMain & "EnterpriseZone.aspx?Zone=4&bid=" & PubMSCompUser & "&sys=" & PubMS_SysKEY, False)
    End Sub
    Private Sub LinkLabel27_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel27.LinkClicked
        GetWeb(pubhttpMain & "EZfaq.aspx?VID=I", False)
    End Sub

    ''' <summary>說明, the "?" beside a setting and the explanations (計算說明, 銷退單歷史銷售價格, 電子發票說明): this screen's help
    ''' page, told which link asked.</summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked,
        LinkLabel2.LinkClicked, LinkLabel10.LinkClicked, LinkLabel11.LinkClicked, LinkLabel13.LinkClicked, LinkLabel16.LinkClicked,
        LinkLabel25.LinkClicked, LinkLabel28.LinkClicked, LKC756b.LinkClicked, lkC715.LinkClicked, LinkLabelcost.LinkClicked,
        LinkLabelC910.LinkClicked, LinkLabelINV_STEP.LinkClicked
        frmHelp.gHelp(Me.Name, CType(sender, Control).Name, "")
    End Sub
End Class
