<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSMails
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCLS = New System.Windows.Forms.Button()
        Me.gpMail = New System.Windows.Forms.GroupBox()
        Me.panMail = New System.Windows.Forms.Panel()
        Me.lblSend = New System.Windows.Forms.Label()
        Me.TextBoxCELL = New System.Windows.Forms.TextBox()
        Me.LabelCELL = New System.Windows.Forms.Label()
        Me.btnSMsg = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTestMail = New System.Windows.Forms.TextBox()
        Me.btnBC = New System.Windows.Forms.Button()
        Me.comboT2 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblSend2 = New System.Windows.Forms.Label()
        Me.Panel_sm = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lkbuy = New System.Windows.Forms.LinkLabel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnSendTest = New System.Windows.Forms.Button()
        Me.ckMsg = New System.Windows.Forms.CheckBox()
        Me.txtT3 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtT2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtT1 = New System.Windows.Forms.TextBox()
        Me.ComboT1 = New System.Windows.Forms.ComboBox()
        Me.Labeltitadd = New System.Windows.Forms.Label()
        Me.txtC215 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ckRemail = New System.Windows.Forms.CheckBox()
        Me.gpSet = New System.Windows.Forms.GroupBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.ckEzSend = New System.Windows.Forms.CheckBox()
        Me.txtUSN = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtUPW = New System.Windows.Forms.TextBox()
        Me.lblUPW = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtUID = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.gpMail.SuspendLayout()
        Me.panMail.SuspendLayout()
        Me.Panel_sm.SuspendLayout()
        Me.gpSet.SuspendLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCLS
        '
        Me.btnCLS.BackColor = System.Drawing.Color.Transparent
        Me.btnCLS.BackgroundImage = My.Resources.Resources.gray_icon
        Me.btnCLS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCLS.FlatAppearance.BorderSize = 0
        Me.btnCLS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCLS.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCLS.ForeColor = System.Drawing.Color.Black
        Me.btnCLS.Location = New System.Drawing.Point(685, 471)
        Me.btnCLS.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCLS.Name = "btnCLS"
        Me.btnCLS.Size = New System.Drawing.Size(87, 68)
        Me.btnCLS.TabIndex = 355
        Me.btnCLS.Text = "關閉"
        Me.btnCLS.UseVisualStyleBackColor = False
        '
        'gpMail
        '
        Me.gpMail.BackColor = System.Drawing.Color.Transparent
        Me.gpMail.Controls.Add(Me.panMail)
        Me.gpMail.Controls.Add(Me.comboT2)
        Me.gpMail.Controls.Add(Me.Button1)
        Me.gpMail.Controls.Add(Me.lblSend2)
        Me.gpMail.Controls.Add(Me.Panel_sm)
        Me.gpMail.Controls.Add(Me.btnSendTest)
        Me.gpMail.Controls.Add(Me.ckMsg)
        Me.gpMail.Controls.Add(Me.txtT3)
        Me.gpMail.Controls.Add(Me.Label1)
        Me.gpMail.Controls.Add(Me.txtT2)
        Me.gpMail.Controls.Add(Me.Label7)
        Me.gpMail.Controls.Add(Me.txtT1)
        Me.gpMail.Controls.Add(Me.ComboT1)
        Me.gpMail.Controls.Add(Me.Labeltitadd)
        Me.gpMail.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpMail.ForeColor = System.Drawing.Color.Black
        Me.gpMail.Location = New System.Drawing.Point(12, 140)
        Me.gpMail.Name = "gpMail"
        Me.gpMail.Size = New System.Drawing.Size(760, 313)
        Me.gpMail.TabIndex = 330
        Me.gpMail.TabStop = False
        Me.gpMail.Text = "Mail 內容"
        '
        'panMail
        '
        Me.panMail.BackgroundImage = My.Resources.Resources.bg1
        Me.panMail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panMail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panMail.Controls.Add(Me.lblSend)
        Me.panMail.Controls.Add(Me.TextBoxCELL)
        Me.panMail.Controls.Add(Me.LabelCELL)
        Me.panMail.Controls.Add(Me.btnSMsg)
        Me.panMail.Controls.Add(Me.Label9)
        Me.panMail.Controls.Add(Me.txtTestMail)
        Me.panMail.Controls.Add(Me.btnBC)
        Me.panMail.Location = New System.Drawing.Point(300, 113)
        Me.panMail.Name = "panMail"
        Me.panMail.Size = New System.Drawing.Size(362, 200)
        Me.panMail.TabIndex = 432
        Me.panMail.Visible = False
        '
        'lblSend
        '
        Me.lblSend.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblSend.ForeColor = System.Drawing.Color.Black
        Me.lblSend.Location = New System.Drawing.Point(111, 100)
        Me.lblSend.Name = "lblSend"
        Me.lblSend.Size = New System.Drawing.Size(147, 19)
        Me.lblSend.TabIndex = 618
        Me.lblSend.Text = "測試郵件傳送中..."
        Me.lblSend.Visible = False
        '
        'TextBoxCELL
        '
        Me.TextBoxCELL.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCELL.Location = New System.Drawing.Point(16, 109)
        Me.TextBoxCELL.Multiline = True
        Me.TextBoxCELL.Name = "TextBoxCELL"
        Me.TextBoxCELL.Size = New System.Drawing.Size(329, 32)
        Me.TextBoxCELL.TabIndex = 620
        '
        'LabelCELL
        '
        Me.LabelCELL.BackColor = System.Drawing.Color.Transparent
        Me.LabelCELL.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCELL.ForeColor = System.Drawing.Color.Black
        Me.LabelCELL.Location = New System.Drawing.Point(13, 82)
        Me.LabelCELL.Name = "LabelCELL"
        Me.LabelCELL.Size = New System.Drawing.Size(133, 24)
        Me.LabelCELL.TabIndex = 619
        Me.LabelCELL.Text = "手機號碼"
        Me.LabelCELL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSMsg
        '
        Me.btnSMsg.BackColor = System.Drawing.Color.Transparent
        Me.btnSMsg.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnSMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSMsg.FlatAppearance.BorderSize = 0
        Me.btnSMsg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSMsg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSMsg.ForeColor = System.Drawing.Color.Black
        Me.btnSMsg.Location = New System.Drawing.Point(245, 150)
        Me.btnSMsg.Name = "btnSMsg"
        Me.btnSMsg.Size = New System.Drawing.Size(102, 40)
        Me.btnSMsg.TabIndex = 357
        Me.btnSMsg.Text = "寄送"
        Me.btnSMsg.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(13, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(133, 24)
        Me.Label9.TabIndex = 355
        Me.Label9.Text = "收件EMail地址"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTestMail
        '
        Me.txtTestMail.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestMail.Location = New System.Drawing.Point(16, 44)
        Me.txtTestMail.Multiline = True
        Me.txtTestMail.Name = "txtTestMail"
        Me.txtTestMail.Size = New System.Drawing.Size(329, 32)
        Me.txtTestMail.TabIndex = 356
        '
        'btnBC
        '
        Me.btnBC.BackColor = System.Drawing.Color.Transparent
        Me.btnBC.BackgroundImage = My.Resources.Resources.gray_icon
        Me.btnBC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBC.FlatAppearance.BorderSize = 0
        Me.btnBC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBC.ForeColor = System.Drawing.Color.Black
        Me.btnBC.Location = New System.Drawing.Point(304, 4)
        Me.btnBC.Name = "btnBC"
        Me.btnBC.Size = New System.Drawing.Size(41, 36)
        Me.btnBC.TabIndex = 354
        Me.btnBC.Text = "X"
        Me.btnBC.UseVisualStyleBackColor = False
        '
        'comboT2
        '
        Me.comboT2.FormattingEnabled = True
        Me.comboT2.Location = New System.Drawing.Point(363, 61)
        Me.comboT2.Name = "comboT2"
        Me.comboT2.Size = New System.Drawing.Size(117, 26)
        Me.comboT2.TabIndex = 632
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.DimGray
        Me.Button1.Location = New System.Drawing.Point(706, 464)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 34)
        Me.Button1.TabIndex = 632
        Me.Button1.Text = "農曆"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'lblSend2
        '
        Me.lblSend2.BackColor = System.Drawing.Color.Transparent
        Me.lblSend2.ForeColor = System.Drawing.Color.Black
        Me.lblSend2.Location = New System.Drawing.Point(312, 18)
        Me.lblSend2.Name = "lblSend2"
        Me.lblSend2.Size = New System.Drawing.Size(147, 19)
        Me.lblSend2.TabIndex = 632
        Me.lblSend2.Text = "郵件傳送中..."
        Me.lblSend2.Visible = False
        '
        'Panel_sm
        '
        Me.Panel_sm.Controls.Add(Me.Label2)
        Me.Panel_sm.Controls.Add(Me.lkbuy)
        Me.Panel_sm.Controls.Add(Me.Label8)
        Me.Panel_sm.Location = New System.Drawing.Point(287, 250)
        Me.Panel_sm.Name = "Panel_sm"
        Me.Panel_sm.Size = New System.Drawing.Size(333, 35)
        Me.Panel_sm.TabIndex = 625
        '
        'Label2
        '
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(145, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 23)
        Me.Label2.TabIndex = 625
        Me.Label2.Text = "筆簡訊"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lkbuy
        '
        Me.lkbuy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lkbuy.LinkColor = System.Drawing.Color.Navy
        Me.lkbuy.Location = New System.Drawing.Point(66, 7)
        Me.lkbuy.Name = "lkbuy"
        Me.lkbuy.Size = New System.Drawing.Size(73, 23)
        Me.lkbuy.TabIndex = 624
        Me.lkbuy.TabStop = True
        Me.lkbuy.Text = "0"
        '
        'Label8
        '
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Location = New System.Drawing.Point(9, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 23)
        Me.Label8.TabIndex = 621
        Me.Label8.Text = "尚餘"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSendTest
        '
        Me.btnSendTest.BackColor = System.Drawing.Color.Transparent
        Me.btnSendTest.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnSendTest.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSendTest.FlatAppearance.BorderSize = 0
        Me.btnSendTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSendTest.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendTest.ForeColor = System.Drawing.Color.Black
        Me.btnSendTest.Location = New System.Drawing.Point(620, 233)
        Me.btnSendTest.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSendTest.Name = "btnSendTest"
        Me.btnSendTest.Size = New System.Drawing.Size(120, 65)
        Me.btnSendTest.TabIndex = 352
        Me.btnSendTest.Text = "測試寄件"
        Me.btnSendTest.UseVisualStyleBackColor = False
        '
        'ckMsg
        '
        Me.ckMsg.Location = New System.Drawing.Point(123, 253)
        Me.ckMsg.Name = "ckMsg"
        Me.ckMsg.Size = New System.Drawing.Size(171, 27)
        Me.ckMsg.TabIndex = 622
        Me.ckMsg.Text = "同時傳送手機簡訊"
        Me.ckMsg.UseVisualStyleBackColor = True
        '
        'txtT3
        '
        Me.txtT3.Location = New System.Drawing.Point(123, 125)
        Me.txtT3.Multiline = True
        Me.txtT3.Name = "txtT3"
        Me.txtT3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtT3.Size = New System.Drawing.Size(617, 105)
        Me.txtT3.TabIndex = 612
        '
        'Label1
        '
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(6, 126)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 23)
        Me.Label1.TabIndex = 614
        Me.Label1.Text = "備註(限220字)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtT2
        '
        Me.txtT2.Location = New System.Drawing.Point(422, 94)
        Me.txtT2.Name = "txtT2"
        Me.txtT2.Size = New System.Drawing.Size(318, 26)
        Me.txtT2.TabIndex = 618
        '
        'Label7
        '
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Location = New System.Drawing.Point(35, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 23)
        Me.Label7.TabIndex = 619
        Me.Label7.Text = "主旨"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtT1
        '
        Me.txtT1.Location = New System.Drawing.Point(246, 61)
        Me.txtT1.Name = "txtT1"
        Me.txtT1.Size = New System.Drawing.Size(111, 26)
        Me.txtT1.TabIndex = 616
        '
        'ComboT1
        '
        Me.ComboT1.FormattingEnabled = True
        Me.ComboT1.Location = New System.Drawing.Point(123, 61)
        Me.ComboT1.Name = "ComboT1"
        Me.ComboT1.Size = New System.Drawing.Size(117, 26)
        Me.ComboT1.TabIndex = 617
        '
        'Labeltitadd
        '
        Me.Labeltitadd.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Labeltitadd.Location = New System.Drawing.Point(122, 95)
        Me.Labeltitadd.Name = "Labeltitadd"
        Me.Labeltitadd.Size = New System.Drawing.Size(294, 23)
        Me.Labeltitadd.TabIndex = 633
        Me.Labeltitadd.Text = "提醒您，您的購物金N元將於N天後到期"
        Me.Labeltitadd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC215
        '
        Me.txtC215.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC215.Location = New System.Drawing.Point(126, 483)
        Me.txtC215.Name = "txtC215"
        Me.txtC215.Size = New System.Drawing.Size(376, 26)
        Me.txtC215.TabIndex = 629
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Location = New System.Drawing.Point(9, 484)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 23)
        Me.Label11.TabIndex = 628
        Me.Label11.Text = "公司網址連結"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ckRemail
        '
        Me.ckRemail.BackColor = System.Drawing.Color.Transparent
        Me.ckRemail.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckRemail.ForeColor = System.Drawing.Color.Black
        Me.ckRemail.Location = New System.Drawing.Point(124, 516)
        Me.ckRemail.Name = "ckRemail"
        Me.ckRemail.Size = New System.Drawing.Size(171, 27)
        Me.ckRemail.TabIndex = 627
        Me.ckRemail.Text = "允許用戶回覆信件"
        Me.ckRemail.UseVisualStyleBackColor = False
        '
        'gpSet
        '
        Me.gpSet.BackColor = System.Drawing.Color.Transparent
        Me.gpSet.Controls.Add(Me.LinkLabel2)
        Me.gpSet.Controls.Add(Me.LinkLabel3)
        Me.gpSet.Controls.Add(Me.ckEzSend)
        Me.gpSet.Controls.Add(Me.txtUSN)
        Me.gpSet.Controls.Add(Me.Label6)
        Me.gpSet.Controls.Add(Me.txtUPW)
        Me.gpSet.Controls.Add(Me.lblUPW)
        Me.gpSet.Controls.Add(Me.txtEmail)
        Me.gpSet.Controls.Add(Me.lblEmail)
        Me.gpSet.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpSet.ForeColor = System.Drawing.Color.Black
        Me.gpSet.Location = New System.Drawing.Point(12, 2)
        Me.gpSet.Name = "gpSet"
        Me.gpSet.Size = New System.Drawing.Size(662, 133)
        Me.gpSet.TabIndex = 348
        Me.gpSet.TabStop = False
        Me.gpSet.Text = " gmail 寄件者"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel2.Location = New System.Drawing.Point(386, 18)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(87, 23)
        Me.LinkLabel2.TabIndex = 633
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "無法寄送?"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel3.Location = New System.Drawing.Point(470, 18)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(89, 23)
        Me.LinkLabel3.TabIndex = 632
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "設定連結"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ckEzSend
        '
        Me.ckEzSend.Location = New System.Drawing.Point(9, 45)
        Me.ckEzSend.Name = "ckEzSend"
        Me.ckEzSend.Size = New System.Drawing.Size(192, 27)
        Me.ckEzSend.TabIndex = 624
        Me.ckEzSend.Text = "由 DorroVia 幫您寄送"
        Me.ckEzSend.UseVisualStyleBackColor = True
        '
        'txtUSN
        '
        Me.txtUSN.Location = New System.Drawing.Point(133, 87)
        Me.txtUSN.Name = "txtUSN"
        Me.txtUSN.Size = New System.Drawing.Size(148, 26)
        Me.txtUSN.TabIndex = 622
        '
        'Label6
        '
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Location = New System.Drawing.Point(-3, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 23)
        Me.Label6.TabIndex = 621
        Me.Label6.Text = "寄件者顯示名稱"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUPW
        '
        Me.txtUPW.Location = New System.Drawing.Point(388, 84)
        Me.txtUPW.Name = "txtUPW"
        Me.txtUPW.Size = New System.Drawing.Size(148, 26)
        Me.txtUPW.TabIndex = 620
        Me.txtUPW.UseSystemPasswordChar = True
        '
        'lblUPW
        '
        Me.lblUPW.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblUPW.Location = New System.Drawing.Point(331, 84)
        Me.lblUPW.Name = "lblUPW"
        Me.lblUPW.Size = New System.Drawing.Size(51, 23)
        Me.lblUPW.TabIndex = 617
        Me.lblUPW.Text = "密碼"
        Me.lblUPW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(388, 44)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(256, 26)
        Me.txtEmail.TabIndex = 616
        '
        'lblEmail
        '
        Me.lblEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblEmail.Location = New System.Drawing.Point(234, 45)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(148, 23)
        Me.lblEmail.TabIndex = 615
        Me.lblEmail.Text = "Email  ( 限用gmail )"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUID
        '
        Me.txtUID.Location = New System.Drawing.Point(1077, 111)
        Me.txtUID.Name = "txtUID"
        Me.txtUID.Size = New System.Drawing.Size(116, 21)
        Me.txtUID.TabIndex = 619
        Me.txtUID.Visible = False
        '
        'Label5
        '
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Location = New System.Drawing.Point(1014, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 23)
        Me.Label5.TabIndex = 618
        Me.Label5.Text = "帳號"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Visible = False
        '
        'btnSet
        '
        Me.btnSet.BackColor = System.Drawing.Color.Transparent
        Me.btnSet.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnSet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSet.FlatAppearance.BorderSize = 0
        Me.btnSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSet.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSet.ForeColor = System.Drawing.Color.Black
        Me.btnSet.Location = New System.Drawing.Point(539, 471)
        Me.btnSet.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(140, 68)
        Me.btnSet.TabIndex = 613
        Me.btnSet.Text = "確認設定"
        Me.btnSet.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(683, 29)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(89, 23)
        Me.LinkLabel1.TabIndex = 614
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "使用教學"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox13
        '
        Me.PictureBox13.Location = New System.Drawing.Point(209, 60)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(132, 83)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox13.TabIndex = 661
        Me.PictureBox13.TabStop = False
        '
        'PictureBox14
        '
        Me.PictureBox14.Location = New System.Drawing.Point(549, 60)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(132, 83)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox14.TabIndex = 660
        Me.PictureBox14.TabStop = False
        '
        'PictureBox15
        '
        Me.PictureBox15.Location = New System.Drawing.Point(209, 60)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(132, 83)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox15.TabIndex = 661
        Me.PictureBox15.TabStop = False
        '
        'PictureBox16
        '
        Me.PictureBox16.Location = New System.Drawing.Point(549, 60)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(132, 83)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox16.TabIndex = 660
        Me.PictureBox16.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(833, 52)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(132, 83)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 632
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'frmSMails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtC215)
        Me.Controls.Add(Me.ckRemail)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnCLS)
        Me.Controls.Add(Me.txtUID)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.gpSet)
        Me.Controls.Add(Me.gpMail)
        Me.Controls.Add(Me.btnSet)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSMails"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mail 通知格式"
        Me.gpMail.ResumeLayout(False)
        Me.gpMail.PerformLayout()
        Me.panMail.ResumeLayout(False)
        Me.panMail.PerformLayout()
        Me.Panel_sm.ResumeLayout(False)
        Me.gpSet.ResumeLayout(False)
        Me.gpSet.PerformLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCLS As System.Windows.Forms.Button
    Friend WithEvents gpMail As System.Windows.Forms.GroupBox
    Friend WithEvents gpSet As System.Windows.Forms.GroupBox
    Friend WithEvents panMail As System.Windows.Forms.Panel
    Friend WithEvents btnSMsg As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTestMail As System.Windows.Forms.TextBox
    Friend WithEvents btnBC As System.Windows.Forms.Button
    Friend WithEvents txtT3 As System.Windows.Forms.TextBox
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ckMsg As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtT2 As System.Windows.Forms.TextBox
    Friend WithEvents txtT1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboT1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtUSN As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtUPW As System.Windows.Forms.TextBox
    Friend WithEvents txtUID As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblUPW As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents btnSendTest As System.Windows.Forms.Button
    Friend WithEvents lblSend As System.Windows.Forms.Label
    Friend WithEvents lkbuy As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel_sm As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ckRemail As System.Windows.Forms.CheckBox
    Friend WithEvents txtC215 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblSend2 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBoxCELL As System.Windows.Forms.TextBox
    Friend WithEvents LabelCELL As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents fbd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ckEzSend As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents comboT2 As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Labeltitadd As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents LinkLabel3 As LinkLabel
End Class
