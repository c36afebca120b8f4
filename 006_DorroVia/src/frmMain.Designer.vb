Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.開啟ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.關閉ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_1112 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button_1111 = New System.Windows.Forms.Button()
        Me.Button_1072 = New System.Windows.Forms.Button()
        Me.LabelEmpLoad = New System.Windows.Forms.Label()
        Me.LKRemind = New System.Windows.Forms.LinkLabel()
        Me.ButTest5 = New System.Windows.Forms.Button()
        Me.ButtonPrn5 = New System.Windows.Forms.Button()
        Me.AA03 = New System.Windows.Forms.Label()
        Me.LinkAP = New System.Windows.Forms.LinkLabel()
        Me.LinkAR = New System.Windows.Forms.LinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxGD2 = New System.Windows.Forms.PictureBox()
        Me.AA05 = New System.Windows.Forms.Label()
        Me.LinkLabel_PAY = New System.Windows.Forms.LinkLabel()
        Me.ButTest3 = New System.Windows.Forms.Button()
        Me.LL01 = New System.Windows.Forms.PictureBox()
        Me.AA02 = New System.Windows.Forms.PictureBox()
        Me.Labelmail_msg = New System.Windows.Forms.Label()
        Me.LinkLabelTBB009QEN = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelTBB009Q = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelTBB009L = New System.Windows.Forms.LinkLabel()
        Me.ButTest2 = New System.Windows.Forms.Button()
        Me.ButTest1 = New System.Windows.Forms.Button()
        Me.AA04 = New System.Windows.Forms.Label()
        Me.AA01 = New System.Windows.Forms.PictureBox()
        Me.ButtonPro7 = New System.Windows.Forms.Button()
        Me.panOut = New System.Windows.Forms.Panel()
        Me.AA07 = New System.Windows.Forms.PictureBox()
        Me.LL12 = New System.Windows.Forms.Label()
        Me.LabelPLAY = New System.Windows.Forms.Label()
        Me.LabelQUS = New System.Windows.Forms.Label()
        Me.LabelDATA = New System.Windows.Forms.Label()
        Me.LabelPAY = New System.Windows.Forms.Label()
        Me.btnData = New System.Windows.Forms.Button()
        Me.btnPay = New System.Windows.Forms.Button()
        Me.AA08 = New System.Windows.Forms.Label()
        Me.ButtonTeach = New System.Windows.Forms.Button()
        Me.ButtonHELP = New System.Windows.Forms.Button()
        Me.AA06 = New System.Windows.Forms.Label()
        Me.LL02 = New System.Windows.Forms.Label()
        Me.LL11 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxGR = New System.Windows.Forms.PictureBox()
        Me.PictureBoxGD1 = New System.Windows.Forms.PictureBox()
        Me.TL1 = New System.Windows.Forms.Label()
        Me.PictureBoxGU = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PictureBoxYR = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ButtonPro1 = New System.Windows.Forms.Button()
        Me.ButtonPrn2 = New System.Windows.Forms.Button()
        Me.ButtonPro5 = New System.Windows.Forms.Button()
        Me.ButtonPro0 = New System.Windows.Forms.Button()
        Me.ButtonPro4 = New System.Windows.Forms.Button()
        Me.ButtonPro6 = New System.Windows.Forms.Button()
        Me.lkTrack = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelTEST = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelSALES = New System.Windows.Forms.LinkLabel()
        Me.ButtonPrn3 = New System.Windows.Forms.Button()
        Me.ButtonPrn4 = New System.Windows.Forms.Button()
        Me.LinkLabelpur = New System.Windows.Forms.LinkLabel()
        Me.ButtonPro2 = New System.Windows.Forms.Button()
        Me.ButtonPro3 = New System.Windows.Forms.Button()
        Me.TxtBackDay = New System.Windows.Forms.TextBox()
        Me.ToolStrip_Y = New System.Windows.Forms.ToolStrip()
        Me.ToolCUST = New System.Windows.Forms.ToolStripButton()
        Me.TooLEmp = New System.Windows.Forms.ToolStripButton()
        Me.ToolFlag = New System.Windows.Forms.ToolStripButton()
        Me.ToolSale = New System.Windows.Forms.ToolStripButton()
        Me.ToolItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolSup = New System.Windows.Forms.ToolStripButton()
        Me.ToolItemMain = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_X = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolOption = New System.Windows.Forms.ToolStripButton()
        Me.ToolPos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripEC = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripMOMO = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSP = New System.Windows.Forms.ToolStripButton()
        Me.ToolInWork = New System.Windows.Forms.ToolStripButton()
        Me.ToolUSale = New System.Windows.Forms.ToolStripButton()
        Me.ToolCard = New System.Windows.Forms.ToolStripButton()
        Me.ToolDat = New System.Windows.Forms.ToolStripButton()
        Me.ToolUser = New System.Windows.Forms.ToolStripButton()
        Me.ToolData = New System.Windows.Forms.ToolStripButton()
        Me.Toolcell = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripUp = New System.Windows.Forms.ToolStripButton()
        Me.ToolOUT = New System.Windows.Forms.ToolStripButton()
        Me.Toolsmall = New System.Windows.Forms.ToolStripButton()
        Me.ToolTest = New System.Windows.Forms.ToolStripButton()
        Me.TooLExit = New System.Windows.Forms.ToolStripButton()
        Me.LinkLabelDPI = New System.Windows.Forms.LinkLabel()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorkerBK = New System.ComponentModel.BackgroundWorker()
        Me.TimerBK = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorkerBKP = New System.ComponentModel.BackgroundWorker()
        Me.TimerCLOSE = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorkerBKD = New System.ComponentModel.BackgroundWorker()
        Me.TimerALL = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorkerBKCk = New System.ComponentModel.BackgroundWorker()
        Me.Timermsg = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorkerMail = New System.ComponentModel.BackgroundWorker()
        Me.TimerRunSendMail = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.Timermsg2 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorkerMail_bitch = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker4 = New System.ComponentModel.BackgroundWorker()
        Me.BackgrWorkprn = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerPur = New System.ComponentModel.BackgroundWorker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BackgroundWorker_cn = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker_editdata = New System.ComponentModel.BackgroundWorker()
        Me.Timer_auto_POS = New System.Windows.Forms.Timer(Me.components)
        Me.Timermsg3 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorkerCardIn = New System.ComponentModel.BackgroundWorker()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.LeftToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxGD2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LL01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AA02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AA01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AA07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LL11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxGR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxGD1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxGU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxYR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip_Y.SuspendLayout()
        Me.ToolStrip_X.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "EZTooL"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.開啟ToolStripMenuItem, Me.ToolStripSeparator2, Me.關閉ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(99, 54)
        '
        '開啟ToolStripMenuItem
        '
        Me.開啟ToolStripMenuItem.Name = "開啟ToolStripMenuItem"
        Me.開啟ToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.開啟ToolStripMenuItem.Text = "開啟"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(95, 6)
        '
        '關閉ToolStripMenuItem
        '
        Me.關閉ToolStripMenuItem.Name = "關閉ToolStripMenuItem"
        Me.關閉ToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.關閉ToolStripMenuItem.Text = "關閉"
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripContainer1.ContentPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Panel1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LabelEmpLoad)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LKRemind)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ButTest5)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ButtonPrn5)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.AA03)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LinkAP)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LinkAR)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.PictureBox1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.PictureBoxGD2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.AA05)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LinkLabel_PAY)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ButTest3)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LL01)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.AA02)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Labelmail_msg)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LinkLabelTBB009QEN)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LinkLabelTBB009Q)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LinkLabelTBB009L)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ButTest2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ButTest1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.AA04)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.AA01)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ButtonPro7)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.panOut)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.AA07)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LL12)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LabelPLAY)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LabelQUS)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LabelDATA)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LabelPAY)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.btnData)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.btnPay)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.AA08)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ButtonTeach)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ButtonHELP)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.AA06)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LL02)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LL11)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.PictureBoxGR)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.PictureBoxGD1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TL1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.PictureBoxGU)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label13)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.PictureBoxYR)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label12)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label10)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label4)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label9)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label5)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label8)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label6)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label7)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ButtonPro1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ButtonPrn2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ButtonPro5)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ButtonPro0)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ButtonPro4)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ButtonPro6)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.lkTrack)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LinkLabelTEST)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LinkLabelSALES)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ButtonPrn3)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ButtonPrn4)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.LinkLabelpur)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ButtonPro2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ButtonPro3)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TxtBackDay)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(913, 653)
        Try 'Mono's ToolStripPanel refuses a transparent back colour
            Me.ToolStripContainer1.LeftToolStripPanel.BackColor = System.Drawing.Color.Transparent
        Catch ex As ArgumentException
        End Try
        Me.ToolStripContainer1.LeftToolStripPanel.Controls.Add(Me.ToolStrip_Y)
        Me.ToolStripContainer1.Location = New System.Drawing.Point(68, 41)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(1015, 738)
        Me.ToolStripContainer1.TabIndex = 231
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Try 'Mono's ToolStripPanel refuses a transparent back colour
            Me.ToolStripContainer1.TopToolStripPanel.BackColor = System.Drawing.Color.Transparent
        Catch ex As ArgumentException
        End Try
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip_X)
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.bg1
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button_1112)
        Me.Panel1.Controls.Add(Me.Button13)
        Me.Panel1.Controls.Add(Me.Button_1111)
        Me.Panel1.Controls.Add(Me.Button_1072)
        Me.Panel1.Location = New System.Drawing.Point(37, 424)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(276, 172)
        Me.Panel1.TabIndex = 924
        Me.Panel1.Visible = False
        '
        'Button_1112
        '
        Me.Button_1112.BackColor = System.Drawing.Color.Transparent
        Me.Button_1112.BackgroundImage = My.Resources.Resources.Button_home_5
        Me.Button_1112.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_1112.FlatAppearance.BorderSize = 0
        Me.Button_1112.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_1112.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_1112.ForeColor = System.Drawing.Color.Black
        Me.Button_1112.Location = New System.Drawing.Point(15, 93)
        Me.Button_1112.Name = "Button_1112"
        Me.Button_1112.Size = New System.Drawing.Size(120, 60)
        Me.Button_1112.TabIndex = 917
        Me.Button_1112.Tag = ""
        Me.Button_1112.Text = "顧客售後分析"
        Me.ToolTip2.SetToolTip(Me.Button_1112, "多規格商品或多據點的商品庫存、銷售狀況一覽")
        Me.Button_1112.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.Transparent
        Me.Button13.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button13.FlatAppearance.BorderSize = 0
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.ForeColor = System.Drawing.Color.Black
        Me.Button13.Location = New System.Drawing.Point(223, 3)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(43, 30)
        Me.Button13.TabIndex = 916
        Me.Button13.Text = "X"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button_1111
        '
        Me.Button_1111.BackColor = System.Drawing.Color.Transparent
        Me.Button_1111.BackgroundImage = My.Resources.Resources.Button_home_5
        Me.Button_1111.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_1111.FlatAppearance.BorderSize = 0
        Me.Button_1111.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_1111.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_1111.ForeColor = System.Drawing.Color.Black
        Me.Button_1111.Location = New System.Drawing.Point(146, 93)
        Me.Button_1111.Name = "Button_1111"
        Me.Button_1111.Size = New System.Drawing.Size(120, 60)
        Me.Button_1111.TabIndex = 912
        Me.Button_1111.Tag = ""
        Me.Button_1111.Text = "業績分析"
        Me.Button_1111.UseVisualStyleBackColor = False
        '
        'Button_1072
        '
        Me.Button_1072.BackColor = System.Drawing.Color.Transparent
        Me.Button_1072.BackgroundImage = My.Resources.Resources.Button_home_5
        Me.Button_1072.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_1072.FlatAppearance.BorderSize = 0
        Me.Button_1072.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_1072.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_1072.ForeColor = System.Drawing.Color.Black
        Me.Button_1072.Location = New System.Drawing.Point(15, 22)
        Me.Button_1072.Name = "Button_1072"
        Me.Button_1072.Size = New System.Drawing.Size(120, 60)
        Me.Button_1072.TabIndex = 911
        Me.Button_1072.Tag = ""
        Me.Button_1072.Text = "商品主控台"
        Me.ToolTip2.SetToolTip(Me.Button_1072, "多規格商品或多據點的商品庫存、銷售狀況一覽")
        Me.Button_1072.UseVisualStyleBackColor = False
        '
        'LabelEmpLoad
        '
        Me.LabelEmpLoad.BackColor = System.Drawing.Color.Transparent
        Me.LabelEmpLoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelEmpLoad.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEmpLoad.ForeColor = System.Drawing.Color.Black
        Me.LabelEmpLoad.Location = New System.Drawing.Point(312, 265)
        Me.LabelEmpLoad.Name = "LabelEmpLoad"
        Me.LabelEmpLoad.Size = New System.Drawing.Size(187, 91)
        Me.LabelEmpLoad.TabIndex = 213
        Me.LabelEmpLoad.Text = "刷卡訊息"
        Me.LabelEmpLoad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelEmpLoad.Visible = False
        '
        'LKRemind
        '
        Me.LKRemind.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LKRemind.LinkColor = System.Drawing.Color.Navy
        Me.LKRemind.Location = New System.Drawing.Point(298, 185)
        Me.LKRemind.Name = "LKRemind"
        Me.LKRemind.Size = New System.Drawing.Size(476, 25)
        Me.LKRemind.TabIndex = 917
        Me.LKRemind.TabStop = True
        Me.LKRemind.Text = "顯示提醒"
        Me.LKRemind.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LKRemind.Visible = False
        '
        'ButTest5
        '
        Me.ButTest5.BackColor = System.Drawing.Color.Transparent
        Me.ButTest5.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest5.FlatAppearance.BorderSize = 0
        Me.ButTest5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest5.Location = New System.Drawing.Point(726, 332)
        Me.ButTest5.Name = "ButTest5"
        Me.ButTest5.Size = New System.Drawing.Size(115, 45)
        Me.ButTest5.TabIndex = 916
        Me.ButTest5.Text = "功能區"
        Me.ButTest5.UseVisualStyleBackColor = False
        '
        'ButtonPrn5
        '
        Me.ButtonPrn5.BackColor = System.Drawing.Color.Transparent
        Me.ButtonPrn5.BackgroundImage = My.Resources.Resources.Button_home_1
        Me.ButtonPrn5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonPrn5.FlatAppearance.BorderSize = 0
        Me.ButtonPrn5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonPrn5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonPrn5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPrn5.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ButtonPrn5.ForeColor = System.Drawing.Color.Black
        Me.ButtonPrn5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonPrn5.Location = New System.Drawing.Point(301, 428)
        Me.ButtonPrn5.Name = "ButtonPrn5"
        Me.ButtonPrn5.Size = New System.Drawing.Size(200, 80)
        Me.ButtonPrn5.TabIndex = 915
        Me.ButtonPrn5.Text = "其他收支"
        Me.ButtonPrn5.UseVisualStyleBackColor = False
        '
        'AA03
        '
        Me.AA03.AutoSize = True
        Me.AA03.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.AA03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AA03.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AA03.ForeColor = System.Drawing.Color.Black
        Me.AA03.Location = New System.Drawing.Point(291, 225)
        Me.AA03.Name = "AA03"
        Me.AA03.Size = New System.Drawing.Size(232, 34)
        Me.AA03.TabIndex = 423
        Me.AA03.Text = "歡迎使用EzTooL"
        '
        'LinkAP
        '
        Me.LinkAP.AutoSize = True
        Me.LinkAP.BackColor = System.Drawing.Color.Transparent
        Me.LinkAP.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkAP.LinkColor = System.Drawing.Color.Navy
        Me.LinkAP.Location = New System.Drawing.Point(222, 1200)
        Me.LinkAP.Name = "LinkAP"
        Me.LinkAP.Size = New System.Drawing.Size(19, 18)
        Me.LinkAP.TabIndex = 469
        Me.LinkAP.TabStop = True
        Me.LinkAP.Text = "N"
        '
        'LinkAR
        '
        Me.LinkAR.AutoSize = True
        Me.LinkAR.BackColor = System.Drawing.Color.Transparent
        Me.LinkAR.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkAR.LinkColor = System.Drawing.Color.Navy
        Me.LinkAR.Location = New System.Drawing.Point(234, 1200)
        Me.LinkAR.Name = "LinkAR"
        Me.LinkAR.Size = New System.Drawing.Size(19, 18)
        Me.LinkAR.TabIndex = 468
        Me.LinkAR.TabStop = True
        Me.LinkAR.Text = "N"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Image = My.Resources.Resources._4_Arrow_left
        Me.PictureBox1.Location = New System.Drawing.Point(540, 281)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 25)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 913
        Me.PictureBox1.TabStop = False
        Me.ToolTip2.SetToolTip(Me.PictureBox1, "YR2")
        '
        'PictureBoxGD2
        '
        Me.PictureBoxGD2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxGD2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxGD2.ErrorImage = Nothing
        Me.PictureBoxGD2.Image = My.Resources.Resources._4_Arrow_up1
        Me.PictureBoxGD2.Location = New System.Drawing.Point(391, 375)
        Me.PictureBoxGD2.Name = "PictureBoxGD2"
        Me.PictureBoxGD2.Size = New System.Drawing.Size(25, 16)
        Me.PictureBoxGD2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxGD2.TabIndex = 387
        Me.PictureBoxGD2.TabStop = False
        Me.ToolTip2.SetToolTip(Me.PictureBoxGD2, "GD2")
        '
        'AA05
        '
        Me.AA05.AutoSize = True
        Me.AA05.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.AA05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AA05.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.AA05.ForeColor = System.Drawing.Color.Black
        Me.AA05.Location = New System.Drawing.Point(319, 537)
        Me.AA05.Name = "AA05"
        Me.AA05.Size = New System.Drawing.Size(144, 23)
        Me.AA05.TabIndex = 421
        Me.AA05.Text = "系統主功能區"
        '
        'LinkLabel_PAY
        '
        Me.LinkLabel_PAY.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_PAY.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel_PAY.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel_PAY.Location = New System.Drawing.Point(554, 546)
        Me.LinkLabel_PAY.Name = "LinkLabel_PAY"
        Me.LinkLabel_PAY.Size = New System.Drawing.Size(280, 25)
        Me.LinkLabel_PAY.TabIndex = 910
        Me.LinkLabel_PAY.TabStop = True
        Me.LinkLabel_PAY.Text = "成為正式會員，享有完整功能服務"
        Me.LinkLabel_PAY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabel_PAY.Visible = False
        '
        'ButTest3
        '
        Me.ButTest3.BackColor = System.Drawing.Color.Transparent
        Me.ButTest3.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest3.FlatAppearance.BorderSize = 0
        Me.ButTest3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest3.Location = New System.Drawing.Point(726, 276)
        Me.ButTest3.Name = "ButTest3"
        Me.ButTest3.Size = New System.Drawing.Size(115, 45)
        Me.ButTest3.TabIndex = 907
        Me.ButTest3.Text = "測試版區2"
        Me.ButTest3.UseVisualStyleBackColor = False
        '
        'LL01
        '
        Me.LL01.BackColor = System.Drawing.Color.Transparent
        Me.LL01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LL01.ErrorImage = Nothing
        Me.LL01.Image = My.Resources.Resources._6_Arrow_up
        Me.LL01.Location = New System.Drawing.Point(15, 17)
        Me.LL01.Name = "LL01"
        Me.LL01.Size = New System.Drawing.Size(25, 16)
        Me.LL01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LL01.TabIndex = 411
        Me.LL01.TabStop = False
        '
        'AA02
        '
        Me.AA02.BackColor = System.Drawing.Color.Transparent
        Me.AA02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.AA02.ErrorImage = Nothing
        Me.AA02.Image = My.Resources.Resources._6_Arrow_up
        Me.AA02.Location = New System.Drawing.Point(237, 17)
        Me.AA02.Name = "AA02"
        Me.AA02.Size = New System.Drawing.Size(25, 16)
        Me.AA02.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AA02.TabIndex = 425
        Me.AA02.TabStop = False
        '
        'Labelmail_msg
        '
        Me.Labelmail_msg.AutoSize = True
        Me.Labelmail_msg.BackColor = System.Drawing.Color.Transparent
        Me.Labelmail_msg.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelmail_msg.ForeColor = System.Drawing.Color.White
        Me.Labelmail_msg.Location = New System.Drawing.Point(11, 583)
        Me.Labelmail_msg.Name = "Labelmail_msg"
        Me.Labelmail_msg.Size = New System.Drawing.Size(0, 18)
        Me.Labelmail_msg.TabIndex = 464
        '
        'LinkLabelTBB009QEN
        '
        Me.LinkLabelTBB009QEN.AutoSize = True
        Me.LinkLabelTBB009QEN.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelTBB009QEN.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelTBB009QEN.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelTBB009QEN.Location = New System.Drawing.Point(137, 395)
        Me.LinkLabelTBB009QEN.Name = "LinkLabelTBB009QEN"
        Me.LinkLabelTBB009QEN.Size = New System.Drawing.Size(19, 18)
        Me.LinkLabelTBB009QEN.TabIndex = 557
        Me.LinkLabelTBB009QEN.TabStop = True
        Me.LinkLabelTBB009QEN.Text = "N"
        Me.LinkLabelTBB009QEN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelTBB009Q
        '
        Me.LinkLabelTBB009Q.AutoSize = True
        Me.LinkLabelTBB009Q.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelTBB009Q.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelTBB009Q.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelTBB009Q.Location = New System.Drawing.Point(296, 383)
        Me.LinkLabelTBB009Q.Name = "LinkLabelTBB009Q"
        Me.LinkLabelTBB009Q.Size = New System.Drawing.Size(19, 18)
        Me.LinkLabelTBB009Q.TabIndex = 471
        Me.LinkLabelTBB009Q.TabStop = True
        Me.LinkLabelTBB009Q.Text = "N"
        Me.LinkLabelTBB009Q.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelTBB009L
        '
        Me.LinkLabelTBB009L.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelTBB009L.AutoSize = True
        Me.LinkLabelTBB009L.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelTBB009L.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelTBB009L.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelTBB009L.Location = New System.Drawing.Point(167, 407)
        Me.LinkLabelTBB009L.Name = "LinkLabelTBB009L"
        Me.LinkLabelTBB009L.Size = New System.Drawing.Size(19, 18)
        Me.LinkLabelTBB009L.TabIndex = 465
        Me.LinkLabelTBB009L.TabStop = True
        Me.LinkLabelTBB009L.Text = "N"
        Me.LinkLabelTBB009L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButTest2
        '
        Me.ButTest2.BackColor = System.Drawing.Color.Transparent
        Me.ButTest2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest2.FlatAppearance.BorderSize = 0
        Me.ButTest2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest2.Location = New System.Drawing.Point(732, 408)
        Me.ButTest2.Name = "ButTest2"
        Me.ButTest2.Size = New System.Drawing.Size(102, 86)
        Me.ButTest2.TabIndex = 904
        Me.ButTest2.Text = "Debug狀態Main 訊息啟動(自己開)"
        Me.ButTest2.UseVisualStyleBackColor = False
        '
        'ButTest1
        '
        Me.ButTest1.BackColor = System.Drawing.Color.Transparent
        Me.ButTest1.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest1.FlatAppearance.BorderSize = 0
        Me.ButTest1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest1.Location = New System.Drawing.Point(726, 222)
        Me.ButTest1.Name = "ButTest1"
        Me.ButTest1.Size = New System.Drawing.Size(115, 45)
        Me.ButTest1.TabIndex = 903
        Me.ButTest1.Text = "測試版區1"
        Me.ButTest1.UseVisualStyleBackColor = False
        '
        'AA04
        '
        Me.AA04.AutoSize = True
        Me.AA04.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.AA04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AA04.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AA04.ForeColor = System.Drawing.Color.Black
        Me.AA04.Location = New System.Drawing.Point(27, 206)
        Me.AA04.Name = "AA04"
        Me.AA04.Size = New System.Drawing.Size(159, 24)
        Me.AA04.TabIndex = 420
        Me.AA04.Text = "基本資料設定區"
        '
        'AA01
        '
        Me.AA01.BackColor = System.Drawing.Color.Transparent
        Me.AA01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.AA01.ErrorImage = Nothing
        Me.AA01.Image = My.Resources.Resources._6_Arrow_left
        Me.AA01.Location = New System.Drawing.Point(3, 205)
        Me.AA01.Name = "AA01"
        Me.AA01.Size = New System.Drawing.Size(16, 25)
        Me.AA01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AA01.TabIndex = 424
        Me.AA01.TabStop = False
        '
        'ButtonPro7
        '
        Me.ButtonPro7.BackColor = System.Drawing.Color.Transparent
        Me.ButtonPro7.BackgroundImage = My.Resources.Resources.Button_home_3
        Me.ButtonPro7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonPro7.FlatAppearance.BorderSize = 0
        Me.ButtonPro7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonPro7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonPro7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPro7.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ButtonPro7.ForeColor = System.Drawing.Color.Black
        Me.ButtonPro7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonPro7.Location = New System.Drawing.Point(92, 328)
        Me.ButtonPro7.Name = "ButtonPro7"
        Me.ButtonPro7.Size = New System.Drawing.Size(120, 60)
        Me.ButtonPro7.TabIndex = 556
        Me.ButtonPro7.Text = "國外報價單"
        Me.ButtonPro7.UseVisualStyleBackColor = False
        '
        'panOut
        '
        Me.panOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut.ForeColor = System.Drawing.Color.Black
        Me.panOut.Location = New System.Drawing.Point(27, 518)
        Me.panOut.Name = "panOut"
        Me.panOut.Size = New System.Drawing.Size(40, 53)
        Me.panOut.TabIndex = 555
        Me.panOut.Visible = False
        '
        'AA07
        '
        Me.AA07.BackColor = System.Drawing.Color.Transparent
        Me.AA07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.AA07.ErrorImage = Nothing
        Me.AA07.Image = My.Resources.Resources._6_Arrow_up
        Me.AA07.Location = New System.Drawing.Point(319, 518)
        Me.AA07.Name = "AA07"
        Me.AA07.Size = New System.Drawing.Size(25, 16)
        Me.AA07.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AA07.TabIndex = 428
        Me.AA07.TabStop = False
        '
        'LL12
        '
        Me.LL12.AutoSize = True
        Me.LL12.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LL12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LL12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LL12.Location = New System.Drawing.Point(568, 136)
        Me.LL12.Name = "LL12"
        Me.LL12.Size = New System.Drawing.Size(44, 18)
        Me.LL12.TabIndex = 427
        Me.LL12.Text = "點此"
        Me.LL12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelPLAY
        '
        Me.LabelPLAY.AutoSize = True
        Me.LabelPLAY.Location = New System.Drawing.Point(802, 17)
        Me.LabelPLAY.Name = "LabelPLAY"
        Me.LabelPLAY.Size = New System.Drawing.Size(53, 16)
        Me.LabelPLAY.TabIndex = 467
        Me.LabelPLAY.Text = "Label16"
        Me.LabelPLAY.Visible = False
        '
        'LabelQUS
        '
        Me.LabelQUS.AutoSize = True
        Me.LabelQUS.Location = New System.Drawing.Point(799, 57)
        Me.LabelQUS.Name = "LabelQUS"
        Me.LabelQUS.Size = New System.Drawing.Size(53, 16)
        Me.LabelQUS.TabIndex = 466
        Me.LabelQUS.Text = "Label16"
        Me.LabelQUS.Visible = False
        '
        'LabelDATA
        '
        Me.LabelDATA.AutoSize = True
        Me.LabelDATA.Location = New System.Drawing.Point(799, 142)
        Me.LabelDATA.Name = "LabelDATA"
        Me.LabelDATA.Size = New System.Drawing.Size(53, 16)
        Me.LabelDATA.TabIndex = 465
        Me.LabelDATA.Text = "Label16"
        Me.LabelDATA.Visible = False
        '
        'LabelPAY
        '
        Me.LabelPAY.AutoSize = True
        Me.LabelPAY.Location = New System.Drawing.Point(799, 98)
        Me.LabelPAY.Name = "LabelPAY"
        Me.LabelPAY.Size = New System.Drawing.Size(53, 16)
        Me.LabelPAY.TabIndex = 463
        Me.LabelPAY.Text = "Label16"
        Me.LabelPAY.Visible = False
        '
        'btnData
        '
        Me.btnData.BackColor = System.Drawing.Color.Transparent
        Me.btnData.BackgroundImage = My.Resources.Resources._3_5
        Me.btnData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnData.FlatAppearance.BorderSize = 0
        Me.btnData.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnData.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.btnData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnData.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btnData.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.btnData.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnData.Location = New System.Drawing.Point(799, 142)
        Me.btnData.Name = "btnData"
        Me.btnData.Size = New System.Drawing.Size(35, 35)
        Me.btnData.TabIndex = 462
        Me.ToolTip2.SetToolTip(Me.btnData, "設定精靈→極速上線")
        Me.btnData.UseVisualStyleBackColor = False
        '
        'btnPay
        '
        Me.btnPay.BackColor = System.Drawing.Color.Transparent
        Me.btnPay.BackgroundImage = My.Resources.Resources.Credit_card_2
        Me.btnPay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPay.FlatAppearance.BorderSize = 0
        Me.btnPay.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnPay.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.btnPay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPay.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btnPay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.btnPay.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPay.Location = New System.Drawing.Point(799, 98)
        Me.btnPay.Name = "btnPay"
        Me.btnPay.Size = New System.Drawing.Size(35, 35)
        Me.btnPay.TabIndex = 460
        Me.ToolTip2.SetToolTip(Me.btnPay, "支付費用")
        Me.btnPay.UseVisualStyleBackColor = False
        '
        'AA08
        '
        Me.AA08.AutoSize = True
        Me.AA08.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.AA08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AA08.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AA08.ForeColor = System.Drawing.Color.Black
        Me.AA08.Location = New System.Drawing.Point(634, 119)
        Me.AA08.Name = "AA08"
        Me.AA08.Size = New System.Drawing.Size(117, 24)
        Me.AA08.TabIndex = 457
        Me.AA08.Text = "輔助功能區"
        '
        'ButtonTeach
        '
        Me.ButtonTeach.BackColor = System.Drawing.Color.Transparent
        Me.ButtonTeach.BackgroundImage = My.Resources.Resources.Movies
        Me.ButtonTeach.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonTeach.FlatAppearance.BorderSize = 0
        Me.ButtonTeach.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonTeach.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.ButtonTeach.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTeach.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ButtonTeach.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButtonTeach.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonTeach.Location = New System.Drawing.Point(799, 17)
        Me.ButtonTeach.Name = "ButtonTeach"
        Me.ButtonTeach.Size = New System.Drawing.Size(35, 35)
        Me.ButtonTeach.TabIndex = 459
        Me.ToolTip2.SetToolTip(Me.ButtonTeach, "引導使用")
        Me.ButtonTeach.UseVisualStyleBackColor = False
        '
        'ButtonHELP
        '
        Me.ButtonHELP.BackColor = System.Drawing.Color.Transparent
        Me.ButtonHELP.BackgroundImage = My.Resources.Resources.Q2
        Me.ButtonHELP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonHELP.FlatAppearance.BorderSize = 0
        Me.ButtonHELP.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonHELP.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.ButtonHELP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonHELP.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ButtonHELP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButtonHELP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonHELP.Location = New System.Drawing.Point(799, 57)
        Me.ButtonHELP.Name = "ButtonHELP"
        Me.ButtonHELP.Size = New System.Drawing.Size(35, 35)
        Me.ButtonHELP.TabIndex = 458
        Me.ToolTip2.SetToolTip(Me.ButtonHELP, "快速上手")
        Me.ButtonHELP.UseVisualStyleBackColor = False
        '
        'AA06
        '
        Me.AA06.AutoSize = True
        Me.AA06.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.AA06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AA06.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AA06.ForeColor = System.Drawing.Color.Black
        Me.AA06.Location = New System.Drawing.Point(237, 36)
        Me.AA06.Name = "AA06"
        Me.AA06.Size = New System.Drawing.Size(159, 24)
        Me.AA06.TabIndex = 422
        Me.AA06.Text = "其他周邊功能區"
        '
        'LL02
        '
        Me.LL02.AutoSize = True
        Me.LL02.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LL02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LL02.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LL02.Location = New System.Drawing.Point(15, 36)
        Me.LL02.Name = "LL02"
        Me.LL02.Size = New System.Drawing.Size(163, 18)
        Me.LL02.TabIndex = 415
        Me.LL02.Text = "設定貴店的基本資料"
        '
        'LL11
        '
        Me.LL11.BackColor = System.Drawing.Color.Transparent
        Me.LL11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LL11.ErrorImage = Nothing
        Me.LL11.Image = My.Resources.Resources._6_Arrow_right
        Me.LL11.Location = New System.Drawing.Point(776, 117)
        Me.LL11.Name = "LL11"
        Me.LL11.Size = New System.Drawing.Size(16, 25)
        Me.LL11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LL11.TabIndex = 426
        Me.LL11.TabStop = False
        '
        'PictureBoxGR
        '
        Me.PictureBoxGR.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxGR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxGR.ErrorImage = Nothing
        Me.PictureBoxGR.Image = My.Resources.Resources._4_Arrow_right
        Me.PictureBoxGR.Location = New System.Drawing.Point(249, 108)
        Me.PictureBoxGR.Name = "PictureBoxGR"
        Me.PictureBoxGR.Size = New System.Drawing.Size(16, 25)
        Me.PictureBoxGR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxGR.TabIndex = 441
        Me.PictureBoxGR.TabStop = False
        Me.ToolTip2.SetToolTip(Me.PictureBoxGR, "YR2")
        '
        'PictureBoxGD1
        '
        Me.PictureBoxGD1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxGD1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxGD1.ErrorImage = Nothing
        Me.PictureBoxGD1.Image = My.Resources.Resources._4_Arrow_down
        Me.PictureBoxGD1.Location = New System.Drawing.Point(391, 213)
        Me.PictureBoxGD1.Name = "PictureBoxGD1"
        Me.PictureBoxGD1.Size = New System.Drawing.Size(25, 16)
        Me.PictureBoxGD1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxGD1.TabIndex = 385
        Me.PictureBoxGD1.TabStop = False
        Me.ToolTip2.SetToolTip(Me.PictureBoxGD1, "GD1")
        '
        'TL1
        '
        Me.TL1.AutoSize = True
        Me.TL1.BackColor = System.Drawing.Color.Transparent
        Me.TL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TL1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TL1.Location = New System.Drawing.Point(275, 261)
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(19, 20)
        Me.TL1.TabIndex = 459
        Me.TL1.Text = "0"
        Me.TL1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TL1.Visible = False
        '
        'PictureBoxGU
        '
        Me.PictureBoxGU.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxGU.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxGU.ErrorImage = Nothing
        Me.PictureBoxGU.Image = My.Resources.Resources._4_Arrow_up1
        Me.PictureBoxGU.Location = New System.Drawing.Point(140, 213)
        Me.PictureBoxGU.Name = "PictureBoxGU"
        Me.PictureBoxGU.Size = New System.Drawing.Size(25, 16)
        Me.PictureBoxGU.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxGU.TabIndex = 458
        Me.PictureBoxGU.TabStop = False
        Me.ToolTip2.SetToolTip(Me.PictureBoxGU, "GL")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(591, 428)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 16)
        Me.Label13.TabIndex = 455
        Me.Label13.Text = "Label13"
        Me.Label13.Visible = False
        '
        'PictureBoxYR
        '
        Me.PictureBoxYR.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxYR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxYR.ErrorImage = Nothing
        Me.PictureBoxYR.Image = My.Resources.Resources._5_Arrow_right
        Me.PictureBoxYR.Location = New System.Drawing.Point(537, 108)
        Me.PictureBoxYR.Name = "PictureBoxYR"
        Me.PictureBoxYR.Size = New System.Drawing.Size(16, 25)
        Me.PictureBoxYR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxYR.TabIndex = 442
        Me.PictureBoxYR.TabStop = False
        Me.ToolTip2.SetToolTip(Me.PictureBoxYR, "GL4")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(590, 249)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 16)
        Me.Label12.TabIndex = 454
        Me.Label12.Text = "Label12"
        Me.Label12.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(92, 249)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 16)
        Me.Label1.TabIndex = 443
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(590, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 16)
        Me.Label10.TabIndex = 452
        Me.Label10.Text = "Label10"
        Me.Label10.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(95, 428)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 16)
        Me.Label4.TabIndex = 446
        Me.Label4.Text = "Label4"
        Me.Label4.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(304, 249)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 16)
        Me.Label9.TabIndex = 451
        Me.Label9.Text = "Label9"
        Me.Label9.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(92, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 16)
        Me.Label5.TabIndex = 447
        Me.Label5.Text = "Label5"
        Me.Label5.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(407, 428)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 16)
        Me.Label8.TabIndex = 450
        Me.Label8.Text = "Label8"
        Me.Label8.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(299, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 16)
        Me.Label6.TabIndex = 448
        Me.Label6.Text = "Label6"
        Me.Label6.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(306, 428)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 16)
        Me.Label7.TabIndex = 449
        Me.Label7.Text = "Label7"
        Me.Label7.Visible = False
        '
        'ButtonPro1
        '
        Me.ButtonPro1.BackColor = System.Drawing.Color.Transparent
        Me.ButtonPro1.BackgroundImage = My.Resources.Resources.Button_home_1
        Me.ButtonPro1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonPro1.FlatAppearance.BorderSize = 0
        Me.ButtonPro1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonPro1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonPro1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPro1.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ButtonPro1.ForeColor = System.Drawing.Color.Black
        Me.ButtonPro1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonPro1.Location = New System.Drawing.Point(299, 80)
        Me.ButtonPro1.Name = "ButtonPro1"
        Me.ButtonPro1.Size = New System.Drawing.Size(200, 80)
        Me.ButtonPro1.TabIndex = 319
        Me.ButtonPro1.Text = "營業收入"
        Me.ButtonPro1.UseVisualStyleBackColor = False
        '
        'ButtonPrn2
        '
        Me.ButtonPrn2.BackColor = System.Drawing.Color.Transparent
        Me.ButtonPrn2.BackgroundImage = My.Resources.Resources.Button_home_3
        Me.ButtonPrn2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonPrn2.FlatAppearance.BorderSize = 0
        Me.ButtonPrn2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonPrn2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonPrn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPrn2.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ButtonPrn2.ForeColor = System.Drawing.Color.Black
        Me.ButtonPrn2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonPrn2.Location = New System.Drawing.Point(95, 428)
        Me.ButtonPrn2.Name = "ButtonPrn2"
        Me.ButtonPrn2.Size = New System.Drawing.Size(120, 80)
        Me.ButtonPrn2.TabIndex = 381
        Me.ButtonPrn2.Text = "分析報表"
        Me.ButtonPrn2.UseVisualStyleBackColor = False
        '
        'ButtonPro5
        '
        Me.ButtonPro5.BackColor = System.Drawing.Color.Transparent
        Me.ButtonPro5.BackgroundImage = My.Resources.Resources.Button_home_3
        Me.ButtonPro5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonPro5.FlatAppearance.BorderSize = 0
        Me.ButtonPro5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonPro5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonPro5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPro5.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ButtonPro5.ForeColor = System.Drawing.Color.Black
        Me.ButtonPro5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonPro5.Location = New System.Drawing.Point(590, 80)
        Me.ButtonPro5.Name = "ButtonPro5"
        Me.ButtonPro5.Size = New System.Drawing.Size(120, 80)
        Me.ButtonPro5.TabIndex = 433
        Me.ButtonPro5.Text = "銷售退回"
        Me.ButtonPro5.UseVisualStyleBackColor = False
        '
        'ButtonPro0
        '
        Me.ButtonPro0.BackColor = System.Drawing.Color.Transparent
        Me.ButtonPro0.BackgroundImage = My.Resources.Resources.Button_home_3
        Me.ButtonPro0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonPro0.FlatAppearance.BorderSize = 0
        Me.ButtonPro0.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonPro0.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonPro0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPro0.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ButtonPro0.ForeColor = System.Drawing.Color.Black
        Me.ButtonPro0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonPro0.Location = New System.Drawing.Point(92, 80)
        Me.ButtonPro0.Name = "ButtonPro0"
        Me.ButtonPro0.Size = New System.Drawing.Size(120, 80)
        Me.ButtonPro0.TabIndex = 431
        Me.ButtonPro0.Text = "訂單"
        Me.ButtonPro0.UseVisualStyleBackColor = False
        '
        'ButtonPro4
        '
        Me.ButtonPro4.BackColor = System.Drawing.Color.Transparent
        Me.ButtonPro4.BackgroundImage = My.Resources.Resources.Button_home_3
        Me.ButtonPro4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonPro4.FlatAppearance.BorderSize = 0
        Me.ButtonPro4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonPro4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonPro4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPro4.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ButtonPro4.ForeColor = System.Drawing.Color.Black
        Me.ButtonPro4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonPro4.Location = New System.Drawing.Point(590, 249)
        Me.ButtonPro4.Name = "ButtonPro4"
        Me.ButtonPro4.Size = New System.Drawing.Size(120, 80)
        Me.ButtonPro4.TabIndex = 391
        Me.ButtonPro4.Text = "進貨庫存"
        Me.ButtonPro4.UseVisualStyleBackColor = False
        '
        'ButtonPro6
        '
        Me.ButtonPro6.BackColor = System.Drawing.Color.Transparent
        Me.ButtonPro6.BackgroundImage = My.Resources.Resources.Button_home_3
        Me.ButtonPro6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonPro6.FlatAppearance.BorderSize = 0
        Me.ButtonPro6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonPro6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonPro6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPro6.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ButtonPro6.ForeColor = System.Drawing.Color.Black
        Me.ButtonPro6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonPro6.Location = New System.Drawing.Point(92, 249)
        Me.ButtonPro6.Name = "ButtonPro6"
        Me.ButtonPro6.Size = New System.Drawing.Size(120, 80)
        Me.ButtonPro6.TabIndex = 435
        Me.ButtonPro6.Text = "報價單"
        Me.ButtonPro6.UseVisualStyleBackColor = False
        '
        'lkTrack
        '
        Me.lkTrack.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lkTrack.LinkColor = System.Drawing.Color.Navy
        Me.lkTrack.Location = New System.Drawing.Point(298, 162)
        Me.lkTrack.Name = "lkTrack"
        Me.lkTrack.Size = New System.Drawing.Size(476, 25)
        Me.lkTrack.TabIndex = 906
        Me.lkTrack.TabStop = True
        Me.lkTrack.Text = "顯示追蹤"
        Me.lkTrack.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lkTrack.Visible = False
        '
        'LinkLabelTEST
        '
        Me.LinkLabelTEST.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelTEST.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelTEST.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelTEST.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelTEST.Location = New System.Drawing.Point(537, 574)
        Me.LinkLabelTEST.Name = "LinkLabelTEST"
        Me.LinkLabelTEST.Size = New System.Drawing.Size(297, 33)
        Me.LinkLabelTEST.TabIndex = 908
        Me.LinkLabelTEST.TabStop = True
        Me.LinkLabelTEST.Text = "清空資料，並切換【正式模式】請按此"
        Me.LinkLabelTEST.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabelTEST.Visible = False
        '
        'LinkLabelSALES
        '
        Me.LinkLabelSALES.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelSALES.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelSALES.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelSALES.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelSALES.Location = New System.Drawing.Point(634, 571)
        Me.LinkLabelSALES.Name = "LinkLabelSALES"
        Me.LinkLabelSALES.Size = New System.Drawing.Size(197, 33)
        Me.LinkLabelSALES.TabIndex = 905
        Me.LinkLabelSALES.TabStop = True
        Me.LinkLabelSALES.Text = "(電子發票取號通知)勿動"
        Me.LinkLabelSALES.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabelSALES.Visible = False
        '
        'ButtonPrn3
        '
        Me.ButtonPrn3.BackColor = System.Drawing.Color.Transparent
        Me.ButtonPrn3.BackgroundImage = My.Resources.Resources.Button_home_1
        Me.ButtonPrn3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonPrn3.FlatAppearance.BorderSize = 0
        Me.ButtonPrn3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonPrn3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonPrn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPrn3.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ButtonPrn3.ForeColor = System.Drawing.Color.Black
        Me.ButtonPrn3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonPrn3.Location = New System.Drawing.Point(302, 249)
        Me.ButtonPrn3.Name = "ButtonPrn3"
        Me.ButtonPrn3.Size = New System.Drawing.Size(200, 80)
        Me.ButtonPrn3.TabIndex = 318
        Me.ButtonPrn3.Text = "會計系統"
        Me.ButtonPrn3.UseVisualStyleBackColor = False
        '
        'ButtonPrn4
        '
        Me.ButtonPrn4.BackColor = System.Drawing.Color.Transparent
        Me.ButtonPrn4.BackgroundImage = My.Resources.Resources.Button_home_1
        Me.ButtonPrn4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonPrn4.FlatAppearance.BorderSize = 0
        Me.ButtonPrn4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonPrn4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonPrn4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPrn4.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ButtonPrn4.ForeColor = System.Drawing.Color.Black
        Me.ButtonPrn4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonPrn4.Location = New System.Drawing.Point(302, 249)
        Me.ButtonPrn4.Name = "ButtonPrn4"
        Me.ButtonPrn4.Size = New System.Drawing.Size(200, 80)
        Me.ButtonPrn4.TabIndex = 388
        Me.ButtonPrn4.Text = "整批收款"
        Me.ButtonPrn4.UseVisualStyleBackColor = False
        '
        'LinkLabelpur
        '
        Me.LinkLabelpur.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelpur.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelpur.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelpur.Location = New System.Drawing.Point(204, 600)
        Me.LinkLabelpur.Name = "LinkLabelpur"
        Me.LinkLabelpur.Size = New System.Drawing.Size(250, 105)
        Me.LinkLabelpur.TabIndex = 467
        '
        'ButtonPro2
        '
        Me.ButtonPro2.BackColor = System.Drawing.Color.Transparent
        Me.ButtonPro2.BackgroundImage = My.Resources.Resources.Button_home_3
        Me.ButtonPro2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonPro2.FlatAppearance.BorderSize = 0
        Me.ButtonPro2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonPro2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonPro2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPro2.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ButtonPro2.ForeColor = System.Drawing.Color.Black
        Me.ButtonPro2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonPro2.Location = New System.Drawing.Point(306, 428)
        Me.ButtonPro2.Name = "ButtonPro2"
        Me.ButtonPro2.Size = New System.Drawing.Size(95, 80)
        Me.ButtonPro2.TabIndex = 382
        Me.ButtonPro2.Text = "其他支出"
        Me.ButtonPro2.UseVisualStyleBackColor = False
        '
        'ButtonPro3
        '
        Me.ButtonPro3.BackColor = System.Drawing.Color.Transparent
        Me.ButtonPro3.BackgroundImage = My.Resources.Resources.Button_home_3
        Me.ButtonPro3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonPro3.FlatAppearance.BorderSize = 0
        Me.ButtonPro3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonPro3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonPro3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPro3.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ButtonPro3.ForeColor = System.Drawing.Color.Black
        Me.ButtonPro3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonPro3.Location = New System.Drawing.Point(407, 428)
        Me.ButtonPro3.Name = "ButtonPro3"
        Me.ButtonPro3.Size = New System.Drawing.Size(95, 80)
        Me.ButtonPro3.TabIndex = 383
        Me.ButtonPro3.Text = "其他收入"
        Me.ButtonPro3.UseVisualStyleBackColor = False
        '
        'TxtBackDay
        '
        Me.TxtBackDay.Location = New System.Drawing.Point(27, 577)
        Me.TxtBackDay.Name = "TxtBackDay"
        Me.TxtBackDay.Size = New System.Drawing.Size(0, 22)
        Me.TxtBackDay.TabIndex = 0
        '
        'ToolStrip_Y
        '
        Me.ToolStrip_Y.AutoSize = False
        Me.ToolStrip_Y.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip_Y.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip_Y.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_Y.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_Y.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolCUST, Me.TooLEmp, Me.ToolFlag, Me.ToolSale, Me.ToolItem, Me.ToolSup, Me.ToolItemMain})
        Me.ToolStrip_Y.Location = New System.Drawing.Point(0, 3)
        Me.ToolStrip_Y.Name = "ToolStrip_Y"
        Me.ToolStrip_Y.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip_Y.Size = New System.Drawing.Size(102, 611)
        Me.ToolStrip_Y.TabIndex = 0
        '
        'ToolCUST
        '
        Me.ToolCUST.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ToolCUST.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ToolCUST.Image = My.Resources.Resources._2_1_Customer
        Me.ToolCUST.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolCUST.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolCUST.Name = "ToolCUST"
        Me.ToolCUST.Size = New System.Drawing.Size(100, 73)
        Me.ToolCUST.Text = "顧客"
        Me.ToolCUST.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolCUST.ToolTipText = "顧客基本資料管理"
        '
        'TooLEmp
        '
        Me.TooLEmp.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TooLEmp.ForeColor = System.Drawing.Color.White
        Me.TooLEmp.Image = My.Resources.Resources._2_2_Employee
        Me.TooLEmp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TooLEmp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TooLEmp.Name = "TooLEmp"
        Me.TooLEmp.Size = New System.Drawing.Size(100, 73)
        Me.TooLEmp.Text = "員工"
        Me.TooLEmp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TooLEmp.ToolTipText = "員工基本資料管理"
        '
        'ToolFlag
        '
        Me.ToolFlag.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolFlag.ForeColor = System.Drawing.Color.White
        Me.ToolFlag.Image = My.Resources.Resources._2_3_Note
        Me.ToolFlag.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolFlag.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolFlag.Name = "ToolFlag"
        Me.ToolFlag.Size = New System.Drawing.Size(100, 73)
        Me.ToolFlag.Text = "摘要"
        Me.ToolFlag.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolFlag.ToolTipText = "設定服務分類、商品分類、職稱、收入支出項目等常用基本資料"
        '
        'ToolSale
        '
        Me.ToolSale.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolSale.ForeColor = System.Drawing.Color.White
        Me.ToolSale.Image = My.Resources.Resources._2_4_Service
        Me.ToolSale.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolSale.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolSale.Name = "ToolSale"
        Me.ToolSale.Size = New System.Drawing.Size(100, 73)
        Me.ToolSale.Text = "服務"
        Me.ToolSale.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolSale.ToolTipText = "設定貴店的服務項目"
        '
        'ToolItem
        '
        Me.ToolItem.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolItem.ForeColor = System.Drawing.Color.White
        Me.ToolItem.Image = My.Resources.Resources._2_5_Goods
        Me.ToolItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolItem.Name = "ToolItem"
        Me.ToolItem.Size = New System.Drawing.Size(100, 73)
        Me.ToolItem.Text = "商品"
        Me.ToolItem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolItem.ToolTipText = "商品基本資料管理"
        '
        'ToolSup
        '
        Me.ToolSup.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolSup.ForeColor = System.Drawing.Color.White
        Me.ToolSup.Image = My.Resources.Resources._2_6_Supplier
        Me.ToolSup.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolSup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolSup.Name = "ToolSup"
        Me.ToolSup.Size = New System.Drawing.Size(100, 73)
        Me.ToolSup.Text = "廠商"
        Me.ToolSup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolSup.ToolTipText = "廠商基本資料管理"
        '
        'ToolItemMain
        '
        Me.ToolItemMain.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolItemMain.ForeColor = System.Drawing.Color.White
        Me.ToolItemMain.Image = My.Resources.Resources._2_7_Strategy
        Me.ToolItemMain.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolItemMain.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolItemMain.Name = "ToolItemMain"
        Me.ToolItemMain.Size = New System.Drawing.Size(100, 73)
        Me.ToolItemMain.Text = "分析"
        Me.ToolItemMain.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolItemMain.ToolTipText = "商品分析、業績分析"
        '
        'ToolStrip_X
        '
        Me.ToolStrip_X.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ToolStrip_X.AutoSize = False
        Me.ToolStrip_X.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip_X.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip_X.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_X.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip_X.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_X.ImageScalingSize = New System.Drawing.Size(40, 40)
        Me.ToolStrip_X.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripLabel1, Me.ToolOption, Me.ToolPos, Me.ToolStripEC, Me.ToolStripMOMO, Me.ToolStripSP, Me.ToolInWork, Me.ToolUSale, Me.ToolCard, Me.ToolDat, Me.ToolUser, Me.ToolData, Me.Toolcell, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripUp, Me.ToolOUT, Me.Toolsmall, Me.ToolTest, Me.TooLExit})
        Me.ToolStrip_X.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip_X.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip_X.Name = "ToolStrip_X"
        Me.ToolStrip_X.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip_X.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip_X.Size = New System.Drawing.Size(807, 85)
        Me.ToolStrip_X.TabIndex = 231
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(42, 82)
        Me.ToolStripLabel2.Text = "12:1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel1.LinkColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(54, 82)
        Me.ToolStripLabel1.Text = "12:12"
        Me.ToolStripLabel1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolOption
        '
        Me.ToolOption.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolOption.ForeColor = System.Drawing.Color.White
        Me.ToolOption.Image = My.Resources.Resources.System
        Me.ToolOption.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolOption.Name = "ToolOption"
        Me.ToolOption.Size = New System.Drawing.Size(46, 65)
        Me.ToolOption.Text = "設定"
        Me.ToolOption.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolOption.ToolTipText = "設定本系統的所有相關設定"
        '
        'ToolPos
        '
        Me.ToolPos.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolPos.ForeColor = System.Drawing.Color.White
        Me.ToolPos.Image = My.Resources.Resources.System_Display_2_icon1
        Me.ToolPos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPos.Name = "ToolPos"
        Me.ToolPos.Size = New System.Drawing.Size(46, 65)
        Me.ToolPos.Text = "POS"
        Me.ToolPos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolPos.ToolTipText = "使用POS畫面結帳"
        '
        'ToolStripEC
        '
        Me.ToolStripEC.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripEC.ForeColor = System.Drawing.Color.White
        Me.ToolStripEC.Image = My.Resources.Resources._2_5_Goods
        Me.ToolStripEC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripEC.Name = "ToolStripEC"
        Me.ToolStripEC.Size = New System.Drawing.Size(46, 65)
        Me.ToolStripEC.Text = "網購"
        Me.ToolStripEC.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripEC.ToolTipText = "將外部網購平台訂單匯入到EzTooL"
        '
        'ToolStripMOMO
        '
        Me.ToolStripMOMO.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMOMO.ForeColor = System.Drawing.Color.White
        Me.ToolStripMOMO.Image = My.Resources.Resources.momo_icon
        Me.ToolStripMOMO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMOMO.Name = "ToolStripMOMO"
        Me.ToolStripMOMO.Size = New System.Drawing.Size(46, 65)
        Me.ToolStripMOMO.Text = "富邦"
        Me.ToolStripMOMO.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripMOMO.ToolTipText = "將MOMO網購平台訂單匯入到EzTooL"
        '
        'ToolStripSP
        '
        Me.ToolStripSP.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripSP.ForeColor = System.Drawing.Color.White
        Me.ToolStripSP.Image = My.Resources.Resources.shopee_icon
        Me.ToolStripSP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSP.Name = "ToolStripSP"
        Me.ToolStripSP.Size = New System.Drawing.Size(46, 65)
        Me.ToolStripSP.Text = "蝦皮"
        Me.ToolStripSP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripSP.ToolTipText = "將蝦皮網購平台訂單匯入到EzTooL"
        '
        'ToolInWork
        '
        Me.ToolInWork.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolInWork.ForeColor = System.Drawing.Color.White
        Me.ToolInWork.Image = My.Resources.Resources.clock_add
        Me.ToolInWork.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolInWork.Name = "ToolInWork"
        Me.ToolInWork.Size = New System.Drawing.Size(46, 65)
        Me.ToolInWork.Text = "出勤"
        Me.ToolInWork.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolInWork.ToolTipText = "出勤打卡"
        '
        'ToolUSale
        '
        Me.ToolUSale.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolUSale.ForeColor = System.Drawing.Color.White
        Me.ToolUSale.Image = My.Resources.Resources._1_4_Marketing
        Me.ToolUSale.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolUSale.Name = "ToolUSale"
        Me.ToolUSale.Size = New System.Drawing.Size(46, 65)
        Me.ToolUSale.Text = "促銷"
        Me.ToolUSale.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolUSale.ToolTipText = "各種銷售策略"
        '
        'ToolCard
        '
        Me.ToolCard.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolCard.ForeColor = System.Drawing.Color.White
        Me.ToolCard.Image = My.Resources.Resources.Safe_box
        Me.ToolCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolCard.Name = "ToolCard"
        Me.ToolCard.Size = New System.Drawing.Size(46, 65)
        Me.ToolCard.Text = "預收"
        Me.ToolCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolCard.ToolTipText = "儲值金、回數券預收功能設定"
        '
        'ToolDat
        '
        Me.ToolDat.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolDat.ForeColor = System.Drawing.Color.White
        Me.ToolDat.Image = My.Resources.Resources._1_6_Date
        Me.ToolDat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolDat.Name = "ToolDat"
        Me.ToolDat.Size = New System.Drawing.Size(46, 65)
        Me.ToolDat.Text = "預約"
        Me.ToolDat.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolDat.ToolTipText = "預約功能、行事曆"
        '
        'ToolUser
        '
        Me.ToolUser.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolUser.ForeColor = System.Drawing.Color.White
        Me.ToolUser.Image = My.Resources.Resources.Shield
        Me.ToolUser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolUser.Name = "ToolUser"
        Me.ToolUser.Size = New System.Drawing.Size(46, 65)
        Me.ToolUser.Text = "權限"
        Me.ToolUser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolUser.ToolTipText = "設定帳號密碼、權限來管控您的系統"
        '
        'ToolData
        '
        Me.ToolData.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolData.ForeColor = System.Drawing.Color.White
        Me.ToolData.Image = My.Resources.Resources.Database
        Me.ToolData.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolData.Name = "ToolData"
        Me.ToolData.Size = New System.Drawing.Size(46, 65)
        Me.ToolData.Text = "管理"
        Me.ToolData.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolData.ToolTipText = "管理您的客制、付費功能"
        '
        'Toolcell
        '
        Me.Toolcell.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolcell.ForeColor = System.Drawing.Color.White
        Me.Toolcell.Image = My.Resources.Resources._1_17_phone
        Me.Toolcell.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolcell.Name = "Toolcell"
        Me.Toolcell.Size = New System.Drawing.Size(46, 65)
        Me.Toolcell.Text = "行動"
        Me.Toolcell.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolcell.ToolTipText = "手機、平板跨平台功能。"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton5.ForeColor = System.Drawing.Color.White
        Me.ToolStripButton5.Image = My.Resources.Resources.Lightbulb
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(46, 65)
        Me.ToolStripButton5.Tag = "1"
        Me.ToolStripButton5.Text = "發佈"
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton5.ToolTipText = "本系統功能更新清單或重要訊息通知"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton6.ForeColor = System.Drawing.Color.White
        Me.ToolStripButton6.Image = My.Resources.Resources.Cloud
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(46, 65)
        Me.ToolStripButton6.Text = "諮詢"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton6.ToolTipText = "您可以在此與EzTool對話，解決您的問題"
        '
        'ToolStripUp
        '
        Me.ToolStripUp.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripUp.ForeColor = System.Drawing.Color.White
        Me.ToolStripUp.Image = My.Resources.Resources._1_12_Upgrade
        Me.ToolStripUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripUp.Name = "ToolStripUp"
        Me.ToolStripUp.Size = New System.Drawing.Size(46, 65)
        Me.ToolStripUp.Text = "升版"
        Me.ToolStripUp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripUp.ToolTipText = "軟體升級成高階版本"
        '
        'ToolOUT
        '
        Me.ToolOUT.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolOUT.ForeColor = System.Drawing.Color.White
        Me.ToolOUT.Image = My.Resources.Resources._1_13_Loadout
        Me.ToolOUT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolOUT.Name = "ToolOUT"
        Me.ToolOUT.Size = New System.Drawing.Size(46, 65)
        Me.ToolOUT.Text = "登出"
        Me.ToolOUT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolOUT.ToolTipText = "換另一帳號登入"
        '
        'Toolsmall
        '
        Me.Toolsmall.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolsmall.ForeColor = System.Drawing.Color.White
        Me.Toolsmall.Image = My.Resources.Resources.Crate_Download
        Me.Toolsmall.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolsmall.Name = "Toolsmall"
        Me.Toolsmall.Size = New System.Drawing.Size(46, 65)
        Me.Toolsmall.Text = "縮小"
        Me.Toolsmall.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolsmall.ToolTipText = "把系統縮小至電腦畫面右下方"
        '
        'ToolTest
        '
        Me.ToolTest.BackColor = System.Drawing.Color.Gray
        Me.ToolTest.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolTest.ForeColor = System.Drawing.Color.White
        Me.ToolTest.Image = My.Resources.Resources._1_15_Try_out
        Me.ToolTest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolTest.Name = "ToolTest"
        Me.ToolTest.Size = New System.Drawing.Size(78, 65)
        Me.ToolTest.Text = "測試模式"
        Me.ToolTest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTest.ToolTipText = "切換成正式模式"
        '
        'TooLExit
        '
        Me.TooLExit.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TooLExit.ForeColor = System.Drawing.Color.White
        Me.TooLExit.Image = My.Resources.Resources._1_16_Exit
        Me.TooLExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TooLExit.Name = "TooLExit"
        Me.TooLExit.Size = New System.Drawing.Size(46, 65)
        Me.TooLExit.Text = "離開"
        Me.TooLExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TooLExit.ToolTipText = "離開本系統"
        '
        'LinkLabelDPI
        '
        Me.LinkLabelDPI.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelDPI.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelDPI.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelDPI.Location = New System.Drawing.Point(22, 134)
        Me.LinkLabelDPI.Name = "LinkLabelDPI"
        Me.LinkLabelDPI.Size = New System.Drawing.Size(28, 593)
        Me.LinkLabelDPI.TabIndex = 470
        Me.LinkLabelDPI.TabStop = True
        Me.LinkLabelDPI.Text = "N"
        Me.LinkLabelDPI.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LinkLabelDPI.Visible = False
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'Timer5
        '
        Me.Timer5.Interval = 14400000
        '
        'Timer6
        '
        Me.Timer6.Interval = 1000
        '
        'BackgroundWorkerBK
        '
        Me.BackgroundWorkerBK.WorkerReportsProgress = True
        Me.BackgroundWorkerBK.WorkerSupportsCancellation = True
        '
        'TimerBK
        '
        Me.TimerBK.Interval = 1000
        '
        'BackgroundWorkerBKP
        '
        Me.BackgroundWorkerBKP.WorkerReportsProgress = True
        Me.BackgroundWorkerBKP.WorkerSupportsCancellation = True
        '
        'TimerCLOSE
        '
        Me.TimerCLOSE.Interval = 2000
        '
        'BackgroundWorkerBKD
        '
        Me.BackgroundWorkerBKD.WorkerReportsProgress = True
        Me.BackgroundWorkerBKD.WorkerSupportsCancellation = True
        '
        'TimerALL
        '
        Me.TimerALL.Interval = 250
        '
        'BackgroundWorkerBKCk
        '
        Me.BackgroundWorkerBKCk.WorkerReportsProgress = True
        Me.BackgroundWorkerBKCk.WorkerSupportsCancellation = True
        '
        'Timermsg
        '
        Me.Timermsg.Interval = 5000
        '
        'BackgroundWorkerMail
        '
        Me.BackgroundWorkerMail.WorkerReportsProgress = True
        Me.BackgroundWorkerMail.WorkerSupportsCancellation = True
        '
        'TimerRunSendMail
        '
        Me.TimerRunSendMail.Interval = 10000
        '
        'BackgroundWorker2
        '
        Me.BackgroundWorker2.WorkerReportsProgress = True
        Me.BackgroundWorker2.WorkerSupportsCancellation = True
        '
        'Timermsg2
        '
        Me.Timermsg2.Interval = 120000
        '
        'BackgroundWorker3
        '
        Me.BackgroundWorker3.WorkerReportsProgress = True
        Me.BackgroundWorker3.WorkerSupportsCancellation = True
        '
        'Timer7
        '
        Me.Timer7.Interval = 1500
        '
        'Timer2
        '
        Me.Timer2.Interval = 5000
        '
        'BackgroundWorkerMail_bitch
        '
        Me.BackgroundWorkerMail_bitch.WorkerReportsProgress = True
        Me.BackgroundWorkerMail_bitch.WorkerSupportsCancellation = True
        '
        'BackgroundWorker4
        '
        Me.BackgroundWorker4.WorkerReportsProgress = True
        Me.BackgroundWorker4.WorkerSupportsCancellation = True
        '
        'BackgrWorkprn
        '
        Me.BackgrWorkprn.WorkerReportsProgress = True
        Me.BackgrWorkprn.WorkerSupportsCancellation = True
        '
        'BackgroundWorkerPur
        '
        Me.BackgroundWorkerPur.WorkerReportsProgress = True
        Me.BackgroundWorkerPur.WorkerSupportsCancellation = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(-1, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 19)
        Me.Label2.TabIndex = 914
        Me.Label2.Text = "  "
        '
        'BackgroundWorker_cn
        '
        Me.BackgroundWorker_cn.WorkerReportsProgress = True
        Me.BackgroundWorker_cn.WorkerSupportsCancellation = True
        '
        'BackgroundWorker_editdata
        '
        Me.BackgroundWorker_editdata.WorkerReportsProgress = True
        Me.BackgroundWorker_editdata.WorkerSupportsCancellation = True
        '
        'Timer_auto_POS
        '
        Me.Timer_auto_POS.Interval = 500
        '
        'Timermsg3
        '
        Me.Timermsg3.Interval = 10000
        '
        'BackgroundWorkerCardIn
        '
        Me.BackgroundWorkerCardIn.WorkerReportsProgress = True
        Me.BackgroundWorkerCardIn.WorkerSupportsCancellation = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.BackgroundImage = My.Resources.Resources._4_Good_day_B2
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1030, 736)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.LinkLabelDPI)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EzTooL free"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.PerformLayout()
        Me.ToolStripContainer1.LeftToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxGD2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LL01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AA02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AA01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AA07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LL11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxGR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxGD1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxGU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxYR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip_Y.ResumeLayout(False)
        Me.ToolStrip_Y.PerformLayout()
        Me.ToolStrip_X.ResumeLayout(False)
        Me.ToolStrip_X.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
