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
            Sub() ComboC109_SelectionChangeCommitted(ComboC109, EventArgs.Empty), Sub() ComboC794_SelectionChangeCommitted(ComboC794, EventArgs.Empty)}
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

    ''' <summary>The card machine's settings (信用卡機 設定).</summary>
    Private Sub LinkLabel15_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel15.LinkClicked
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
End Class
