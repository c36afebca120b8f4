<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSMailCardX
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
        Me.lblSend2 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtT74 = New System.Windows.Forms.TextBox()
        Me.btnSendTest = New System.Windows.Forms.Button()
        Me.txtT73 = New System.Windows.Forms.TextBox()
        Me.txtT72 = New System.Windows.Forms.TextBox()
        Me.ComboT74 = New System.Windows.Forms.ComboBox()
        Me.ComboT73 = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtD72 = New System.Windows.Forms.TextBox()
        Me.txtD71 = New System.Windows.Forms.TextBox()
        Me.ckAuto72 = New System.Windows.Forms.CheckBox()
        Me.ckAuto71 = New System.Windows.Forms.CheckBox()
        Me.ckAuto73 = New System.Windows.Forms.CheckBox()
        Me.ComboT72 = New System.Windows.Forms.ComboBox()
        Me.ComboT71 = New System.Windows.Forms.ComboBox()
        Me.txtT71 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtT75 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel_sm = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lkbuy = New System.Windows.Forms.LinkLabel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ckMsg = New System.Windows.Forms.CheckBox()
        Me.panMail = New System.Windows.Forms.Panel()
        Me.lblSend = New System.Windows.Forms.Label()
        Me.TextBoxCELL = New System.Windows.Forms.TextBox()
        Me.LabelCELL = New System.Windows.Forms.Label()
        Me.btnSMsg = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTestMail = New System.Windows.Forms.TextBox()
        Me.btnBC = New System.Windows.Forms.Button()
        Me.txtC215 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ckRemail = New System.Windows.Forms.CheckBox()
        Me.gpSet = New System.Windows.Forms.GroupBox()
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.gpMail.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel_sm.SuspendLayout()
        Me.panMail.SuspendLayout()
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
        Me.btnCLS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCLS.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCLS.ForeColor = System.Drawing.Color.Black
        Me.btnCLS.Location = New System.Drawing.Point(893, 660)
        Me.btnCLS.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCLS.Name = "btnCLS"
        Me.btnCLS.Size = New System.Drawing.Size(103, 58)
        Me.btnCLS.TabIndex = 355
        Me.btnCLS.Text = "關閉"
        Me.btnCLS.UseVisualStyleBackColor = False
        '
        'gpMail
        '
        Me.gpMail.BackColor = System.Drawing.Color.Transparent
        Me.gpMail.Controls.Add(Me.lblSend2)
        Me.gpMail.Controls.Add(Me.TabControl1)
        Me.gpMail.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpMail.ForeColor = System.Drawing.Color.Black
        Me.gpMail.Location = New System.Drawing.Point(12, 140)
        Me.gpMail.Name = "gpMail"
        Me.gpMail.Size = New System.Drawing.Size(992, 457)
        Me.gpMail.TabIndex = 330
        Me.gpMail.TabStop = False
        Me.gpMail.Text = "通知內容  /  通知名單"
        '
        'lblSend2
        '
        Me.lblSend2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSend2.ForeColor = System.Drawing.Color.Black
        Me.lblSend2.Location = New System.Drawing.Point(426, 22)
        Me.lblSend2.Name = "lblSend2"
        Me.lblSend2.Size = New System.Drawing.Size(147, 19)
        Me.lblSend2.TabIndex = 632
        Me.lblSend2.Text = "郵件傳送中..."
        Me.lblSend2.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(18, 32)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(512, 408)
        Me.TabControl1.TabIndex = 633
        '
        'TabPage7
        '
        Me.TabPage7.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage7.Controls.Add(Me.CheckBox1)
        Me.TabPage7.Controls.Add(Me.Label1)
        Me.TabPage7.Controls.Add(Me.txtT74)
        Me.TabPage7.Controls.Add(Me.btnSendTest)
        Me.TabPage7.Controls.Add(Me.txtT73)
        Me.TabPage7.Controls.Add(Me.txtT72)
        Me.TabPage7.Controls.Add(Me.ComboT74)
        Me.TabPage7.Controls.Add(Me.ComboT73)
        Me.TabPage7.Controls.Add(Me.GroupBox1)
        Me.TabPage7.Controls.Add(Me.ComboT72)
        Me.TabPage7.Controls.Add(Me.ComboT71)
        Me.TabPage7.Controls.Add(Me.txtT71)
        Me.TabPage7.Controls.Add(Me.Label19)
        Me.TabPage7.Controls.Add(Me.txtT75)
        Me.TabPage7.Controls.Add(Me.Label20)
        Me.TabPage7.Location = New System.Drawing.Point(4, 27)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(504, 377)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "會員貴賓卡到期"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Location = New System.Drawing.Point(9, 327)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(129, 27)
        Me.CheckBox1.TabIndex = 652
        Me.CheckBox1.Text = "每日自動寄送"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(-8, 219)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 23)
        Me.Label1.TabIndex = 651
        Me.Label1.Text = "卡片到期日"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtT74
        '
        Me.txtT74.Location = New System.Drawing.Point(373, 66)
        Me.txtT74.Name = "txtT74"
        Me.txtT74.Size = New System.Drawing.Size(104, 26)
        Me.txtT74.TabIndex = 650
        '
        'btnSendTest
        '
        Me.btnSendTest.BackColor = System.Drawing.Color.Transparent
        Me.btnSendTest.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnSendTest.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSendTest.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSendTest.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendTest.ForeColor = System.Drawing.Color.Black
        Me.btnSendTest.Location = New System.Drawing.Point(355, 321)
        Me.btnSendTest.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSendTest.Name = "btnSendTest"
        Me.btnSendTest.Size = New System.Drawing.Size(122, 49)
        Me.btnSendTest.TabIndex = 352
        Me.btnSendTest.Text = "測試寄件"
        Me.btnSendTest.UseVisualStyleBackColor = False
        '
        'txtT73
        '
        Me.txtT73.Location = New System.Drawing.Point(136, 66)
        Me.txtT73.Name = "txtT73"
        Me.txtT73.Size = New System.Drawing.Size(104, 26)
        Me.txtT73.TabIndex = 649
        '
        'txtT72
        '
        Me.txtT72.Location = New System.Drawing.Point(373, 34)
        Me.txtT72.Name = "txtT72"
        Me.txtT72.Size = New System.Drawing.Size(104, 26)
        Me.txtT72.TabIndex = 648
        '
        'ComboT74
        '
        Me.ComboT74.FormattingEnabled = True
        Me.ComboT74.Location = New System.Drawing.Point(246, 66)
        Me.ComboT74.Name = "ComboT74"
        Me.ComboT74.Size = New System.Drawing.Size(121, 26)
        Me.ComboT74.TabIndex = 647
        '
        'ComboT73
        '
        Me.ComboT73.FormattingEnabled = True
        Me.ComboT73.Location = New System.Drawing.Point(9, 66)
        Me.ComboT73.Name = "ComboT73"
        Me.ComboT73.Size = New System.Drawing.Size(121, 26)
        Me.ComboT73.TabIndex = 646
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtD72)
        Me.GroupBox1.Controls.Add(Me.txtD71)
        Me.GroupBox1.Controls.Add(Me.ckAuto72)
        Me.GroupBox1.Controls.Add(Me.ckAuto71)
        Me.GroupBox1.Controls.Add(Me.ckAuto73)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 243)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(468, 71)
        Me.GroupBox1.TabIndex = 645
        Me.GroupBox1.TabStop = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label22.Location = New System.Drawing.Point(379, 28)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(83, 23)
        Me.Label22.TabIndex = 645
        Me.Label22.Text = "天內到期"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label22.Visible = False
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label21.Location = New System.Drawing.Point(215, 26)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(83, 23)
        Me.Label21.TabIndex = 644
        Me.Label21.Text = "天內到期"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtD72
        '
        Me.txtD72.Location = New System.Drawing.Point(326, 27)
        Me.txtD72.Name = "txtD72"
        Me.txtD72.Size = New System.Drawing.Size(47, 26)
        Me.txtD72.TabIndex = 643
        Me.txtD72.Visible = False
        '
        'txtD71
        '
        Me.txtD71.Location = New System.Drawing.Point(162, 25)
        Me.txtD71.Name = "txtD71"
        Me.txtD71.Size = New System.Drawing.Size(47, 26)
        Me.txtD71.TabIndex = 642
        '
        'ckAuto72
        '
        Me.ckAuto72.BackColor = System.Drawing.Color.Transparent
        Me.ckAuto72.Location = New System.Drawing.Point(140, 25)
        Me.ckAuto72.Name = "ckAuto72"
        Me.ckAuto72.Size = New System.Drawing.Size(16, 27)
        Me.ckAuto72.TabIndex = 640
        Me.ckAuto72.UseVisualStyleBackColor = False
        '
        'ckAuto71
        '
        Me.ckAuto71.BackColor = System.Drawing.Color.Transparent
        Me.ckAuto71.Location = New System.Drawing.Point(25, 25)
        Me.ckAuto71.Name = "ckAuto71"
        Me.ckAuto71.Size = New System.Drawing.Size(114, 27)
        Me.ckAuto71.TabIndex = 639
        Me.ckAuto71.Text = "已到期"
        Me.ckAuto71.UseVisualStyleBackColor = False
        '
        'ckAuto73
        '
        Me.ckAuto73.BackColor = System.Drawing.Color.Transparent
        Me.ckAuto73.Location = New System.Drawing.Point(301, 27)
        Me.ckAuto73.Name = "ckAuto73"
        Me.ckAuto73.Size = New System.Drawing.Size(21, 27)
        Me.ckAuto73.TabIndex = 641
        Me.ckAuto73.UseVisualStyleBackColor = False
        Me.ckAuto73.Visible = False
        '
        'ComboT72
        '
        Me.ComboT72.FormattingEnabled = True
        Me.ComboT72.Location = New System.Drawing.Point(246, 34)
        Me.ComboT72.Name = "ComboT72"
        Me.ComboT72.Size = New System.Drawing.Size(121, 26)
        Me.ComboT72.TabIndex = 644
        '
        'ComboT71
        '
        Me.ComboT71.FormattingEnabled = True
        Me.ComboT71.Location = New System.Drawing.Point(9, 34)
        Me.ComboT71.Name = "ComboT71"
        Me.ComboT71.Size = New System.Drawing.Size(121, 26)
        Me.ComboT71.TabIndex = 636
        '
        'txtT71
        '
        Me.txtT71.Location = New System.Drawing.Point(136, 34)
        Me.txtT71.Name = "txtT71"
        Me.txtT71.Size = New System.Drawing.Size(104, 26)
        Me.txtT71.TabIndex = 635
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label19.Location = New System.Drawing.Point(-5, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(52, 23)
        Me.Label19.TabIndex = 638
        Me.Label19.Text = "主旨"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtT75
        '
        Me.txtT75.Location = New System.Drawing.Point(9, 129)
        Me.txtT75.Multiline = True
        Me.txtT75.Name = "txtT75"
        Me.txtT75.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtT75.Size = New System.Drawing.Size(468, 85)
        Me.txtT75.TabIndex = 633
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label20.Location = New System.Drawing.Point(-16, 103)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(129, 23)
        Me.Label20.TabIndex = 634
        Me.Label20.Text = "備註(限220字)"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel_sm
        '
        Me.Panel_sm.Controls.Add(Me.Label2)
        Me.Panel_sm.Controls.Add(Me.lkbuy)
        Me.Panel_sm.Controls.Add(Me.Label8)
        Me.Panel_sm.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_sm.Location = New System.Drawing.Point(183, 622)
        Me.Panel_sm.Name = "Panel_sm"
        Me.Panel_sm.Size = New System.Drawing.Size(333, 35)
        Me.Panel_sm.TabIndex = 625
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(149, 5)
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
        Me.lkbuy.Size = New System.Drawing.Size(68, 23)
        Me.lkbuy.TabIndex = 624
        Me.lkbuy.TabStop = True
        Me.lkbuy.Text = "0"
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Location = New System.Drawing.Point(9, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 23)
        Me.Label8.TabIndex = 621
        Me.Label8.Text = "尚餘"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ckMsg
        '
        Me.ckMsg.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckMsg.ForeColor = System.Drawing.Color.Black
        Me.ckMsg.Location = New System.Drawing.Point(21, 626)
        Me.ckMsg.Name = "ckMsg"
        Me.ckMsg.Size = New System.Drawing.Size(171, 27)
        Me.ckMsg.TabIndex = 622
        Me.ckMsg.Text = "同時傳送手機簡訊"
        Me.ckMsg.UseVisualStyleBackColor = True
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
        Me.panMail.Location = New System.Drawing.Point(594, 603)
        Me.panMail.Name = "panMail"
        Me.panMail.Size = New System.Drawing.Size(362, 213)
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
        Me.btnSMsg.Location = New System.Drawing.Point(243, 156)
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
        Me.btnBC.Location = New System.Drawing.Point(304, 7)
        Me.btnBC.Name = "btnBC"
        Me.btnBC.Size = New System.Drawing.Size(41, 36)
        Me.btnBC.TabIndex = 354
        Me.btnBC.Text = "X"
        Me.btnBC.UseVisualStyleBackColor = False
        '
        'txtC215
        '
        Me.txtC215.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC215.Location = New System.Drawing.Point(135, 675)
        Me.txtC215.Name = "txtC215"
        Me.txtC215.Size = New System.Drawing.Size(367, 26)
        Me.txtC215.TabIndex = 629
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Location = New System.Drawing.Point(25, 675)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(104, 23)
        Me.Label11.TabIndex = 628
        Me.Label11.Text = "公司網址連結"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ckRemail
        '
        Me.ckRemail.BackColor = System.Drawing.Color.Transparent
        Me.ckRemail.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckRemail.ForeColor = System.Drawing.Color.Black
        Me.ckRemail.Location = New System.Drawing.Point(530, 675)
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
        Me.gpSet.Location = New System.Drawing.Point(12, 5)
        Me.gpSet.Name = "gpSet"
        Me.gpSet.Size = New System.Drawing.Size(803, 130)
        Me.gpSet.TabIndex = 348
        Me.gpSet.TabStop = False
        Me.gpSet.Text = " gmail 寄件者"
        '
        'ckEzSend
        '
        Me.ckEzSend.ForeColor = System.Drawing.Color.Black
        Me.ckEzSend.Location = New System.Drawing.Point(18, 34)
        Me.ckEzSend.Name = "ckEzSend"
        Me.ckEzSend.Size = New System.Drawing.Size(192, 27)
        Me.ckEzSend.TabIndex = 624
        Me.ckEzSend.Text = "由 DorroVia 幫您寄送"
        Me.ckEzSend.UseVisualStyleBackColor = True
        '
        'txtUSN
        '
        Me.txtUSN.ForeColor = System.Drawing.Color.Black
        Me.txtUSN.Location = New System.Drawing.Point(142, 76)
        Me.txtUSN.Name = "txtUSN"
        Me.txtUSN.Size = New System.Drawing.Size(183, 26)
        Me.txtUSN.TabIndex = 622
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Location = New System.Drawing.Point(6, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 23)
        Me.Label6.TabIndex = 621
        Me.Label6.Text = "寄件者顯示名稱"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUPW
        '
        Me.txtUPW.ForeColor = System.Drawing.Color.Black
        Me.txtUPW.Location = New System.Drawing.Point(483, 87)
        Me.txtUPW.Name = "txtUPW"
        Me.txtUPW.Size = New System.Drawing.Size(162, 26)
        Me.txtUPW.TabIndex = 620
        Me.txtUPW.UseSystemPasswordChar = True
        '
        'lblUPW
        '
        Me.lblUPW.ForeColor = System.Drawing.Color.Black
        Me.lblUPW.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblUPW.Location = New System.Drawing.Point(426, 87)
        Me.lblUPW.Name = "lblUPW"
        Me.lblUPW.Size = New System.Drawing.Size(51, 23)
        Me.lblUPW.TabIndex = 617
        Me.lblUPW.Text = "密碼"
        Me.lblUPW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmail
        '
        Me.txtEmail.ForeColor = System.Drawing.Color.Black
        Me.txtEmail.Location = New System.Drawing.Point(483, 47)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(295, 26)
        Me.txtEmail.TabIndex = 616
        '
        'lblEmail
        '
        Me.lblEmail.ForeColor = System.Drawing.Color.Black
        Me.lblEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblEmail.Location = New System.Drawing.Point(329, 48)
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
        Me.Label5.BackColor = System.Drawing.Color.Transparent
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
        Me.btnSet.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSet.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSet.ForeColor = System.Drawing.Color.Black
        Me.btnSet.Location = New System.Drawing.Point(765, 660)
        Me.btnSet.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(122, 58)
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
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel1.Location = New System.Drawing.Point(830, 21)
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
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(833, 52)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(132, 83)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 632
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(765, 599)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(122, 58)
        Me.Button1.TabIndex = 633
        Me.Button1.Text = "確定寄送"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel2.Location = New System.Drawing.Point(481, 16)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(87, 23)
        Me.LinkLabel2.TabIndex = 629
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "無法寄送?"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel3.Location = New System.Drawing.Point(565, 16)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(89, 23)
        Me.LinkLabel3.TabIndex = 628
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "設定連結"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSMailCardX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1016, 730)
        Me.ControlBox = False
        Me.Controls.Add(Me.panMail)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel_sm)
        Me.Controls.Add(Me.txtC215)
        Me.Controls.Add(Me.ckRemail)
        Me.Controls.Add(Me.ckMsg)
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
        Me.Name = "frmSMailCardX"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Email通知"
        Me.gpMail.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel_sm.ResumeLayout(False)
        Me.panMail.ResumeLayout(False)
        Me.panMail.PerformLayout()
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
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ckMsg As System.Windows.Forms.CheckBox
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
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents txtT74 As System.Windows.Forms.TextBox
    Friend WithEvents txtT73 As System.Windows.Forms.TextBox
    Friend WithEvents txtT72 As System.Windows.Forms.TextBox
    Friend WithEvents ComboT74 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboT73 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ckAuto71 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboT72 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboT71 As System.Windows.Forms.ComboBox
    Friend WithEvents txtT71 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtT75 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents txtD72 As TextBox
    Friend WithEvents txtD71 As TextBox
    Friend WithEvents ckAuto72 As CheckBox
    Friend WithEvents ckAuto73 As CheckBox
    Friend WithEvents Button1 As Button
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents LinkLabel3 As LinkLabel
End Class
