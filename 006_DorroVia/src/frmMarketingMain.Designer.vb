Partial Class frmMarketingMain
    Inherits System.Windows.Forms.Form

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonS3 = New System.Windows.Forms.RadioButton()
        Me.ButtonS2 = New System.Windows.Forms.RadioButton()
        Me.ButtonS1 = New System.Windows.Forms.RadioButton()
        Me.PanelS3 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnCData = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PanelS1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lkC703 = New System.Windows.Forms.LinkLabel()
        Me.ComboC703 = New System.Windows.Forms.ComboBox()
        Me.Label703 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.panItemSet = New System.Windows.Forms.Panel()
        Me.ComboC113 = New System.Windows.Forms.ComboBox()
        Me.LabelC113 = New System.Windows.Forms.Label()
        Me.btnItemSet = New System.Windows.Forms.Button()
        Me.ComboC29 = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.LabC791 = New System.Windows.Forms.Label()
        Me.ButtonC791 = New System.Windows.Forms.Button()
        Me.ComboC957 = New System.Windows.Forms.ComboBox()
        Me.LabC957 = New System.Windows.Forms.Label()
        Me.ComboC791 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ComboC751 = New System.Windows.Forms.ComboBox()
        Me.LabC751 = New System.Windows.Forms.Label()
        Me.ComboC52 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.panPrice = New System.Windows.Forms.Panel()
        Me.btnOther = New System.Windows.Forms.Button()
        Me.PictureBoxGL1 = New System.Windows.Forms.PictureBox()
        Me.btnPHrase = New System.Windows.Forms.Button()
        Me.panCard = New System.Windows.Forms.Panel()
        Me.btnCard = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.btnC752 = New System.Windows.Forms.Button()
        Me.ComboC752 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.TabPagePoint = New System.Windows.Forms.TabPage()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.LabC909_2 = New System.Windows.Forms.Label()
        Me.TxtC909 = New System.Windows.Forms.TextBox()
        Me.LabC909_1 = New System.Windows.Forms.Label()
        Me.btnMsgSet_0 = New System.Windows.Forms.Button()
        Me.btnC786 = New System.Windows.Forms.Button()
        Me.ComboC786 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPageCHR = New System.Windows.Forms.TabPage()
        Me.btnMsgSet = New System.Windows.Forms.Button()
        Me.btnC760 = New System.Windows.Forms.Button()
        Me.ComboC760 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PanelS2 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnMail = New System.Windows.Forms.Button()
        Me.btnTelmsg = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonS4 = New System.Windows.Forms.RadioButton()
        Me.PanelS4 = New System.Windows.Forms.Panel()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPageCH = New System.Windows.Forms.TabPage()
        Me.LinkLabelC22 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelC140B = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelC140A = New System.Windows.Forms.LinkLabel()
        Me.lblC707c = New System.Windows.Forms.Label()
        Me.LabelC140 = New System.Windows.Forms.Label()
        Me.lkC707 = New System.Windows.Forms.LinkLabel()
        Me.ComboC707 = New System.Windows.Forms.ComboBox()
        Me.ComboC140 = New System.Windows.Forms.ComboBox()
        Me.lblC707 = New System.Windows.Forms.Label()
        Me.ComboC161 = New System.Windows.Forms.ComboBox()
        Me.TabPageTIMES = New System.Windows.Forms.TabPage()
        Me.ComboC874 = New System.Windows.Forms.ComboBox()
        Me.LabC874 = New System.Windows.Forms.Label()
        Me.ComboC843 = New System.Windows.Forms.ComboBox()
        Me.LblC843 = New System.Windows.Forms.Label()
        Me.LinkLabelC141B = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelC141A = New System.Windows.Forms.LinkLabel()
        Me.lblC712 = New System.Windows.Forms.Label()
        Me.ComboC712 = New System.Windows.Forms.ComboBox()
        Me.ComboC141 = New System.Windows.Forms.ComboBox()
        Me.LabelC141 = New System.Windows.Forms.Label()
        Me.LabelC22 = New System.Windows.Forms.Label()
        Me.ComboC22 = New System.Windows.Forms.ComboBox()
        Me.PanMsgSet = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ComboC727 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LKStyle = New System.Windows.Forms.LinkLabel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboC728 = New System.Windows.Forms.ComboBox()
        Me.btnCLOSEM = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboC726 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PanMsgSet_0 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ComboC805 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LKStyle_0 = New System.Windows.Forms.LinkLabel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboC806 = New System.Windows.Forms.ComboBox()
        Me.btnCLOSEM_0 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboC804 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.PanelS3.SuspendLayout()
        Me.PanelS1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.panItemSet.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.panPrice.SuspendLayout()
        CType(Me.PictureBoxGL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panCard.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPagePoint.SuspendLayout()
        Me.TabPageCHR.SuspendLayout()
        Me.PanelS2.SuspendLayout()
        Me.PanelS4.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPageCH.SuspendLayout()
        Me.TabPageTIMES.SuspendLayout()
        Me.PanMsgSet.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanMsgSet_0.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.BackColor = System.Drawing.Color.Transparent
        Me.ButtonClose.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.ButtonClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonClose.FlatAppearance.BorderSize = 0
        Me.ButtonClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonClose.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.ForeColor = System.Drawing.Color.Black
        Me.ButtonClose.Location = New System.Drawing.Point(864, 8)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(125, 60)
        Me.ButtonClose.TabIndex = 900
        Me.ButtonClose.Tag = ""
        Me.ButtonClose.Text = "儲存關閉"
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'ButtonS3
        '
        Me.ButtonS3.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS3.AutoSize = True
        Me.ButtonS3.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS3.ForeColor = System.Drawing.Color.Black
        Me.ButtonS3.Location = New System.Drawing.Point(13, 412)
        Me.ButtonS3.Name = "ButtonS3"
        Me.ButtonS3.Size = New System.Drawing.Size(138, 29)
        Me.ButtonS3.TabIndex = 410
        Me.ButtonS3.Text = "顧客好感度維持"
        Me.ButtonS3.UseVisualStyleBackColor = False
        '
        'ButtonS2
        '
        Me.ButtonS2.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS2.AutoSize = True
        Me.ButtonS2.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS2.ForeColor = System.Drawing.Color.Black
        Me.ButtonS2.Location = New System.Drawing.Point(12, 274)
        Me.ButtonS2.Name = "ButtonS2"
        Me.ButtonS2.Size = New System.Drawing.Size(121, 29)
        Me.ButtonS2.TabIndex = 409
        Me.ButtonS2.Text = "舊顧客再行銷"
        Me.ButtonS2.UseVisualStyleBackColor = False
        '
        'ButtonS1
        '
        Me.ButtonS1.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS1.AutoSize = True
        Me.ButtonS1.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS1.ForeColor = System.Drawing.Color.Black
        Me.ButtonS1.Location = New System.Drawing.Point(12, 12)
        Me.ButtonS1.Name = "ButtonS1"
        Me.ButtonS1.Size = New System.Drawing.Size(87, 29)
        Me.ButtonS1.TabIndex = 408
        Me.ButtonS1.Text = "折扣活動"
        Me.ButtonS1.UseVisualStyleBackColor = False
        '
        'PanelS3
        '
        Me.PanelS3.BackColor = System.Drawing.Color.Transparent
        Me.PanelS3.Controls.Add(Me.Button2)
        Me.PanelS3.Controls.Add(Me.btnCData)
        Me.PanelS3.Controls.Add(Me.Button1)
        Me.PanelS3.Location = New System.Drawing.Point(13, 439)
        Me.PanelS3.Name = "PanelS3"
        Me.PanelS3.Size = New System.Drawing.Size(980, 104)
        Me.PanelS3.TabIndex = 406
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(432, 20)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(178, 60)
        Me.Button2.TabIndex = 271
        Me.Button2.Tag = ""
        Me.Button2.Text = "自動賀卡"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'btnCData
        '
        Me.btnCData.BackColor = System.Drawing.Color.Transparent
        Me.btnCData.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnCData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCData.FlatAppearance.BorderSize = 0
        Me.btnCData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCData.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCData.ForeColor = System.Drawing.Color.Black
        Me.btnCData.Location = New System.Drawing.Point(229, 20)
        Me.btnCData.Name = "btnCData"
        Me.btnCData.Size = New System.Drawing.Size(178, 60)
        Me.btnCData.TabIndex = 270
        Me.btnCData.Tag = ""
        Me.btnCData.Text = "回客率"
        Me.btnCData.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(26, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(178, 61)
        Me.Button1.TabIndex = 237
        Me.Button1.Tag = ""
        Me.Button1.Text = "久未消費一覽表"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'PanelS1
        '
        Me.PanelS1.BackColor = System.Drawing.Color.Transparent
        Me.PanelS1.Controls.Add(Me.TabControl1)
        Me.PanelS1.Location = New System.Drawing.Point(12, 42)
        Me.PanelS1.Name = "PanelS1"
        Me.PanelS1.Size = New System.Drawing.Size(980, 243)
        Me.PanelS1.TabIndex = 405
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(9, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(964, 225)
        Me.TabControl1.TabIndex = 901
        '
        'TabPage1
        '
        Me.TabPage1.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage1.Controls.Add(Me.TabControl2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(956, 196)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "商品折扣"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Location = New System.Drawing.Point(6, 6)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(944, 178)
        Me.TabControl2.TabIndex = 902
        '
        'TabPage3
        '
        Me.TabPage3.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPage3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage3.Controls.Add(Me.lkC703)
        Me.TabPage3.Controls.Add(Me.ComboC703)
        Me.TabPage3.Controls.Add(Me.Label703)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(936, 149)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "組合商品( A+B=降價 )"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'lkC703
        '
        Me.lkC703.ActiveLinkColor = System.Drawing.Color.Red
        Me.lkC703.BackColor = System.Drawing.Color.Transparent
        Me.lkC703.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lkC703.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lkC703.LinkColor = System.Drawing.Color.Navy
        Me.lkC703.Location = New System.Drawing.Point(184, 18)
        Me.lkC703.Name = "lkC703"
        Me.lkC703.Size = New System.Drawing.Size(120, 21)
        Me.lkC703.TabIndex = 652
        Me.lkC703.TabStop = True
        Me.lkC703.Text = "組合商品設定"
        Me.lkC703.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC703
        '
        Me.ComboC703.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC703.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC703.FormattingEnabled = True
        Me.ComboC703.Location = New System.Drawing.Point(91, 15)
        Me.ComboC703.Name = "ComboC703"
        Me.ComboC703.Size = New System.Drawing.Size(87, 24)
        Me.ComboC703.TabIndex = 650
        '
        'Label703
        '
        Me.Label703.BackColor = System.Drawing.Color.Transparent
        Me.Label703.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label703.ForeColor = System.Drawing.Color.Black
        Me.Label703.Location = New System.Drawing.Point(3, 16)
        Me.Label703.Name = "Label703"
        Me.Label703.Size = New System.Drawing.Size(79, 21)
        Me.Label703.TabIndex = 651
        Me.Label703.Text = "組合商品"
        Me.Label703.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage4
        '
        Me.TabPage4.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPage4.Controls.Add(Me.panItemSet)
        Me.TabPage4.Controls.Add(Me.ComboC29)
        Me.TabPage4.Controls.Add(Me.Label45)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(936, 149)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "配對折扣( A+B=降價 )"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'panItemSet
        '
        Me.panItemSet.BackColor = System.Drawing.Color.Transparent
        Me.panItemSet.Controls.Add(Me.ComboC113)
        Me.panItemSet.Controls.Add(Me.LabelC113)
        Me.panItemSet.Controls.Add(Me.btnItemSet)
        Me.panItemSet.Location = New System.Drawing.Point(5, 45)
        Me.panItemSet.Name = "panItemSet"
        Me.panItemSet.Size = New System.Drawing.Size(579, 99)
        Me.panItemSet.TabIndex = 912
        Me.panItemSet.Visible = False
        '
        'ComboC113
        '
        Me.ComboC113.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC113.FormattingEnabled = True
        Me.ComboC113.Location = New System.Drawing.Point(86, 6)
        Me.ComboC113.Name = "ComboC113"
        Me.ComboC113.Size = New System.Drawing.Size(238, 24)
        Me.ComboC113.TabIndex = 906
        '
        'LabelC113
        '
        Me.LabelC113.BackColor = System.Drawing.Color.Transparent
        Me.LabelC113.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC113.ForeColor = System.Drawing.Color.Black
        Me.LabelC113.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelC113.Location = New System.Drawing.Point(4, 3)
        Me.LabelC113.Name = "LabelC113"
        Me.LabelC113.Size = New System.Drawing.Size(77, 27)
        Me.LabelC113.TabIndex = 910
        Me.LabelC113.Text = "使用類型"
        Me.LabelC113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnItemSet
        '
        Me.btnItemSet.BackColor = System.Drawing.Color.Transparent
        Me.btnItemSet.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnItemSet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnItemSet.FlatAppearance.BorderSize = 0
        Me.btnItemSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnItemSet.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnItemSet.ForeColor = System.Drawing.Color.Black
        Me.btnItemSet.Location = New System.Drawing.Point(8, 36)
        Me.btnItemSet.Name = "btnItemSet"
        Me.btnItemSet.Size = New System.Drawing.Size(178, 60)
        Me.btnItemSet.TabIndex = 418
        Me.btnItemSet.Tag = ""
        Me.btnItemSet.Text = "配對折扣管理"
        Me.btnItemSet.UseVisualStyleBackColor = False
        '
        'ComboC29
        '
        Me.ComboC29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC29.FormattingEnabled = True
        Me.ComboC29.Location = New System.Drawing.Point(91, 15)
        Me.ComboC29.Name = "ComboC29"
        Me.ComboC29.Size = New System.Drawing.Size(134, 24)
        Me.ComboC29.TabIndex = 910
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label45.Location = New System.Drawing.Point(9, 12)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(77, 27)
        Me.Label45.TabIndex = 911
        Me.Label45.Text = "配對折扣"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage7
        '
        Me.TabPage7.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPage7.Controls.Add(Me.LabC791)
        Me.TabPage7.Controls.Add(Me.ButtonC791)
        Me.TabPage7.Controls.Add(Me.ComboC957)
        Me.TabPage7.Controls.Add(Me.LabC957)
        Me.TabPage7.Controls.Add(Me.ComboC791)
        Me.TabPage7.Controls.Add(Me.Label12)
        Me.TabPage7.Location = New System.Drawing.Point(4, 25)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(936, 149)
        Me.TabPage7.TabIndex = 2
        Me.TabPage7.Text = "多元折扣"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'LabC791
        '
        Me.LabC791.BackColor = System.Drawing.Color.Transparent
        Me.LabC791.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC791.ForeColor = System.Drawing.Color.DarkRed
        Me.LabC791.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabC791.Location = New System.Drawing.Point(354, 52)
        Me.LabC791.Name = "LabC791"
        Me.LabC791.Size = New System.Drawing.Size(576, 27)
        Me.LabC791.TabIndex = 920
        Me.LabC791.Text = "使用於【訂單】【報價單】【銷售出貨】、紅藍標僅限用於POS界面。"
        Me.LabC791.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonC791
        '
        Me.ButtonC791.BackColor = System.Drawing.Color.Transparent
        Me.ButtonC791.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.ButtonC791.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonC791.FlatAppearance.BorderSize = 0
        Me.ButtonC791.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonC791.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonC791.ForeColor = System.Drawing.Color.Black
        Me.ButtonC791.Location = New System.Drawing.Point(123, 86)
        Me.ButtonC791.Name = "ButtonC791"
        Me.ButtonC791.Size = New System.Drawing.Size(121, 53)
        Me.ButtonC791.TabIndex = 919
        Me.ButtonC791.Tag = ""
        Me.ButtonC791.Text = "折扣設定"
        Me.ButtonC791.UseVisualStyleBackColor = False
        '
        'ComboC957
        '
        Me.ComboC957.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC957.FormattingEnabled = True
        Me.ComboC957.Location = New System.Drawing.Point(90, 54)
        Me.ComboC957.Name = "ComboC957"
        Me.ComboC957.Size = New System.Drawing.Size(258, 24)
        Me.ComboC957.TabIndex = 917
        '
        'LabC957
        '
        Me.LabC957.BackColor = System.Drawing.Color.Transparent
        Me.LabC957.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC957.ForeColor = System.Drawing.Color.Black
        Me.LabC957.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabC957.Location = New System.Drawing.Point(8, 51)
        Me.LabC957.Name = "LabC957"
        Me.LabC957.Size = New System.Drawing.Size(77, 27)
        Me.LabC957.TabIndex = 918
        Me.LabC957.Text = "折扣類型"
        Me.LabC957.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC791
        '
        Me.ComboC791.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC791.FormattingEnabled = True
        Me.ComboC791.Location = New System.Drawing.Point(90, 23)
        Me.ComboC791.Name = "ComboC791"
        Me.ComboC791.Size = New System.Drawing.Size(155, 24)
        Me.ComboC791.TabIndex = 912
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Location = New System.Drawing.Point(8, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 27)
        Me.Label12.TabIndex = 913
        Me.Label12.Text = "多元折扣"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPage2.Controls.Add(Me.ComboC751)
        Me.TabPage2.Controls.Add(Me.LabC751)
        Me.TabPage2.Controls.Add(Me.ComboC52)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.panPrice)
        Me.TabPage2.Controls.Add(Me.panCard)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(956, 196)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "依顧客身份折扣"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ComboC751
        '
        Me.ComboC751.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC751.FormattingEnabled = True
        Me.ComboC751.Location = New System.Drawing.Point(519, 22)
        Me.ComboC751.MaxDropDownItems = 9
        Me.ComboC751.MaxLength = 10
        Me.ComboC751.Name = "ComboC751"
        Me.ComboC751.Size = New System.Drawing.Size(231, 24)
        Me.ComboC751.TabIndex = 911
        '
        'LabC751
        '
        Me.LabC751.BackColor = System.Drawing.Color.Transparent
        Me.LabC751.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC751.ForeColor = System.Drawing.Color.Black
        Me.LabC751.Location = New System.Drawing.Point(317, 23)
        Me.LabC751.Name = "LabC751"
        Me.LabC751.Size = New System.Drawing.Size(201, 19)
        Me.LabC751.TabIndex = 910
        Me.LabC751.Text = "身份類別消費滿自動升級"
        Me.LabC751.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC52
        '
        Me.ComboC52.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC52.FormattingEnabled = True
        Me.ComboC52.Location = New System.Drawing.Point(85, 21)
        Me.ComboC52.MaxDropDownItems = 9
        Me.ComboC52.MaxLength = 10
        Me.ComboC52.Name = "ComboC52"
        Me.ComboC52.Size = New System.Drawing.Size(231, 24)
        Me.ComboC52.TabIndex = 907
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(7, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 19)
        Me.Label6.TabIndex = 906
        Me.Label6.Text = "使用折扣"
        '
        'panPrice
        '
        Me.panPrice.BackColor = System.Drawing.Color.Transparent
        Me.panPrice.Controls.Add(Me.btnOther)
        Me.panPrice.Controls.Add(Me.PictureBoxGL1)
        Me.panPrice.Controls.Add(Me.btnPHrase)
        Me.panPrice.Location = New System.Drawing.Point(8, 60)
        Me.panPrice.Name = "panPrice"
        Me.panPrice.Size = New System.Drawing.Size(501, 66)
        Me.panPrice.TabIndex = 909
        Me.panPrice.Visible = False
        '
        'btnOther
        '
        Me.btnOther.BackColor = System.Drawing.Color.Transparent
        Me.btnOther.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnOther.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOther.FlatAppearance.BorderSize = 0
        Me.btnOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOther.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOther.ForeColor = System.Drawing.Color.Black
        Me.btnOther.Location = New System.Drawing.Point(287, 3)
        Me.btnOther.Name = "btnOther"
        Me.btnOther.Size = New System.Drawing.Size(178, 60)
        Me.btnOther.TabIndex = 418
        Me.btnOther.Tag = ""
        Me.btnOther.Text = "折扣設定"
        Me.btnOther.UseVisualStyleBackColor = False
        '
        'PictureBoxGL1
        '
        Me.PictureBoxGL1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxGL1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxGL1.ErrorImage = Nothing
        Me.PictureBoxGL1.Image = Global.DorroVia.My.Resources.Resources._4_Arrow_right
        Me.PictureBoxGL1.Location = New System.Drawing.Point(235, 21)
        Me.PictureBoxGL1.Name = "PictureBoxGL1"
        Me.PictureBoxGL1.Size = New System.Drawing.Size(16, 25)
        Me.PictureBoxGL1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxGL1.TabIndex = 419
        Me.PictureBoxGL1.TabStop = False
        '
        'btnPHrase
        '
        Me.btnPHrase.BackColor = System.Drawing.Color.Transparent
        Me.btnPHrase.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnPHrase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPHrase.FlatAppearance.BorderSize = 0
        Me.btnPHrase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPHrase.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPHrase.ForeColor = System.Drawing.Color.Black
        Me.btnPHrase.Location = New System.Drawing.Point(12, 3)
        Me.btnPHrase.Name = "btnPHrase"
        Me.btnPHrase.Size = New System.Drawing.Size(178, 60)
        Me.btnPHrase.TabIndex = 418
        Me.btnPHrase.Tag = ""
        Me.btnPHrase.Text = "身份類別設定"
        Me.btnPHrase.UseVisualStyleBackColor = False
        '
        'panCard
        '
        Me.panCard.BackColor = System.Drawing.Color.Transparent
        Me.panCard.Controls.Add(Me.btnCard)
        Me.panCard.Location = New System.Drawing.Point(10, 59)
        Me.panCard.Name = "panCard"
        Me.panCard.Size = New System.Drawing.Size(306, 70)
        Me.panCard.TabIndex = 908
        Me.panCard.Visible = False
        '
        'btnCard
        '
        Me.btnCard.BackColor = System.Drawing.Color.Transparent
        Me.btnCard.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnCard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCard.FlatAppearance.BorderSize = 0
        Me.btnCard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCard.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCard.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.btnCard.Location = New System.Drawing.Point(4, 7)
        Me.btnCard.Name = "btnCard"
        Me.btnCard.Size = New System.Drawing.Size(178, 60)
        Me.btnCard.TabIndex = 417
        Me.btnCard.Tag = ""
        Me.btnCard.Text = "持卡折扣設定"
        Me.btnCard.UseVisualStyleBackColor = False
        '
        'TabPage5
        '
        Me.TabPage5.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPage5.Controls.Add(Me.btnC752)
        Me.TabPage5.Controls.Add(Me.ComboC752)
        Me.TabPage5.Controls.Add(Me.Label1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(956, 196)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "折價券"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'btnC752
        '
        Me.btnC752.BackColor = System.Drawing.Color.Transparent
        Me.btnC752.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnC752.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnC752.FlatAppearance.BorderSize = 0
        Me.btnC752.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnC752.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC752.ForeColor = System.Drawing.Color.Black
        Me.btnC752.Location = New System.Drawing.Point(38, 62)
        Me.btnC752.Name = "btnC752"
        Me.btnC752.Size = New System.Drawing.Size(178, 60)
        Me.btnC752.TabIndex = 910
        Me.btnC752.Tag = ""
        Me.btnC752.UseVisualStyleBackColor = False
        '
        'ComboC752
        '
        Me.ComboC752.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC752.FormattingEnabled = True
        Me.ComboC752.Location = New System.Drawing.Point(101, 21)
        Me.ComboC752.MaxDropDownItems = 9
        Me.ComboC752.MaxLength = 10
        Me.ComboC752.Name = "ComboC752"
        Me.ComboC752.Size = New System.Drawing.Size(103, 24)
        Me.ComboC752.TabIndex = 909
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 19)
        Me.Label1.TabIndex = 908
        Me.Label1.Text = "折價券"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage6
        '
        Me.TabPage6.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPage6.Controls.Add(Me.TabControl4)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(956, 196)
        Me.TabPage6.TabIndex = 3
        Me.TabPage6.Text = "消費回饋"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPagePoint)
        Me.TabControl4.Controls.Add(Me.TabPageCHR)
        Me.TabControl4.Location = New System.Drawing.Point(6, 9)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(935, 179)
        Me.TabControl4.TabIndex = 419
        '
        'TabPagePoint
        '
        Me.TabPagePoint.BackColor = System.Drawing.Color.Transparent
        Me.TabPagePoint.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPagePoint.Controls.Add(Me.Label19)
        Me.TabPagePoint.Controls.Add(Me.LabC909_2)
        Me.TabPagePoint.Controls.Add(Me.TxtC909)
        Me.TabPagePoint.Controls.Add(Me.LabC909_1)
        Me.TabPagePoint.Controls.Add(Me.btnMsgSet_0)
        Me.TabPagePoint.Controls.Add(Me.btnC786)
        Me.TabPagePoint.Controls.Add(Me.ComboC786)
        Me.TabPagePoint.Controls.Add(Me.Label5)
        Me.TabPagePoint.Location = New System.Drawing.Point(4, 25)
        Me.TabPagePoint.Name = "TabPagePoint"
        Me.TabPagePoint.Size = New System.Drawing.Size(927, 150)
        Me.TabPagePoint.TabIndex = 3
        Me.TabPagePoint.Text = "積點回饋"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DarkRed
        Me.Label19.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label19.Location = New System.Drawing.Point(485, 62)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(164, 61)
        Me.Label19.TabIndex = 921
        Me.Label19.Text = "消費後累積的點數，" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "隔天才能抵扣使用。"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabC909_2
        '
        Me.LabC909_2.BackColor = System.Drawing.Color.Transparent
        Me.LabC909_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC909_2.ForeColor = System.Drawing.Color.Black
        Me.LabC909_2.Location = New System.Drawing.Point(592, 19)
        Me.LabC909_2.Name = "LabC909_2"
        Me.LabC909_2.Size = New System.Drawing.Size(151, 19)
        Me.LabC909_2.TabIndex = 920
        Me.LabC909_2.Text = "回饋積點。"
        Me.LabC909_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC909
        '
        Me.TxtC909.Location = New System.Drawing.Point(497, 18)
        Me.TxtC909.Name = "TxtC909"
        Me.TxtC909.Size = New System.Drawing.Size(91, 22)
        Me.TxtC909.TabIndex = 919
        Me.TxtC909.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabC909_1
        '
        Me.LabC909_1.BackColor = System.Drawing.Color.Transparent
        Me.LabC909_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC909_1.ForeColor = System.Drawing.Color.Black
        Me.LabC909_1.Location = New System.Drawing.Point(311, 18)
        Me.LabC909_1.Name = "LabC909_1"
        Me.LabC909_1.Size = New System.Drawing.Size(186, 19)
        Me.LabC909_1.TabIndex = 918
        Me.LabC909_1.Text = "銷售折扣 1 元 需要多少"
        Me.LabC909_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnMsgSet_0
        '
        Me.btnMsgSet_0.BackColor = System.Drawing.Color.Transparent
        Me.btnMsgSet_0.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnMsgSet_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMsgSet_0.FlatAppearance.BorderSize = 0
        Me.btnMsgSet_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMsgSet_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMsgSet_0.ForeColor = System.Drawing.Color.Black
        Me.btnMsgSet_0.Location = New System.Drawing.Point(291, 58)
        Me.btnMsgSet_0.Name = "btnMsgSet_0"
        Me.btnMsgSet_0.Size = New System.Drawing.Size(178, 65)
        Me.btnMsgSet_0.TabIndex = 917
        Me.btnMsgSet_0.Tag = ""
        Me.btnMsgSet_0.Text = "積點到期前通知"
        Me.btnMsgSet_0.UseVisualStyleBackColor = False
        '
        'btnC786
        '
        Me.btnC786.BackColor = System.Drawing.Color.Transparent
        Me.btnC786.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnC786.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnC786.FlatAppearance.BorderSize = 0
        Me.btnC786.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnC786.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC786.ForeColor = System.Drawing.Color.Black
        Me.btnC786.Location = New System.Drawing.Point(85, 58)
        Me.btnC786.Name = "btnC786"
        Me.btnC786.Size = New System.Drawing.Size(178, 65)
        Me.btnC786.TabIndex = 916
        Me.btnC786.Tag = ""
        Me.btnC786.Text = "回饋方案設定"
        Me.btnC786.UseVisualStyleBackColor = False
        '
        'ComboC786
        '
        Me.ComboC786.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC786.FormattingEnabled = True
        Me.ComboC786.Location = New System.Drawing.Point(170, 18)
        Me.ComboC786.MaxDropDownItems = 9
        Me.ComboC786.MaxLength = 10
        Me.ComboC786.Name = "ComboC786"
        Me.ComboC786.Size = New System.Drawing.Size(103, 24)
        Me.ComboC786.TabIndex = 915
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(13, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(151, 19)
        Me.Label5.TabIndex = 914
        Me.Label5.Text = "消費後回饋積點"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPageCHR
        '
        Me.TabPageCHR.BackColor = System.Drawing.Color.Transparent
        Me.TabPageCHR.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPageCHR.Controls.Add(Me.btnMsgSet)
        Me.TabPageCHR.Controls.Add(Me.btnC760)
        Me.TabPageCHR.Controls.Add(Me.ComboC760)
        Me.TabPageCHR.Controls.Add(Me.Label2)
        Me.TabPageCHR.Location = New System.Drawing.Point(4, 25)
        Me.TabPageCHR.Name = "TabPageCHR"
        Me.TabPageCHR.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCHR.Size = New System.Drawing.Size(927, 150)
        Me.TabPageCHR.TabIndex = 0
        Me.TabPageCHR.Text = "儲值金 ( 購物金 ) 回饋"
        '
        'btnMsgSet
        '
        Me.btnMsgSet.BackColor = System.Drawing.Color.Transparent
        Me.btnMsgSet.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnMsgSet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMsgSet.FlatAppearance.BorderSize = 0
        Me.btnMsgSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMsgSet.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMsgSet.ForeColor = System.Drawing.Color.Black
        Me.btnMsgSet.Location = New System.Drawing.Point(291, 58)
        Me.btnMsgSet.Name = "btnMsgSet"
        Me.btnMsgSet.Size = New System.Drawing.Size(178, 65)
        Me.btnMsgSet.TabIndex = 914
        Me.btnMsgSet.Tag = ""
        Me.btnMsgSet.Text = "購物金到期前通知"
        Me.btnMsgSet.UseVisualStyleBackColor = False
        '
        'btnC760
        '
        Me.btnC760.BackColor = System.Drawing.Color.Transparent
        Me.btnC760.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnC760.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnC760.FlatAppearance.BorderSize = 0
        Me.btnC760.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnC760.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC760.ForeColor = System.Drawing.Color.Black
        Me.btnC760.Location = New System.Drawing.Point(85, 58)
        Me.btnC760.Name = "btnC760"
        Me.btnC760.Size = New System.Drawing.Size(178, 65)
        Me.btnC760.TabIndex = 913
        Me.btnC760.Tag = ""
        Me.btnC760.Text = "回饋方案設定"
        Me.btnC760.UseVisualStyleBackColor = False
        '
        'ComboC760
        '
        Me.ComboC760.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC760.FormattingEnabled = True
        Me.ComboC760.Location = New System.Drawing.Point(157, 14)
        Me.ComboC760.MaxDropDownItems = 9
        Me.ComboC760.MaxLength = 10
        Me.ComboC760.Name = "ComboC760"
        Me.ComboC760.Size = New System.Drawing.Size(103, 24)
        Me.ComboC760.TabIndex = 912
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(0, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(151, 19)
        Me.Label2.TabIndex = 911
        Me.Label2.Text = "消費後回饋購物金"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelS2
        '
        Me.PanelS2.BackColor = System.Drawing.Color.Transparent
        Me.PanelS2.Controls.Add(Me.Label11)
        Me.PanelS2.Controls.Add(Me.btnMail)
        Me.PanelS2.Controls.Add(Me.btnTelmsg)
        Me.PanelS2.Controls.Add(Me.btnAdd)
        Me.PanelS2.Location = New System.Drawing.Point(13, 301)
        Me.PanelS2.Name = "PanelS2"
        Me.PanelS2.Size = New System.Drawing.Size(979, 105)
        Me.PanelS2.TabIndex = 407
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(232, 78)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(175, 25)
        Me.Label11.TabIndex = 959
        '
        'btnMail
        '
        Me.btnMail.BackColor = System.Drawing.Color.Transparent
        Me.btnMail.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnMail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMail.FlatAppearance.BorderSize = 0
        Me.btnMail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMail.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMail.ForeColor = System.Drawing.Color.Black
        Me.btnMail.Location = New System.Drawing.Point(229, 18)
        Me.btnMail.Name = "btnMail"
        Me.btnMail.Size = New System.Drawing.Size(178, 60)
        Me.btnMail.TabIndex = 271
        Me.btnMail.Tag = ""
        Me.btnMail.Text = "群發Email"
        Me.btnMail.UseVisualStyleBackColor = False
        '
        'btnTelmsg
        '
        Me.btnTelmsg.BackColor = System.Drawing.Color.Transparent
        Me.btnTelmsg.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnTelmsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTelmsg.FlatAppearance.BorderSize = 0
        Me.btnTelmsg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTelmsg.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTelmsg.ForeColor = System.Drawing.Color.Black
        Me.btnTelmsg.Location = New System.Drawing.Point(432, 18)
        Me.btnTelmsg.Name = "btnTelmsg"
        Me.btnTelmsg.Size = New System.Drawing.Size(178, 60)
        Me.btnTelmsg.TabIndex = 270
        Me.btnTelmsg.Tag = ""
        Me.btnTelmsg.Text = "行動電話簡訊"
        Me.btnTelmsg.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAdd.FlatAppearance.BorderSize = 0
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.Location = New System.Drawing.Point(26, 18)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(178, 60)
        Me.btnAdd.TabIndex = 269
        Me.btnAdd.Tag = ""
        Me.btnAdd.Text = "地址條"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'ButtonS4
        '
        Me.ButtonS4.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS4.AutoSize = True
        Me.ButtonS4.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS4.ForeColor = System.Drawing.Color.Black
        Me.ButtonS4.Location = New System.Drawing.Point(12, 546)
        Me.ButtonS4.Name = "ButtonS4"
        Me.ButtonS4.Size = New System.Drawing.Size(121, 29)
        Me.ButtonS4.TabIndex = 902
        Me.ButtonS4.Text = "顧客儲值預收"
        Me.ButtonS4.UseVisualStyleBackColor = False
        '
        'PanelS4
        '
        Me.PanelS4.BackColor = System.Drawing.Color.Transparent
        Me.PanelS4.Controls.Add(Me.TabControl3)
        Me.PanelS4.Controls.Add(Me.LabelC22)
        Me.PanelS4.Controls.Add(Me.ComboC22)
        Me.PanelS4.Location = New System.Drawing.Point(13, 560)
        Me.PanelS4.Name = "PanelS4"
        Me.PanelS4.Size = New System.Drawing.Size(980, 241)
        Me.PanelS4.TabIndex = 901
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPageCH)
        Me.TabControl3.Controls.Add(Me.TabPageTIMES)
        Me.TabControl3.Location = New System.Drawing.Point(292, 11)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(685, 183)
        Me.TabControl3.TabIndex = 418
        '
        'TabPageCH
        '
        Me.TabPageCH.BackColor = System.Drawing.Color.Transparent
        Me.TabPageCH.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPageCH.Controls.Add(Me.LinkLabelC22)
        Me.TabPageCH.Controls.Add(Me.LinkLabelC140B)
        Me.TabPageCH.Controls.Add(Me.LinkLabelC140A)
        Me.TabPageCH.Controls.Add(Me.lblC707c)
        Me.TabPageCH.Controls.Add(Me.LabelC140)
        Me.TabPageCH.Controls.Add(Me.lkC707)
        Me.TabPageCH.Controls.Add(Me.ComboC707)
        Me.TabPageCH.Controls.Add(Me.ComboC140)
        Me.TabPageCH.Controls.Add(Me.lblC707)
        Me.TabPageCH.Controls.Add(Me.ComboC161)
        Me.TabPageCH.Location = New System.Drawing.Point(4, 25)
        Me.TabPageCH.Name = "TabPageCH"
        Me.TabPageCH.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCH.Size = New System.Drawing.Size(677, 154)
        Me.TabPageCH.TabIndex = 0
        Me.TabPageCH.Text = "顧客儲值"
        '
        'LinkLabelC22
        '
        Me.LinkLabelC22.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelC22.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelC22.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelC22.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabelC22.Location = New System.Drawing.Point(591, 5)
        Me.LinkLabelC22.Name = "LinkLabelC22"
        Me.LinkLabelC22.Size = New System.Drawing.Size(82, 21)
        Me.LinkLabelC22.TabIndex = 649
        Me.LinkLabelC22.TabStop = True
        Me.LinkLabelC22.Text = "如何使用?"
        Me.LinkLabelC22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelC140B
        '
        Me.LinkLabelC140B.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelC140B.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC140B.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelC140B.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelC140B.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelC140B.Location = New System.Drawing.Point(416, 13)
        Me.LinkLabelC140B.Name = "LinkLabelC140B"
        Me.LinkLabelC140B.Size = New System.Drawing.Size(107, 21)
        Me.LinkLabelC140B.TabIndex = 648
        Me.LinkLabelC140B.TabStop = True
        Me.LinkLabelC140B.Text = "儲值號碼變更"
        Me.LinkLabelC140B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelC140A
        '
        Me.LinkLabelC140A.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelC140A.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC140A.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelC140A.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelC140A.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelC140A.Location = New System.Drawing.Point(19, 103)
        Me.LinkLabelC140A.Name = "LinkLabelC140A"
        Me.LinkLabelC140A.Size = New System.Drawing.Size(107, 21)
        Me.LinkLabelC140A.TabIndex = 647
        Me.LinkLabelC140A.TabStop = True
        Me.LinkLabelC140A.Text = "儲值餘額變更"
        Me.LinkLabelC140A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC707c
        '
        Me.lblC707c.BackColor = System.Drawing.Color.Transparent
        Me.lblC707c.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC707c.ForeColor = System.Drawing.Color.Black
        Me.lblC707c.Location = New System.Drawing.Point(98, 70)
        Me.lblC707c.Name = "lblC707c"
        Me.lblC707c.Size = New System.Drawing.Size(177, 21)
        Me.lblC707c.TabIndex = 646
        Me.lblC707c.Text = "( 例:儲值1000 送100 )"
        Me.lblC707c.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelC140
        '
        Me.LabelC140.BackColor = System.Drawing.Color.Transparent
        Me.LabelC140.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC140.ForeColor = System.Drawing.Color.Black
        Me.LabelC140.Location = New System.Drawing.Point(10, 16)
        Me.LabelC140.Name = "LabelC140"
        Me.LabelC140.Size = New System.Drawing.Size(83, 21)
        Me.LabelC140.TabIndex = 413
        Me.LabelC140.Text = "儲值功能"
        Me.LabelC140.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lkC707
        '
        Me.lkC707.ActiveLinkColor = System.Drawing.Color.Red
        Me.lkC707.BackColor = System.Drawing.Color.Transparent
        Me.lkC707.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lkC707.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lkC707.LinkColor = System.Drawing.Color.Navy
        Me.lkC707.Location = New System.Drawing.Point(194, 46)
        Me.lkC707.Name = "lkC707"
        Me.lkC707.Size = New System.Drawing.Size(107, 21)
        Me.lkC707.TabIndex = 645
        Me.lkC707.TabStop = True
        Me.lkC707.Text = "儲值回饋設定"
        Me.lkC707.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC707
        '
        Me.ComboC707.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC707.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC707.FormattingEnabled = True
        Me.ComboC707.Location = New System.Drawing.Point(101, 43)
        Me.ComboC707.Name = "ComboC707"
        Me.ComboC707.Size = New System.Drawing.Size(87, 24)
        Me.ComboC707.TabIndex = 643
        '
        'ComboC140
        '
        Me.ComboC140.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC140.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC140.FormattingEnabled = True
        Me.ComboC140.Location = New System.Drawing.Point(101, 12)
        Me.ComboC140.Name = "ComboC140"
        Me.ComboC140.Size = New System.Drawing.Size(87, 24)
        Me.ComboC140.TabIndex = 412
        '
        'lblC707
        '
        Me.lblC707.BackColor = System.Drawing.Color.Transparent
        Me.lblC707.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC707.ForeColor = System.Drawing.Color.Black
        Me.lblC707.Location = New System.Drawing.Point(12, 46)
        Me.lblC707.Name = "lblC707"
        Me.lblC707.Size = New System.Drawing.Size(80, 21)
        Me.lblC707.TabIndex = 644
        Me.lblC707.Text = "儲值回饋"
        Me.lblC707.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC161
        '
        Me.ComboC161.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC161.FormattingEnabled = True
        Me.ComboC161.Location = New System.Drawing.Point(197, 12)
        Me.ComboC161.Name = "ComboC161"
        Me.ComboC161.Size = New System.Drawing.Size(213, 24)
        Me.ComboC161.TabIndex = 616
        '
        'TabPageTIMES
        '
        Me.TabPageTIMES.BackColor = System.Drawing.Color.Transparent
        Me.TabPageTIMES.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPageTIMES.Controls.Add(Me.ComboC874)
        Me.TabPageTIMES.Controls.Add(Me.LabC874)
        Me.TabPageTIMES.Controls.Add(Me.ComboC843)
        Me.TabPageTIMES.Controls.Add(Me.LblC843)
        Me.TabPageTIMES.Controls.Add(Me.LinkLabelC141B)
        Me.TabPageTIMES.Controls.Add(Me.LinkLabelC141A)
        Me.TabPageTIMES.Controls.Add(Me.lblC712)
        Me.TabPageTIMES.Controls.Add(Me.ComboC712)
        Me.TabPageTIMES.Controls.Add(Me.ComboC141)
        Me.TabPageTIMES.Controls.Add(Me.LabelC141)
        Me.TabPageTIMES.Location = New System.Drawing.Point(4, 25)
        Me.TabPageTIMES.Name = "TabPageTIMES"
        Me.TabPageTIMES.Size = New System.Drawing.Size(677, 154)
        Me.TabPageTIMES.TabIndex = 3
        Me.TabPageTIMES.Text = "回數券(服務)/提貨券(商品)"
        '
        'ComboC874
        '
        Me.ComboC874.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC874.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC874.FormattingEnabled = True
        Me.ComboC874.Location = New System.Drawing.Point(386, 76)
        Me.ComboC874.Name = "ComboC874"
        Me.ComboC874.Size = New System.Drawing.Size(128, 24)
        Me.ComboC874.TabIndex = 670
        '
        'LabC874
        '
        Me.LabC874.BackColor = System.Drawing.Color.Transparent
        Me.LabC874.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC874.ForeColor = System.Drawing.Color.Black
        Me.LabC874.Location = New System.Drawing.Point(200, 78)
        Me.LabC874.Name = "LabC874"
        Me.LabC874.Size = New System.Drawing.Size(186, 21)
        Me.LabC874.TabIndex = 669
        Me.LabC874.Text = "回數券到期自動調整變0"
        Me.LabC874.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC843
        '
        Me.ComboC843.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC843.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC843.FormattingEnabled = True
        Me.ComboC843.Location = New System.Drawing.Point(386, 46)
        Me.ComboC843.Name = "ComboC843"
        Me.ComboC843.Size = New System.Drawing.Size(128, 24)
        Me.ComboC843.TabIndex = 668
        '
        'LblC843
        '
        Me.LblC843.BackColor = System.Drawing.Color.Transparent
        Me.LblC843.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblC843.ForeColor = System.Drawing.Color.Black
        Me.LblC843.Location = New System.Drawing.Point(226, 48)
        Me.LblC843.Name = "LblC843"
        Me.LblC843.Size = New System.Drawing.Size(160, 21)
        Me.LblC843.TabIndex = 667
        Me.LblC843.Text = "回數券每月自動消費"
        Me.LblC843.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabelC141B
        '
        Me.LinkLabelC141B.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelC141B.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC141B.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelC141B.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelC141B.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelC141B.Location = New System.Drawing.Point(86, 93)
        Me.LinkLabelC141B.Name = "LinkLabelC141B"
        Me.LinkLabelC141B.Size = New System.Drawing.Size(132, 21)
        Me.LinkLabelC141B.TabIndex = 650
        Me.LinkLabelC141B.TabStop = True
        Me.LinkLabelC141B.Text = "回數券餘額變更"
        Me.LinkLabelC141B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelC141A
        '
        Me.LinkLabelC141A.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelC141A.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC141A.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelC141A.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelC141A.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelC141A.Location = New System.Drawing.Point(86, 57)
        Me.LinkLabelC141A.Name = "LinkLabelC141A"
        Me.LinkLabelC141A.Size = New System.Drawing.Size(90, 21)
        Me.LinkLabelC141A.TabIndex = 649
        Me.LinkLabelC141A.TabStop = True
        Me.LinkLabelC141A.Text = "回數券設定"
        Me.LinkLabelC141A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC712
        '
        Me.lblC712.BackColor = System.Drawing.Color.Transparent
        Me.lblC712.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC712.ForeColor = System.Drawing.Color.Black
        Me.lblC712.Location = New System.Drawing.Point(225, 17)
        Me.lblC712.Name = "lblC712"
        Me.lblC712.Size = New System.Drawing.Size(114, 21)
        Me.lblC712.TabIndex = 648
        Me.lblC712.Text = "回數券抵扣時"
        Me.lblC712.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC712
        '
        Me.ComboC712.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC712.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC712.FormattingEnabled = True
        Me.ComboC712.Location = New System.Drawing.Point(345, 16)
        Me.ComboC712.Name = "ComboC712"
        Me.ComboC712.Size = New System.Drawing.Size(128, 24)
        Me.ComboC712.TabIndex = 647
        '
        'ComboC141
        '
        Me.ComboC141.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC141.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC141.FormattingEnabled = True
        Me.ComboC141.Location = New System.Drawing.Point(89, 15)
        Me.ComboC141.Name = "ComboC141"
        Me.ComboC141.Size = New System.Drawing.Size(87, 24)
        Me.ComboC141.TabIndex = 414
        '
        'LabelC141
        '
        Me.LabelC141.BackColor = System.Drawing.Color.Transparent
        Me.LabelC141.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC141.ForeColor = System.Drawing.Color.Black
        Me.LabelC141.Location = New System.Drawing.Point(11, 16)
        Me.LabelC141.Name = "LabelC141"
        Me.LabelC141.Size = New System.Drawing.Size(69, 21)
        Me.LabelC141.TabIndex = 415
        Me.LabelC141.Text = "回數券"
        Me.LabelC141.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC22
        '
        Me.LabelC22.BackColor = System.Drawing.Color.Transparent
        Me.LabelC22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC22.ForeColor = System.Drawing.Color.Black
        Me.LabelC22.Location = New System.Drawing.Point(3, 11)
        Me.LabelC22.Name = "LabelC22"
        Me.LabelC22.Size = New System.Drawing.Size(85, 21)
        Me.LabelC22.TabIndex = 403
        Me.LabelC22.Text = "使用預收"
        Me.LabelC22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC22
        '
        Me.ComboC22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC22.FormattingEnabled = True
        Me.ComboC22.Location = New System.Drawing.Point(90, 8)
        Me.ComboC22.Name = "ComboC22"
        Me.ComboC22.Size = New System.Drawing.Size(87, 24)
        Me.ComboC22.TabIndex = 402
        '
        'PanMsgSet
        '
        Me.PanMsgSet.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.PanMsgSet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanMsgSet.Controls.Add(Me.Panel1)
        Me.PanMsgSet.Controls.Add(Me.btnCLOSEM)
        Me.PanMsgSet.Controls.Add(Me.Label7)
        Me.PanMsgSet.Controls.Add(Me.ComboC726)
        Me.PanMsgSet.Controls.Add(Me.Label3)
        Me.PanMsgSet.Location = New System.Drawing.Point(1015, 154)
        Me.PanMsgSet.Name = "PanMsgSet"
        Me.PanMsgSet.Size = New System.Drawing.Size(431, 161)
        Me.PanMsgSet.TabIndex = 915
        Me.PanMsgSet.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.ComboC727)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.LKStyle)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.ComboC728)
        Me.Panel1.Location = New System.Drawing.Point(11, 50)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(396, 100)
        Me.Panel1.TabIndex = 923
        '
        'ComboC727
        '
        Me.ComboC727.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC727.FormattingEnabled = True
        Me.ComboC727.Location = New System.Drawing.Point(150, 7)
        Me.ComboC727.MaxDropDownItems = 9
        Me.ComboC727.MaxLength = 10
        Me.ComboC727.Name = "ComboC727"
        Me.ComboC727.Size = New System.Drawing.Size(101, 24)
        Me.ComboC727.TabIndex = 916
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(257, 39)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(134, 19)
        Me.Label10.TabIndex = 922
        Me.Label10.Text = "天，通知第二次"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(12, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(132, 19)
        Me.Label4.TabIndex = 914
        Me.Label4.Text = "回饋金到期前"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(256, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(134, 19)
        Me.Label8.TabIndex = 917
        Me.Label8.Text = "天，通知第一次"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LKStyle
        '
        Me.LKStyle.ActiveLinkColor = System.Drawing.Color.Red
        Me.LKStyle.BackColor = System.Drawing.Color.Transparent
        Me.LKStyle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LKStyle.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LKStyle.LinkColor = System.Drawing.Color.Navy
        Me.LKStyle.Location = New System.Drawing.Point(283, 70)
        Me.LKStyle.Name = "LKStyle"
        Me.LKStyle.Size = New System.Drawing.Size(107, 21)
        Me.LKStyle.TabIndex = 920
        Me.LKStyle.TabStop = True
        Me.LKStyle.Text = "通知格式設定"
        Me.LKStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(12, 41)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(132, 19)
        Me.Label9.TabIndex = 918
        Me.Label9.Text = "回饋金到期前"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC728
        '
        Me.ComboC728.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC728.FormattingEnabled = True
        Me.ComboC728.Location = New System.Drawing.Point(150, 39)
        Me.ComboC728.MaxDropDownItems = 9
        Me.ComboC728.MaxLength = 10
        Me.ComboC728.Name = "ComboC728"
        Me.ComboC728.Size = New System.Drawing.Size(101, 24)
        Me.ComboC728.TabIndex = 919
        '
        'btnCLOSEM
        '
        Me.btnCLOSEM.BackColor = System.Drawing.Color.Transparent
        Me.btnCLOSEM.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.btnCLOSEM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCLOSEM.FlatAppearance.BorderSize = 0
        Me.btnCLOSEM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCLOSEM.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCLOSEM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.btnCLOSEM.Location = New System.Drawing.Point(368, 10)
        Me.btnCLOSEM.Name = "btnCLOSEM"
        Me.btnCLOSEM.Size = New System.Drawing.Size(36, 34)
        Me.btnCLOSEM.TabIndex = 921
        Me.btnCLOSEM.Tag = ""
        Me.btnCLOSEM.Text = "X"
        Me.btnCLOSEM.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(264, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 19)
        Me.Label7.TabIndex = 915
        Me.Label7.Text = "個月"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC726
        '
        Me.ComboC726.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC726.FormattingEnabled = True
        Me.ComboC726.Location = New System.Drawing.Point(160, 22)
        Me.ComboC726.MaxDropDownItems = 9
        Me.ComboC726.MaxLength = 10
        Me.ComboC726.Name = "ComboC726"
        Me.ComboC726.Size = New System.Drawing.Size(101, 24)
        Me.ComboC726.TabIndex = 913
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(22, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 19)
        Me.Label3.TabIndex = 912
        Me.Label3.Text = "回饋金有效期限"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'PanMsgSet_0
        '
        Me.PanMsgSet_0.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.PanMsgSet_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanMsgSet_0.Controls.Add(Me.Panel3)
        Me.PanMsgSet_0.Controls.Add(Me.btnCLOSEM_0)
        Me.PanMsgSet_0.Controls.Add(Me.Label17)
        Me.PanMsgSet_0.Controls.Add(Me.ComboC804)
        Me.PanMsgSet_0.Controls.Add(Me.Label18)
        Me.PanMsgSet_0.Location = New System.Drawing.Point(1019, 321)
        Me.PanMsgSet_0.Name = "PanMsgSet_0"
        Me.PanMsgSet_0.Size = New System.Drawing.Size(431, 161)
        Me.PanMsgSet_0.TabIndex = 916
        Me.PanMsgSet_0.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.ComboC805)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.LKStyle_0)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.ComboC806)
        Me.Panel3.Location = New System.Drawing.Point(11, 50)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(396, 100)
        Me.Panel3.TabIndex = 923
        '
        'ComboC805
        '
        Me.ComboC805.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC805.FormattingEnabled = True
        Me.ComboC805.Location = New System.Drawing.Point(150, 7)
        Me.ComboC805.MaxDropDownItems = 9
        Me.ComboC805.MaxLength = 10
        Me.ComboC805.Name = "ComboC805"
        Me.ComboC805.Size = New System.Drawing.Size(101, 24)
        Me.ComboC805.TabIndex = 916
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(257, 39)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(134, 19)
        Me.Label13.TabIndex = 922
        Me.Label13.Text = "天，通知第二次"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(12, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(132, 19)
        Me.Label14.TabIndex = 914
        Me.Label14.Text = "累積點數到期前"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(256, 9)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(134, 19)
        Me.Label15.TabIndex = 917
        Me.Label15.Text = "天，通知第一次"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LKStyle_0
        '
        Me.LKStyle_0.ActiveLinkColor = System.Drawing.Color.Red
        Me.LKStyle_0.BackColor = System.Drawing.Color.Transparent
        Me.LKStyle_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LKStyle_0.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LKStyle_0.LinkColor = System.Drawing.Color.Navy
        Me.LKStyle_0.Location = New System.Drawing.Point(283, 70)
        Me.LKStyle_0.Name = "LKStyle_0"
        Me.LKStyle_0.Size = New System.Drawing.Size(107, 21)
        Me.LKStyle_0.TabIndex = 920
        Me.LKStyle_0.TabStop = True
        Me.LKStyle_0.Text = "通知格式設定"
        Me.LKStyle_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(12, 41)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(132, 19)
        Me.Label16.TabIndex = 918
        Me.Label16.Text = "累積點數到期前"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC806
        '
        Me.ComboC806.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC806.FormattingEnabled = True
        Me.ComboC806.Location = New System.Drawing.Point(150, 39)
        Me.ComboC806.MaxDropDownItems = 9
        Me.ComboC806.MaxLength = 10
        Me.ComboC806.Name = "ComboC806"
        Me.ComboC806.Size = New System.Drawing.Size(101, 24)
        Me.ComboC806.TabIndex = 919
        '
        'btnCLOSEM_0
        '
        Me.btnCLOSEM_0.BackColor = System.Drawing.Color.Transparent
        Me.btnCLOSEM_0.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.btnCLOSEM_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCLOSEM_0.FlatAppearance.BorderSize = 0
        Me.btnCLOSEM_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCLOSEM_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCLOSEM_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.btnCLOSEM_0.Location = New System.Drawing.Point(368, 10)
        Me.btnCLOSEM_0.Name = "btnCLOSEM_0"
        Me.btnCLOSEM_0.Size = New System.Drawing.Size(36, 34)
        Me.btnCLOSEM_0.TabIndex = 921
        Me.btnCLOSEM_0.Tag = ""
        Me.btnCLOSEM_0.Text = "X"
        Me.btnCLOSEM_0.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(264, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 19)
        Me.Label17.TabIndex = 915
        Me.Label17.Text = "個月"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC804
        '
        Me.ComboC804.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC804.FormattingEnabled = True
        Me.ComboC804.Location = New System.Drawing.Point(160, 22)
        Me.ComboC804.MaxDropDownItems = 9
        Me.ComboC804.MaxLength = 10
        Me.ComboC804.Name = "ComboC804"
        Me.ComboC804.Size = New System.Drawing.Size(101, 24)
        Me.ComboC804.TabIndex = 913
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(22, 25)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(132, 19)
        Me.Label18.TabIndex = 912
        Me.Label18.Text = "累積點數有效期限"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmMarketingMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.DorroVia.My.Resources.Resources.Ez_Invtry1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1003, 732)
        Me.Controls.Add(Me.PanMsgSet_0)
        Me.Controls.Add(Me.PanMsgSet)
        Me.Controls.Add(Me.ButtonS4)
        Me.Controls.Add(Me.PanelS4)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonS3)
        Me.Controls.Add(Me.ButtonS2)
        Me.Controls.Add(Me.ButtonS1)
        Me.Controls.Add(Me.PanelS3)
        Me.Controls.Add(Me.PanelS1)
        Me.Controls.Add(Me.PanelS2)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMarketingMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "促銷-提升您的營業額"
        Me.PanelS3.ResumeLayout(False)
        Me.PanelS1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.panItemSet.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.panPrice.ResumeLayout(False)
        CType(Me.PictureBoxGL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panCard.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabControl4.ResumeLayout(False)
        Me.TabPagePoint.ResumeLayout(False)
        Me.TabPagePoint.PerformLayout()
        Me.TabPageCHR.ResumeLayout(False)
        Me.PanelS2.ResumeLayout(False)
        Me.PanelS4.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPageCH.ResumeLayout(False)
        Me.TabPageTIMES.ResumeLayout(False)
        Me.PanMsgSet.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanMsgSet_0.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
