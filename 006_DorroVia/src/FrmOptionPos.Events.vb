Partial Public Class FrmOptionPos
    Inherits System.Windows.Forms.Form

    ''' <summary>Whether services are sold (C110) is asked only in the goods-first mode (C08 "B"); service-first always sells them.</summary>
    Private Sub ComboC08_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC08.SelectionChangeCommitted
        lblC110.Visible = (ComboC08.SelectedValue & "" = "B")
        ComboC110.Visible = lblC110.Visible
    End Sub

    ''' <summary>No services sold (C110 "A") leaves no use for tickets (C141), as the save of FrmOption sets.</summary>
    Private Sub ComboC110_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC110.SelectionChangeCommitted
        Call ComboC22_SelectionChangeCommitted(ComboC22, EventArgs.Empty)
    End Sub

    ''' <summary>The tax rate and whether prices include tax are asked only when sales tax is used (C19 "A").</summary>
    Private Sub ComboC19_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC19.SelectionChangeCommitted
        Select Case ComboC19.SelectedValue & ""
            Case "A", "B"
                TL20.Visible = (ComboC19.SelectedValue & "" = "A")
                TL21.Visible = TL20.Visible
                TxtC20.Visible = TL20.Visible
                ComboC21.Visible = TL20.Visible
        End Select
    End Sub

    ''' <summary>Stored value (C140) and tickets (C141) need prepayment (C22 "A"); without it both are closed ("A"), tickets also
    ''' without services (C110 "A").</summary>
    Private Sub ComboC22_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC22.SelectionChangeCommitted
        ComboC140.Enabled = (ComboC22.SelectedValue & "" = "A")
        ComboC141.Enabled = ComboC140.Enabled AndAlso ComboC110.SelectedValue & "" <> "A"
        If Not ComboC140.Enabled Then ComboC140.SelectedValue = "A"
        If Not ComboC141.Enabled Then ComboC141.SelectedValue = "A"
        Call ComboC140_SelectionChangeCommitted(ComboC140, EventArgs.Empty)
        Call ComboC141_SelectionChangeCommitted(ComboC141, EventArgs.Empty)
    End Sub

    ''' <summary>The stored-value reward (C707) and invoice (C165) apply only with stored value in use (C140 "B").</summary>
    Private Sub ComboC140_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC140.SelectionChangeCommitted
        Dim b As Boolean = (ComboC140.SelectedValue & "" = "B")
        lblC707.Visible = b : ComboC707.Visible = b
        lblC165.Visible = b : ComboC165.Visible = b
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

    ''' <summary>Invoices (C237 "B" 使用): how they print (C120), open (C241) and their settings link show only then.</summary>
    Private Sub ComboC237_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC237.SelectionChangeCommitted
        Dim b As Boolean = (ComboC237.SelectedValue & "" = "B")
        LabelC120.Visible = b : ComboC120.Visible = b : LinkLabelINV.Visible = b
        Label87.Visible = b : ComboC241.Visible = b
        If b Then
            Call ComboC120_SelectionChangeCommitted(ComboC120, EventArgs.Empty)
        Else
            ComboC320.Visible = False
            LabC320.Visible = False
        End If
    End Sub

    ''' <summary>The mobile-carrier scan (C320) depends on C120 too, so the C241 rule runs again.</summary>
    Private Sub ComboC120_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC120.SelectionChangeCommitted
        Call ComboC241_SelectionChangeCommitted(ComboC241, EventArgs.Empty)
    End Sub

    ''' <summary>The seat settings (PanelBK) and the seat set-up link apply only with seats controlled (C121 "A").</summary>
    Private Sub ComboC121_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC121.SelectionChangeCommitted
        PanelBK.Visible = (ComboC121.SelectedValue & "" = "A")
        LinkC121.Visible = PanelBK.Visible
    End Sub

    ''' <summary>The default time limit (C93), the warning before it (C92) and its mark (C142) apply only with a time limit (C125 "A").</summary>
    Private Sub ComboC125_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC125.SelectionChangeCommitted
        Dim b As Boolean = (ComboC125.SelectedValue & "" = "A")
        lblC93a.Visible = b : txtC93.Visible = b : lblC93b.Visible = b
        lblC92a.Visible = b : txtC92.Visible = b : lblC92b.Visible = b
        lblC142.Visible = b : ComboC142.Visible = b
    End Sub

    ''' <summary>The service charge rate (C94) is asked only when a service charge is taken (C128 "A").</summary>
    Private Sub ComboC128_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC128.SelectionChangeCommitted
        lblC94a.Visible = (ComboC128.SelectedValue & "" = "A")
        txtC94.Visible = lblC94a.Visible
    End Sub

    ''' <summary>One slip per item (C208) is a choice of the receipt formats B and C; labels (D) print through the label layout.</summary>
    Private Sub ComboC130_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC130.SelectionChangeCommitted
        LabelC208.Visible = (ComboC130.SelectedValue & "" <> "D")
        ComboC208.Visible = LabelC208.Visible
    End Sub

    ''' <summary>Service print-outs one to three: the label format (D) takes the characters a line (C297-C299), the receipt formats
    ''' one slip per item (C377-C379).</summary>
    Private Sub ComboC374_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC374.SelectionChangeCommitted
        pri_ServicePrnSet(ComboC374, LabC297, ComboC297, Label37, ComboC377)
    End Sub
    Private Sub ComboC375_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC375.SelectionChangeCommitted
        pri_ServicePrnSet(ComboC375, LabC298, ComboC298, Label42, ComboC378)
    End Sub
    Private Sub ComboC376_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC376.SelectionChangeCommitted
        pri_ServicePrnSet(ComboC376, LabC299, ComboC299, Label53, ComboC379)
    End Sub
    Private Sub pri_ServicePrnSet(ByVal cFormat As ComboBox, ByVal lLine As Label, ByVal cLine As ComboBox, ByVal lEach As Label, ByVal cEach As ComboBox)
        Dim d As Boolean = (cFormat.SelectedValue & "" = "D")
        lLine.Visible = d : cLine.Visible = d
        lEach.Visible = Not d : cEach.Visible = Not d
    End Sub

    ''' <summary>Cash drawer (C157): B none; A on the invoice printer (its test), C on a COM port of this computer (port and test),
    ''' D on the receipt printer (C392); opening at payment (C112) whenever one is used.</summary>
    Private Sub ComboC157_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC157.SelectionChangeCommitted
        Dim v As String = ComboC157.SelectedValue & ""
        BtnC74.Visible = (v = "A")
        lblC83.Visible = (v = "C") : ComboC83.Visible = (v = "C") : BtnC83.Visible = (v = "C")
        LabelC392.Visible = (v = "D") : ComboC392.Visible = (v = "D")
        lblC112.Visible = (v <> "B") : ComboC112.Visible = (v <> "B")
    End Sub

    ''' <summary>The customer display's port and texts (panC231) apply only when one is used (C231 "A").</summary>
    Private Sub ComboC231_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC231.SelectionChangeCommitted
        panC231.Visible = (ComboC231.SelectedValue & "" = "A")
    End Sub

    ''' <summary>The time charge rates (PanelCount) apply only when time is charged (C251 "A").</summary>
    Private Sub ComboC251_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC251.SelectionChangeCommitted
        PanelCount.Visible = (ComboC251.SelectedValue & "" = "A")
    End Sub

    ''' <summary>The second screen's pictures, running text and video folder apply only when it is used (C316 "A").</summary>
    Private Sub ComboC316_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC316.SelectionChangeCommitted
        Dim b As Boolean = (ComboC316.SelectedValue & "" = "A")
        For Each c As Control In New Control() {LabPB, PictureBox1, LinkLabPB, LabPA, PictureBox2, LinkLabPA, LabC343, TxtC343,
                                                 LabC331, TxtC331, LabC344, TxtC344, btnC344, LinkLabel2}
            c.Visible = b
        Next
    End Sub

    ''' <summary>Receipt format (C13): the A4 printer (C14), several printers (C131) and lines a page (C44, A4 formats A/E/F) follow;
    ''' the item display list (C43) offers the code alone (B) only on the receipt printers B and C, as setcombobox builds it.</summary>
    Private Sub ComboC13_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC13.SelectionChangeCommitted
        Dim v As String = ComboC13.SelectedValue & ""
        Call subSetComboC13()
        Call subSetComboC131()
        lblC44.Visible = (v = "A" OrElse v = "E" OrElse v = "F") : txtC44.Visible = lblC44.Visible : lblC44R.Visible = lblC44.Visible
        Dim n As Integer = If(v = "B" OrElse v = "C", 4, 3)
        Dim keep As String = ComboC43.SelectedValue & ""
        ComboListsNotDB(Me.ComboC43, New String() {"N", "Y", "A", "B"}.Take(n).ToArray, New String() {"商品名稱", "代碼+名稱", "條碼+名稱", "商品代碼"}.Take(n).ToArray)
        ComboC43.SelectedValue = If(sC43 <> "", sC43, keep)
        If ComboC43.SelectedIndex < 0 Then ComboC43.SelectedValue = "N"
    End Sub

    ''' <summary>The item display chosen, kept so that a change of the receipt format (C13) can give it back.</summary>
    Private Sub ComboC43_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC43.SelectionChangeCommitted
        sC43 = ComboC43.SelectedValue & ""
    End Sub

    ''' <summary>Printing from several printers (C53 A/B/C = 1/2/3): the second (C70) and third (C71) printer are asked as needed.</summary>
    Private Sub ComboC53_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC53.SelectionChangeCommitted
        Dim v As String = ComboC53.SelectedValue & ""
        lblC70.Visible = (v = "B" OrElse v = "C") : ComboC70.Visible = lblC70.Visible
        lblC71.Visible = (v = "C") : ComboC71.Visible = lblC71.Visible
    End Sub

    ''' <summary>The purchase details from several printers (C131 B/C/D = 1/2/3): the second (C80) and third (C81) printer as needed.</summary>
    Private Sub ComboC131_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC131.SelectionChangeCommitted
        Dim v As String = ComboC131.SelectedValue & ""
        LabelC80.Visible = (v = "C" OrElse v = "D") : ComboC80.Visible = LabelC80.Visible
        LabelC81.Visible = (v = "D") : ComboC81.Visible = LabelC81.Visible
    End Sub

    ''' <summary>The purchase details' format and printers apply only when they print after the order (C132) or the checkout (C127).</summary>
    Private Sub ComboC127_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC127.SelectionChangeCommitted, ComboC132.SelectionChangeCommitted
        Dim b As Boolean = (ComboC127.SelectedValue & "" = "A" OrElse ComboC132.SelectedValue & "" = "A")
        For Each c As Control In PanelS23.Controls
            If c IsNot ComboC127 AndAlso c IsNot ComboC132 AndAlso c IsNot LabelC132 Then c.Enabled = b
        Next
    End Sub

    ''' <summary>The service print-outs (TabControl5) apply only when services print apart (C371 "A"), as Load shows.</summary>
    Private Sub ComboC371_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC371.SelectionChangeCommitted
        TabControl5.Visible = (ComboC371.SelectedValue & "" = "A")
    End Sub

    ''' <summary>The service notes' set-up help is offered only when service notes are used (C129 "A").</summary>
    Private Sub ComboC129_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC129.SelectionChangeCommitted
        LinkLabelC129.Visible = (ComboC129.SelectedValue & "" = "A")
    End Sub

    ''' <summary>Payment limited to one method (C246): the usual POS method (C304) is then that one and is not changed.</summary>
    Private Sub ComboC246_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC246.SelectionChangeCommitted, ComboC304.SelectionChangeCommitted
        Dim lim As String = ComboC246.SelectedValue & ""
        If lim <> "" Then ComboC304.SelectedValue = lim
        ComboC304.Enabled = (lim = "")
    End Sub

    ''' <summary>Time charge: "0" (不收) for the first period (C291) or the following ones (C293) leaves their amounts out.</summary>
    Private Sub ComboC291_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC291.SelectionChangeCommitted, ComboC293.SelectionChangeCommitted
        txtC292.Enabled = (ComboC291.SelectedValue & "" <> "0")
        txtC294.Enabled = (ComboC293.SelectedValue & "" <> "0")
        txtC295.Enabled = txtC294.Enabled
    End Sub

    ''' <summary>Another warehouse's settings: its options are loaded and shown (FormClosed puts the warehouse in use back).</summary>
    Private Sub ComboWarehouse_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboWarehouse.SelectionChangeCommitted
        If ComboWarehouse.SelectedValue & "" = "" OrElse ComboWarehouse.SelectedValue & "" = PuWarehouse Then Exit Sub
        PuWarehouse = ComboWarehouse.SelectedValue & ""
        fun_LoadOption(AdoConn1, New DataTable)
        fun_LoadStoreOption(AdoConn1)
        Call FrmOption_Load(Me, EventArgs.Empty)
    End Sub

    ''' <summary>確認設定: the checks of FrmOption's save for the settings shown here, then every setting shown is written to the
    ''' warehouse's (TBA001WH, TBA001WHM) and the shared settings (TBA001, TBA001M) in one transaction, with the two pictures and
    ''' this computer's copy, and the options are read again.</summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        If txtC76.Text.Length > 1900 Then MsgBox_fw("【帳單列印格式、內容】【頁尾加印】字數不得超過1900個字") : Exit Sub
        If Not IsNumeric(TxtC20.Text) Then MsgBox_fw("稅率設定錯誤，請使用小數點。例: 0.05") : Exit Sub
        If (ComboC321.SelectedValue & "" = "A" OrElse ComboC321.SelectedValue & "" = "C") AndAlso Trim(ComboC345.SelectedValue & "") = "" Then
            MsgBox_fw("【帳單列印】【商品標籤同步列印】" & vbCrLf2 & "設定為使用，標籤印表機，勿空白") : Exit Sub
        End If
        If CINT_X(ComboC950.SelectedValue) > CINT_X(ComboC11.SelectedValue) Then
            MsgBox_fw("明細金額小數位 不可大於 數值小數位")
            ComboC950.SelectedValue = ComboC11.SelectedValue
            Exit Sub
        End If
        If ComboC22.SelectedValue & "" <> "A" Then ComboC140.SelectedValue = "A" : ComboC141.SelectedValue = "A"
        If ComboC110.SelectedValue & "" = "A" Then ComboC141.SelectedValue = "A"
        If ComboC19.SelectedValue & "" = "B" Then ComboC21.SelectedValue = "B"
        Try
            Dim sb As New System.Text.StringBuilder
            pub_UpSettings(Me, "TBA001WH", "A01=" & SqlInsert(PuWarehouse), sb)
            pub_UpSettings(Me, "TBA001WHM", "A01=" & SqlInsert(PuWarehouse), sb)
            pub_UpSettings(Me, "TBA001", "", sb)
            pub_UpSettings(Me, "TBA001M", "", sb)
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            Try
                Exec_SqlMSAC(AdoConn1, sb, False, Nothing, Nothing)
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            SavePic(PictureBox1, prtxtPhoto, Apppath & "\Image\" & PuIMGLOG_005, PuIMGLOG_005)
            SavePic(PictureBox2, prtxtPhoto2, Apppath & "\Image\" & PuIMGLOG_006, PuIMGLOG_006)
            pub_ini_Settings(Me, "FrmOption", True)
            fun_LoadOption(AdoConn1, New DataTable)
            fun_LoadStoreOption(AdoConn1)
            prleFromOK = True
            Me.Close()
        Catch ex As Exception
            MsgBox_fw(ex.Message & " 存檔失敗!!")
        End Try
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

    ''' <summary>The folder of the second screen's advertising videos (C344).</summary>
    Private Sub btnC344_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnC344.Click
        If FolderBrowserDialog1.ShowDialog(Me) = DialogResult.OK Then TxtC344.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    ''' <summary>The second screen's left (PictureBox1) and right (PictureBox2) pictures: a click picks one, 清除圖片 removes it.</summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click
        pri_PickPic(ofd, PictureBox1, prtxtPhoto)
    End Sub
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox2.Click
        pri_PickPic(ofd2, PictureBox2, prtxtPhoto2)
    End Sub
    Private Sub pri_PickPic(ByRef d As OpenFileDialog, ByVal pic As PictureBox, ByRef path As String)
        If d Is Nothing Then d = New OpenFileDialog With {.Filter = "Image|*.jpg;*.jpeg;*.png;*.bmp;*.gif"}
        If d.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        pic.Image = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(d.FileName)))
        path = d.FileName
        Call SHOW_TEMP()
    End Sub
    Private Sub LinkLabPB_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabPB.LinkClicked
        PictureBox1.Image = Nothing : prtxtPhoto = "" : Call SHOW_TEMP()
    End Sub
    Private Sub LinkLabPA_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabPA.LinkClicked
        PictureBox2.Image = Nothing : prtxtPhoto2 = "" : Call SHOW_TEMP()
    End Sub

    ''' <summary>印出服務分類: the categories (TBA014) each service print-out prints, kept as "A01|A01" (C389-C391) with their
    ''' names shown as Load shows them; 取消分類 clears them.</summary>
    Private Sub LinkC389_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkC389.LinkClicked
        pri_PickTypes(TxtC389, LabC389)
    End Sub
    Private Sub LinkC390_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkC390.LinkClicked
        pri_PickTypes(TxtC390, LabC390)
    End Sub
    Private Sub LinkC391_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkC391.LinkClicked
        pri_PickTypes(TxtC391, LabC391)
    End Sub
    Private Sub LinkUnC389_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkUnC389.LinkClicked
        TxtC389.Text = "" : LabC389.Text = ""
    End Sub
    Private Sub LinkUnC390_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkUnC390.LinkClicked
        TxtC390.Text = "" : LabC390.Text = ""
    End Sub
    Private Sub LinkUnC391_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkUnC391.LinkClicked
        TxtC391.Text = "" : LabC391.Text = ""
    End Sub
    ''' <summary>The categories picked in frmSelectItemType, "value|@|name" each as gItemTypeAll_Prnfrom takes them.</summary>
    Private Sub pri_PickTypes(ByVal txt As TextBox, ByVal lab As Label)
        Dim f As New frmSelectItemType, ary() As String = Nothing
        Try
            f.Owner = Me
            If f.gHelp(ary) AndAlso ary IsNot Nothing AndAlso ary.Length > 0 AndAlso Trim(ary(0)) <> "" Then
                txt.Text = String.Join("|", ary.Select(Function(x) Split(x, "|@|")(0)))
                lab.Text = String.Join(";", ary.Select(Function(x) Split(x, "|@|")(1)))
            End If
        Catch ex As Exception
            MsgBox_fw(ex.Message)
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>發票設定: the invoice settings, told that the POS settings call them.</summary>
    Private Sub LinkLabelINV_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelINV.LinkClicked
        Dim f As New frmDSInvoiceSet
        f.Owner = Me
        f.Text = fw("發票設定")
        f.gHelp(Me.Name)
        f.Dispose()
    End Sub

    ''' <summary>The card machine's settings (信用卡機 設定) and 多元支付設定 (frmCCardSet holds the multi-payment channel too).</summary>
    Private Sub LinkLabel15_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel15.LinkClicked, LinkLabel26.LinkClicked
        Dim f As New frmCCardSet
        f.Owner = Me
        f.gHelp(Me.Name)
        f.Dispose()
    End Sub

    ''' <summary>The help pages the POS screen's own menu opens: cash drawer P-07, customer display P-09, service notes P-05.</summary>
    Private Sub LinkLabelC83_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelC83.LinkClicked
        frmHelp.gHelp("P-07")
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frmHelp.gHelp("P-09")
    End Sub
    Private Sub LinkLabelC129_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelC129.LinkClicked
        frmHelp.gHelp("P-05")
    End Sub
    ''' <summary>上傳規範 of the second screen's videos: this screen's help page, told which link asked (as FrmOption's explanations).</summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        frmHelp.gHelp(Me.Name, LinkLabel2.Name, "")
    End Sub
    ''' <summary>硬體設備…請點擊我: the maker's hardware FAQ (VID=I), as FrmOption opens it.</summary>
    Private Sub LinkLabel27_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel27.LinkClicked
        GetWeb(pubhttpMain & "EZfaq.aspx?VID=I", False)
    End Sub
    ''' <summary>簽收欄: the signature line the documents print, added to the footer (頁尾加印).</summary>
    Private Sub btnPrnS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrnS.Click
        txtC76.Text = If(txtC76.Text = "", "", txtC76.Text & vbCrLf) & fw("簽    收 ______________")
    End Sub

    ''' <summary>Load (from the seat screen) points at 位置設定 with a blinking "&lt;&lt; 按此" for five seconds.</summary>
    Private Sub Timermsg_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timermsg.Tick
        msg2 += 1
        LabelC121_MSG.Visible = Not LabelC121_MSG.Visible
        If msg2 >= 10 Then Timermsg.Enabled = False : msg2 = 0 : LabelC121_MSG.Visible = True
    End Sub

    ''' <summary>組合商品設定, 回饋方案設定 and 價格折扣 open the combined items, the reward plans and the discounts, as the item and
    ''' marketing screens open them.</summary>
    Private Sub lkC703_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lkC703.LinkClicked
        pri_ShowForm(New frmItemGroup)
    End Sub
    Private Sub lkC707_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lkC707.LinkClicked
        pri_ShowForm(New frmCostFeedback3)
    End Sub
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        pri_ShowForm(New frmMainSalesOff)
    End Sub
    Private Sub pri_ShowForm(ByVal f As Form)
        f.Owner = Me
        f.ShowDialog()
        f.Dispose()
    End Sub
    ''' <summary>位置設定: the help page of the seat settings, as the POS screen's own menu opens it (P-04).</summary>
    Private Sub LinkC121_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkC121.LinkClicked
        frmHelp.gHelp("P-04")
    End Sub

    ''' <summary>商品標籤: the label template printed with each sale (C321 A the first, C the second), as the label screen sets them up.</summary>
    Private Sub LinkLabel29_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel29.LinkClicked
        Dim f As New afrmTExcel
        f.Owner = Me
        f.gHelp(If(ComboC321.SelectedValue & "" = "C", "TBA011_02", "TBA011_01"))
        f.Dispose()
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
End Class
