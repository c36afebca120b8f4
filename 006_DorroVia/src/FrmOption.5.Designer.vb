Partial Class FrmOption
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.Labelpic_show.Name = "Labelpic_show"
        Me.Labelpic_show.Size = New System.Drawing.Size(207, 28)
        Me.Labelpic_show.TabIndex = 623
        Me.Labelpic_show.Text = "圖片同步中，請稍後..."
        Me.Labelpic_show.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Labelpic_show.Visible = False
        '
        'ComboC9001
        '
        Me.ComboC9001.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC9001.FormattingEnabled = True
        Me.ComboC9001.Location = New System.Drawing.Point(187, 17)
        Me.ComboC9001.Name = "ComboC9001"
        Me.ComboC9001.Size = New System.Drawing.Size(90, 24)
        Me.ComboC9001.TabIndex = 652
        '
        'Label109
        '
        Me.Label109.BackColor = System.Drawing.Color.Transparent
        Me.Label109.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.ForeColor = System.Drawing.Color.Black
        Me.Label109.Location = New System.Drawing.Point(15, 18)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(170, 21)
        Me.Label109.TabIndex = 651
        Me.Label109.Text = "庫存系統商品選擇方式"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel21
        '
        Me.LinkLabel21.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel21.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel21.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel21.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel21.Location = New System.Drawing.Point(18, 87)
        Me.LinkLabel21.Name = "LinkLabel21"
        Me.LinkLabel21.Size = New System.Drawing.Size(171, 21)
        Me.LinkLabel21.TabIndex = 654
        Me.LinkLabel21.TabStop = True
        Me.LinkLabel21.Text = "企業密碼修改"
        Me.LinkLabel21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel21.Visible = False
        '
        'LinkLabel18
        '
        Me.LinkLabel18.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel18.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel18.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel18.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel18.Location = New System.Drawing.Point(18, 51)
        Me.LinkLabel18.Name = "LinkLabel18"
        Me.LinkLabel18.Size = New System.Drawing.Size(171, 21)
        Me.LinkLabel18.TabIndex = 653
        Me.LinkLabel18.TabStop = True
        Me.LinkLabel18.Text = "企業帳號基本資料修改"
        Me.LinkLabel18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel18.Visible = False
        '
        'ComboC785
        '
        Me.ComboC785.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC785.FormattingEnabled = True
        Me.ComboC785.Location = New System.Drawing.Point(389, 51)
        Me.ComboC785.Name = "ComboC785"
        Me.ComboC785.Size = New System.Drawing.Size(146, 24)
        Me.ComboC785.TabIndex = 650
        '
        'LabC785
        '
        Me.LabC785.BackColor = System.Drawing.Color.Transparent
        Me.LabC785.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC785.ForeColor = System.Drawing.Color.Black
        Me.LabC785.Location = New System.Drawing.Point(260, 51)
        Me.LabC785.Name = "LabC785"
        Me.LabC785.Size = New System.Drawing.Size(124, 21)
        Me.LabC785.TabIndex = 649
        Me.LabC785.Text = "打單時明細排序"
        Me.LabC785.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC717
        '
        Me.txtC717.Location = New System.Drawing.Point(768, 358)
        Me.txtC717.Name = "txtC717"
        Me.txtC717.Size = New System.Drawing.Size(227, 22)
        Me.txtC717.TabIndex = 256
        '
        'ckC709
        '
        Me.ckC709.ForeColor = System.Drawing.Color.White
        Me.ckC709.Location = New System.Drawing.Point(765, 386)
        Me.ckC709.Name = "ckC709"
        Me.ckC709.Size = New System.Drawing.Size(241, 23)
        Me.ckC709.TabIndex = 255
        Me.ckC709.Text = "每日寄送備份檔至E-mail信箱"
        Me.ckC709.UseVisualStyleBackColor = True
        '
        'txtC100
        '
        Me.txtC100.Location = New System.Drawing.Point(539, 698)
        Me.txtC100.Name = "txtC100"
        Me.txtC100.Size = New System.Drawing.Size(100, 22)
        Me.txtC100.TabIndex = 610
        '
        'ComboC105
        '
        Me.ComboC105.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC105.FormattingEnabled = True
        Me.ComboC105.Location = New System.Drawing.Point(207, 698)
        Me.ComboC105.Name = "ComboC105"
        Me.ComboC105.Size = New System.Drawing.Size(89, 24)
        Me.ComboC105.TabIndex = 611
        '
        'LabWarehouse
        '
        Me.LabWarehouse.BackColor = System.Drawing.Color.Transparent
        Me.LabWarehouse.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWarehouse.ForeColor = System.Drawing.Color.Black
        Me.LabWarehouse.Location = New System.Drawing.Point(2, 13)
        Me.LabWarehouse.Name = "LabWarehouse"
        Me.LabWarehouse.Size = New System.Drawing.Size(184, 24)
        Me.LabWarehouse.TabIndex = 614
        Me.LabWarehouse.Text = "請先選擇要設定的據點"
        Me.LabWarehouse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboWarehouse
        '
        Me.ComboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWarehouse.FormattingEnabled = True
        Me.ComboWarehouse.Location = New System.Drawing.Point(192, 15)
        Me.ComboWarehouse.Name = "ComboWarehouse"
        Me.ComboWarehouse.Size = New System.Drawing.Size(144, 24)
        Me.ComboWarehouse.TabIndex = 613
        '
        'LabWarehouse2
        '
        Me.LabWarehouse2.BackColor = System.Drawing.Color.Transparent
        Me.LabWarehouse2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWarehouse2.ForeColor = System.Drawing.Color.Black
        Me.LabWarehouse2.Location = New System.Drawing.Point(449, 12)
        Me.LabWarehouse2.Name = "LabWarehouse2"
        Me.LabWarehouse2.Size = New System.Drawing.Size(71, 24)
        Me.LabWarehouse2.TabIndex = 615
        Me.LabWarehouse2.Text = " "
        Me.LabWarehouse2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC143
        '
        Me.ComboC143.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC143.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC143.FormattingEnabled = True
        Me.ComboC143.Location = New System.Drawing.Point(207, 742)
        Me.ComboC143.Name = "ComboC143"
        Me.ComboC143.Size = New System.Drawing.Size(87, 24)
        Me.ComboC143.TabIndex = 621
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.Black
        Me.Label65.Location = New System.Drawing.Point(92, 747)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(109, 19)
        Me.Label65.TabIndex = 622
        Me.Label65.Text = "顧客傳真"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabControl5
        '
        Me.TabControl5.Controls.Add(Me.TabPage18)
        Me.TabControl5.Controls.Add(Me.TabPage19)
        Me.TabControl5.Controls.Add(Me.TabPage20)
        Me.TabControl5.Controls.Add(Me.TabPage21)
        Me.TabControl5.Controls.Add(Me.TabPageHD)
        Me.TabControl5.Controls.Add(Me.TabPage9)
        Me.TabControl5.HotTrack = True
        Me.TabControl5.Location = New System.Drawing.Point(18, 48)
        Me.TabControl5.Name = "TabControl5"
        Me.TabControl5.SelectedIndex = 0
        Me.TabControl5.Size = New System.Drawing.Size(728, 574)
        Me.TabControl5.TabIndex = 623
        '
        'TabPage18
        '
        Me.TabPage18.BackColor = System.Drawing.Color.Transparent
        Me.TabPage18.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TabPage18.Controls.Add(Me.TabControl3)
        Me.TabPage18.Location = New System.Drawing.Point(4, 25)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage18.Size = New System.Drawing.Size(720, 545)
        Me.TabPage18.TabIndex = 0
        Me.TabPage18.Text = "基礎設定"
        '
        'TabPage19
        '
        Me.TabPage19.BackColor = System.Drawing.Color.Transparent
        Me.TabPage19.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TabPage19.Controls.Add(Me.TabControl8)
        Me.TabPage19.Location = New System.Drawing.Point(4, 25)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage19.Size = New System.Drawing.Size(720, 545)
        Me.TabPage19.TabIndex = 1
        Me.TabPage19.Text = "銷售"
        '
        'TabControl8
        '
        Me.TabControl8.Controls.Add(Me.TabPage30)
        Me.TabControl8.Controls.Add(Me.TabPage31)
        Me.TabControl8.Controls.Add(Me.TabPage32)
        Me.TabControl8.Controls.Add(Me.TabPage33)
        Me.TabControl8.Location = New System.Drawing.Point(6, 7)
        Me.TabControl8.Name = "TabControl8"
        Me.TabControl8.SelectedIndex = 0
        Me.TabControl8.Size = New System.Drawing.Size(708, 521)
        Me.TabControl8.TabIndex = 416
        '
        'TabPage30
        '
        Me.TabPage30.BackColor = System.Drawing.Color.Transparent
        Me.TabPage30.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage30.Controls.Add(Me.Panel2_1)
        Me.TabPage30.Location = New System.Drawing.Point(4, 25)
        Me.TabPage30.Name = "TabPage30"
        Me.TabPage30.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage30.Size = New System.Drawing.Size(700, 492)
        Me.TabPage30.TabIndex = 0
        Me.TabPage30.Text = "營業模式"
        '
        'Panel2_1
        '
        Me.Panel2_1.Controls.Add(Me.LinkLabel16)
        Me.Panel2_1.Controls.Add(Me.ComboC259)
        Me.Panel2_1.Controls.Add(Me.ComboC778)
        Me.Panel2_1.Controls.Add(Me.LabC778)
        Me.Panel2_1.Controls.Add(Me.ComboC771)
        Me.Panel2_1.Controls.Add(Me.LabC771)
        Me.Panel2_1.Controls.Add(Me.lkC715)
        Me.Panel2_1.Controls.Add(Me.ComboC715)
        Me.Panel2_1.Controls.Add(Me.lblC715)
        Me.Panel2_1.Controls.Add(Me.ComboC103)
        Me.Panel2_1.Controls.Add(Me.ComboC216)
        Me.Panel2_1.Controls.Add(Me.ComboC21)
        Me.Panel2_1.Controls.Add(Me.LinkC60)
        Me.Panel2_1.Controls.Add(Me.ComboC110)
        Me.Panel2_1.Controls.Add(Me.lblC110)
        Me.Panel2_1.Controls.Add(Me.TL21)
        Me.Panel2_1.Controls.Add(Me.ComboC08)
        Me.Panel2_1.Controls.Add(Me.TxtC20)
        Me.Panel2_1.Controls.Add(Me.LabelC103)
        Me.Panel2_1.Controls.Add(Me.TL20)
        Me.Panel2_1.Controls.Add(Me.Label6)
        Me.Panel2_1.Controls.Add(Me.Label16)
        Me.Panel2_1.Controls.Add(Me.ComboC19)
        Me.Panel2_1.Controls.Add(Me.LinkC109)
        Me.Panel2_1.Controls.Add(Me.ComboC109)
        Me.Panel2_1.Controls.Add(Me.Label54)
        Me.Panel2_1.Controls.Add(Me.lblC216)
        Me.Panel2_1.Location = New System.Drawing.Point(6, 11)
        Me.Panel2_1.Name = "Panel2_1"
        Me.Panel2_1.Size = New System.Drawing.Size(688, 316)
        Me.Panel2_1.TabIndex = 3
        '
        'LinkLabel16
        '
        Me.LinkLabel16.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel16.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel16.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel16.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel16.Location = New System.Drawing.Point(653, 15)
        Me.LinkLabel16.Name = "LinkLabel16"
        Me.LinkLabel16.Size = New System.Drawing.Size(23, 21)
        Me.LinkLabel16.TabIndex = 654
        Me.LinkLabel16.TabStop = True
        Me.LinkLabel16.Text = "?"
        Me.LinkLabel16.Visible = False
        '
        'ComboC259
        '
        Me.ComboC259.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC259.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC259.FormattingEnabled = True
        Me.ComboC259.Location = New System.Drawing.Point(367, 115)
        Me.ComboC259.Name = "ComboC259"
        Me.ComboC259.Size = New System.Drawing.Size(184, 24)
        Me.ComboC259.TabIndex = 623
        '
        'ComboC778
        '
        Me.ComboC778.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC778.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC778.FormattingEnabled = True
        Me.ComboC778.Location = New System.Drawing.Point(563, 13)
        Me.ComboC778.Name = "ComboC778"
        Me.ComboC778.Size = New System.Drawing.Size(87, 24)
        Me.ComboC778.TabIndex = 652
        '
        'LabC778
        '
        Me.LabC778.BackColor = System.Drawing.Color.Transparent
        Me.LabC778.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC778.ForeColor = System.Drawing.Color.Black
        Me.LabC778.Location = New System.Drawing.Point(485, 15)
        Me.LabC778.Name = "LabC778"
        Me.LabC778.Size = New System.Drawing.Size(77, 21)
        Me.LabC778.TabIndex = 653
        Me.LabC778.Text = "服務用料"
        Me.LabC778.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC771
        '
        Me.ComboC771.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC771.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC771.FormattingEnabled = True
        Me.ComboC771.Location = New System.Drawing.Point(122, 148)
        Me.ComboC771.Name = "ComboC771"
        Me.ComboC771.Size = New System.Drawing.Size(165, 24)
        Me.ComboC771.TabIndex = 622
        '
        'LabC771
        '
        Me.LabC771.BackColor = System.Drawing.Color.Transparent
        Me.LabC771.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC771.ForeColor = System.Drawing.Color.Black
        Me.LabC771.Location = New System.Drawing.Point(21, 148)
        Me.LabC771.Name = "LabC771"
        Me.LabC771.Size = New System.Drawing.Size(90, 21)
        Me.LabC771.TabIndex = 621
        Me.LabC771.Text = "免稅商品"
        Me.LabC771.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lkC715
        '
        Me.lkC715.ActiveLinkColor = System.Drawing.Color.Red
        Me.lkC715.BackColor = System.Drawing.Color.Transparent
        Me.lkC715.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lkC715.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lkC715.LinkColor = System.Drawing.Color.DarkRed
        Me.lkC715.Location = New System.Drawing.Point(587, 210)
        Me.lkC715.Name = "lkC715"
        Me.lkC715.Size = New System.Drawing.Size(23, 21)
        Me.lkC715.TabIndex = 620
        Me.lkC715.TabStop = True
        Me.lkC715.Text = "?"
        Me.lkC715.Visible = False
        '
        'ComboC715
        '
        Me.ComboC715.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC715.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC715.FormattingEnabled = True
        Me.ComboC715.Location = New System.Drawing.Point(445, 205)
        Me.ComboC715.Name = "ComboC715"
        Me.ComboC715.Size = New System.Drawing.Size(136, 24)
        Me.ComboC715.TabIndex = 618
        '
        'lblC715
        '
        Me.lblC715.BackColor = System.Drawing.Color.Transparent
        Me.lblC715.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC715.ForeColor = System.Drawing.Color.Black
        Me.lblC715.Location = New System.Drawing.Point(308, 208)
        Me.lblC715.Name = "lblC715"
        Me.lblC715.Size = New System.Drawing.Size(131, 21)
        Me.lblC715.TabIndex = 619
        Me.lblC715.Text = "各據點商品售價"
        Me.lblC715.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC216
        '
        Me.ComboC216.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC216.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC216.FormattingEnabled = True
        Me.ComboC216.Location = New System.Drawing.Point(122, 205)
        Me.ComboC216.Name = "ComboC216"
        Me.ComboC216.Size = New System.Drawing.Size(165, 24)
        Me.ComboC216.TabIndex = 616
        Me.ComboC216.Visible = False
        '
        'lblC216
        '
        Me.lblC216.BackColor = System.Drawing.Color.Transparent
        Me.lblC216.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC216.ForeColor = System.Drawing.Color.Black
        Me.lblC216.Location = New System.Drawing.Point(2, 206)
        Me.lblC216.Name = "lblC216"
        Me.lblC216.Size = New System.Drawing.Size(107, 21)
        Me.lblC216.TabIndex = 617
        Me.lblC216.Text = "常用收款方式"
        Me.lblC216.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage31
        '
        Me.TabPage31.BackColor = System.Drawing.Color.Transparent
        Me.TabPage31.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage31.Controls.Add(Me.TabControl1)
        Me.TabPage31.Location = New System.Drawing.Point(4, 25)
        Me.TabPage31.Name = "TabPage31"
        Me.TabPage31.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage31.Size = New System.Drawing.Size(700, 492)
        Me.TabPage31.TabIndex = 1
        Me.TabPage31.Text = "功能使用"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Location = New System.Drawing.Point(6, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(685, 435)
        Me.TabControl1.TabIndex = 417
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage1.Controls.Add(Me.Panel2_2_1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(677, 406)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "一般功能"
        '
        'Panel2_2_1
        '
        Me.Panel2_2_1.Controls.Add(Me.ComboC947)
        Me.Panel2_2_1.Controls.Add(Me.LabC947)
        Me.Panel2_2_1.Controls.Add(Me.ComboC945)
        Me.Panel2_2_1.Controls.Add(Me.LabC945)
        Me.Panel2_2_1.Controls.Add(Me.ComboC924)
        Me.Panel2_2_1.Controls.Add(Me.LabC924)
        Me.Panel2_2_1.Controls.Add(Me.ComboC925)
        Me.Panel2_2_1.Controls.Add(Me.LabC925)
        Me.Panel2_2_1.Controls.Add(Me.LinkLabeC883)
        Me.Panel2_2_1.Controls.Add(Me.ComboC883)
        Me.Panel2_2_1.Controls.Add(Me.lblC883)
        Me.Panel2_2_1.Controls.Add(Me.ComboC879)
        Me.Panel2_2_1.Controls.Add(Me.LabC879)
        Me.Panel2_2_1.Controls.Add(Me.ComboC845)
        Me.Panel2_2_1.Controls.Add(Me.Label845)
        Me.Panel2_2_1.Controls.Add(Me.ComboC748)
        Me.Panel2_2_1.Controls.Add(Me.LabC748)
        Me.Panel2_2_1.Controls.Add(Me.ComboC795)
        Me.Panel2_2_1.Controls.Add(Me.lblC795)
        Me.Panel2_2_1.Controls.Add(Me.LinkLabelC795)
        Me.Panel2_2_1.Controls.Add(Me.ComboC794)
        Me.Panel2_2_1.Controls.Add(Me.LinkLabelPOSSET)
        Me.Panel2_2_1.Controls.Add(Me.ComboC145)
        Me.Panel2_2_1.Controls.Add(Me.LinkLabel13)
        Me.Panel2_2_1.Controls.Add(Me.ComboC777)
        Me.Panel2_2_1.Controls.Add(Me.LabC777)
        Me.Panel2_2_1.Controls.Add(Me.ComboC766)
        Me.Panel2_2_1.Controls.Add(Me.LabC766)
        Me.Panel2_2_1.Controls.Add(Me.ComboC758)
        Me.Panel2_2_1.Controls.Add(Me.lblC758)
        Me.Panel2_2_1.Controls.Add(Me.ComboC198)
        Me.Panel2_2_1.Controls.Add(Me.lblC198)
        Me.Panel2_2_1.Controls.Add(Me.lblC167)
        Me.Panel2_2_1.Controls.Add(Me.ComboC167)
        Me.Panel2_2_1.Controls.Add(Me.Label58)
        Me.Panel2_2_1.Controls.Add(Me.ComboC118)
        Me.Panel2_2_1.Controls.Add(Me.lblC145)
        Me.Panel2_2_1.Controls.Add(Me.ComboC705)
        Me.Panel2_2_1.Controls.Add(Me.Label71)
        Me.Panel2_2_1.Controls.Add(Me.ComboC26)
        Me.Panel2_2_1.Controls.Add(Me.Label20)
        Me.Panel2_2_1.Controls.Add(Me.Label53)
        Me.Panel2_2_1.Controls.Add(Me.ComboC151)
        Me.Panel2_2_1.Controls.Add(Me.Label52)
        Me.Panel2_2_1.Controls.Add(Me.Label67)
        Me.Panel2_2_1.Controls.Add(Me.ComboC108)
        Me.Panel2_2_1.Controls.Add(Me.ComboC107)
        Me.Panel2_2_1.Controls.Add(Me.LinkLabelC794)
        Me.Panel2_2_1.Controls.Add(Me.lblC794)
        Me.Panel2_2_1.Location = New System.Drawing.Point(7, 7)
        Me.Panel2_2_1.Name = "Panel2_2_1"
        Me.Panel2_2_1.Size = New System.Drawing.Size(667, 383)
        Me.Panel2_2_1.TabIndex = 637
        '
        'ComboC947
        '
        Me.ComboC947.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC947.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC947.FormattingEnabled = True
        Me.ComboC947.Location = New System.Drawing.Point(141, 310)
        Me.ComboC947.Name = "ComboC947"
        Me.ComboC947.Size = New System.Drawing.Size(104, 24)
        Me.ComboC947.TabIndex = 670
        '
        'LabC947
        '
        Me.LabC947.BackColor = System.Drawing.Color.Transparent
        Me.LabC947.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC947.ForeColor = System.Drawing.Color.Black
        Me.LabC947.Location = New System.Drawing.Point(-7, 312)
        Me.LabC947.Name = "LabC947"
        Me.LabC947.Size = New System.Drawing.Size(144, 21)
        Me.LabC947.TabIndex = 671
        Me.LabC947.Text = "明細摘要商品備註"
        Me.LabC947.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC945
        '
        Me.ComboC945.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC945.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC945.FormattingEnabled = True
        Me.ComboC945.Location = New System.Drawing.Point(514, 202)
        Me.ComboC945.Name = "ComboC945"
        Me.ComboC945.Size = New System.Drawing.Size(104, 24)
        Me.ComboC945.TabIndex = 669
        '
        'LabC945
        '
        Me.LabC945.BackColor = System.Drawing.Color.Transparent
        Me.LabC945.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC945.ForeColor = System.Drawing.Color.Black
        Me.LabC945.Location = New System.Drawing.Point(314, 205)
        Me.LabC945.Name = "LabC945"
        Me.LabC945.Size = New System.Drawing.Size(198, 21)
        Me.LabC945.TabIndex = 668
        Me.LabC945.Text = "銷售單總額折扣輸入方式"
        Me.LabC945.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC924
        '
        Me.ComboC924.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC924.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC924.FormattingEnabled = True
        Me.ComboC924.Location = New System.Drawing.Point(514, 173)
        Me.ComboC924.Name = "ComboC924"
        Me.ComboC924.Size = New System.Drawing.Size(104, 24)
        Me.ComboC924.TabIndex = 666
        '
        'LabC924
        '
        Me.LabC924.BackColor = System.Drawing.Color.Transparent
        Me.LabC924.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC924.ForeColor = System.Drawing.Color.Black
        Me.LabC924.Location = New System.Drawing.Point(431, 173)
        Me.LabC924.Name = "LabC924"
        Me.LabC924.Size = New System.Drawing.Size(76, 21)
        Me.LabC924.TabIndex = 667
        Me.LabC924.Text = "租借單"
        Me.LabC924.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC925
        '
        Me.ComboC925.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC925.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC925.FormattingEnabled = True
        Me.ComboC925.Location = New System.Drawing.Point(314, 173)
        Me.ComboC925.Name = "ComboC925"
        Me.ComboC925.Size = New System.Drawing.Size(104, 24)
        Me.ComboC925.TabIndex = 664
        '
        'LabC925
        '
        Me.LabC925.BackColor = System.Drawing.Color.Transparent
        Me.LabC925.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC925.ForeColor = System.Drawing.Color.Black
        Me.LabC925.Location = New System.Drawing.Point(231, 173)
        Me.LabC925.Name = "LabC925"
        Me.LabC925.Size = New System.Drawing.Size(76, 21)
        Me.LabC925.TabIndex = 665
        Me.LabC925.Text = "維修單"
        Me.LabC925.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabeC883
        '
        Me.LinkLabeC883.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabeC883.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabeC883.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabeC883.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabeC883.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabeC883.Location = New System.Drawing.Point(279, 231)
        Me.LinkLabeC883.Name = "LinkLabeC883"
        Me.LinkLabeC883.Size = New System.Drawing.Size(375, 39)
        Me.LinkLabeC883.TabIndex = 663
        Me.LinkLabeC883.TabStop = True
        Me.LinkLabeC883.Text = "歷史資料計算(第一次切換【銷售當時成本】請執行)"
        Me.LinkLabeC883.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC883
        '
        Me.ComboC883.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC883.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC883.FormattingEnabled = True
        Me.ComboC883.Location = New System.Drawing.Point(106, 238)
        Me.ComboC883.Name = "ComboC883"
        Me.ComboC883.Size = New System.Drawing.Size(167, 24)
        Me.ComboC883.TabIndex = 662
        '
        'lblC883
        '
        Me.lblC883.BackColor = System.Drawing.Color.Transparent
        Me.lblC883.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC883.ForeColor = System.Drawing.Color.Black
        Me.lblC883.Location = New System.Drawing.Point(-7, 240)
        Me.lblC883.Name = "lblC883"
        Me.lblC883.Size = New System.Drawing.Size(112, 20)
        Me.lblC883.TabIndex = 661
        Me.lblC883.Text = "銷售報表成本"
        Me.lblC883.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC879
        '
        Me.ComboC879.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC879.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC879.FormattingEnabled = True
        Me.ComboC879.Location = New System.Drawing.Point(89, 204)
        Me.ComboC879.Name = "ComboC879"
        Me.ComboC879.Size = New System.Drawing.Size(138, 24)
        Me.ComboC879.TabIndex = 659
        '
        'LabC879
        '
        Me.LabC879.BackColor = System.Drawing.Color.Transparent
        Me.LabC879.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC879.ForeColor = System.Drawing.Color.Black
        Me.LabC879.Location = New System.Drawing.Point(-3, 205)
        Me.LabC879.Name = "LabC879"
        Me.LabC879.Size = New System.Drawing.Size(90, 21)
        Me.LabC879.TabIndex = 658
        Me.LabC879.Text = "最低價限制"
        Me.LabC879.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC845
        '
        Me.ComboC845.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC845.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC845.FormattingEnabled = True
        Me.ComboC845.Location = New System.Drawing.Point(106, 275)
        Me.ComboC845.Name = "ComboC845"
        Me.ComboC845.Size = New System.Drawing.Size(104, 24)
        Me.ComboC845.TabIndex = 656
        '
        'Label845
        '
        Me.Label845.BackColor = System.Drawing.Color.Transparent
        Me.Label845.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label845.ForeColor = System.Drawing.Color.Black
        Me.Label845.Location = New System.Drawing.Point(-7, 276)
        Me.Label845.Name = "Label845"
        Me.Label845.Size = New System.Drawing.Size(112, 21)
        Me.Label845.TabIndex = 657
        Me.Label845.Text = "訂金傳票稅額"
        Me.Label845.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC748
        '
        Me.ComboC748.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC748.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC748.FormattingEnabled = True
        Me.ComboC748.Location = New System.Drawing.Point(592, 137)
        Me.ComboC748.Name = "ComboC748"
        Me.ComboC748.Size = New System.Drawing.Size(65, 24)
        Me.ComboC748.TabIndex = 650
        '
        'LabC748
        '
        Me.LabC748.BackColor = System.Drawing.Color.Transparent
        Me.LabC748.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC748.ForeColor = System.Drawing.Color.Black
        Me.LabC748.Location = New System.Drawing.Point(467, 140)
        Me.LabC748.Name = "LabC748"
        Me.LabC748.Size = New System.Drawing.Size(122, 21)
        Me.LabC748.TabIndex = 651
        Me.LabC748.Text = "國外報價小數位數"
        Me.LabC748.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC795
        '
        Me.ComboC795.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC795.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC795.FormattingEnabled = True
        Me.ComboC795.Location = New System.Drawing.Point(314, 139)
        Me.ComboC795.Name = "ComboC795"
        Me.ComboC795.Size = New System.Drawing.Size(104, 24)
        Me.ComboC795.TabIndex = 647
        '
        'lblC795
        '
        Me.lblC795.BackColor = System.Drawing.Color.Transparent
        Me.lblC795.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC795.ForeColor = System.Drawing.Color.Black
        Me.lblC795.Location = New System.Drawing.Point(181, 140)
        Me.lblC795.Name = "lblC795"
        Me.lblC795.Size = New System.Drawing.Size(127, 21)
        Me.lblC795.TabIndex = 648
        Me.lblC795.Text = "國外報價單列印"
        Me.lblC795.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabelC795
        '
        Me.LinkLabelC795.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelC795.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC795.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelC795.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelC795.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelC795.Location = New System.Drawing.Point(423, 139)
        Me.LinkLabelC795.Name = "LinkLabelC795"
        Me.LinkLabelC795.Size = New System.Drawing.Size(42, 21)
        Me.LinkLabelC795.TabIndex = 649
        Me.LinkLabelC795.TabStop = True
        Me.LinkLabelC795.Text = "設定"
        Me.LinkLabelC795.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC794
        '
        Me.ComboC794.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC794.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC794.FormattingEnabled = True
        Me.ComboC794.Location = New System.Drawing.Point(518, 108)
        Me.ComboC794.Name = "ComboC794"
        Me.ComboC794.Size = New System.Drawing.Size(100, 24)
        Me.ComboC794.TabIndex = 644
        '
        'LinkLabelPOSSET
        '
        Me.LinkLabelPOSSET.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelPOSSET.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelPOSSET.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelPOSSET.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelPOSSET.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelPOSSET.Location = New System.Drawing.Point(178, 17)
        Me.LinkLabelPOSSET.Name = "LinkLabelPOSSET"
        Me.LinkLabelPOSSET.Size = New System.Drawing.Size(42, 21)
        Me.LinkLabelPOSSET.TabIndex = 643
        Me.LinkLabelPOSSET.TabStop = True
        Me.LinkLabelPOSSET.Text = "設定"
        Me.LinkLabelPOSSET.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel13
        '
        Me.LinkLabel13.AutoSize = True
        Me.LinkLabel13.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel13.Location = New System.Drawing.Point(179, 177)
        Me.LinkLabel13.Name = "LinkLabel13"
        Me.LinkLabel13.Size = New System.Drawing.Size(15, 16)
        Me.LinkLabel13.TabIndex = 626
        Me.LinkLabel13.TabStop = True
        Me.LinkLabel13.Text = "?"
        '
        'ComboC777
        '
        Me.ComboC777.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC777.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC777.FormattingEnabled = True
        Me.ComboC777.Location = New System.Drawing.Point(89, 173)
        Me.ComboC777.Name = "ComboC777"
        Me.ComboC777.Size = New System.Drawing.Size(87, 24)
        Me.ComboC777.TabIndex = 622
        '
        'LabC777
        '
        Me.LabC777.BackColor = System.Drawing.Color.Transparent
        Me.LabC777.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC777.ForeColor = System.Drawing.Color.Black
        Me.LabC777.Location = New System.Drawing.Point(9, 173)
        Me.LabC777.Name = "LabC777"
        Me.LabC777.Size = New System.Drawing.Size(77, 21)
        Me.LabC777.TabIndex = 623
        Me.LabC777.Text = "售後追蹤"
        Me.LabC777.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC766
        '
        Me.ComboC766.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC766.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC766.FormattingEnabled = True
        Me.ComboC766.Location = New System.Drawing.Point(89, 140)
        Me.ComboC766.Name = "ComboC766"
        Me.ComboC766.Size = New System.Drawing.Size(87, 24)
        Me.ComboC766.TabIndex = 620
        '
        'LabC766
        '
        Me.LabC766.BackColor = System.Drawing.Color.Transparent
        Me.LabC766.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC766.ForeColor = System.Drawing.Color.Black
        Me.LabC766.Location = New System.Drawing.Point(-7, 140)
        Me.LabC766.Name = "LabC766"
        Me.LabC766.Size = New System.Drawing.Size(100, 21)
        Me.LabC766.TabIndex = 621
        Me.LabC766.Text = "國外報價單"
        Me.LabC766.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC758
        '
        Me.ComboC758.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC758.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC758.FormattingEnabled = True
        Me.ComboC758.Location = New System.Drawing.Point(536, 16)
        Me.ComboC758.Name = "ComboC758"
        Me.ComboC758.Size = New System.Drawing.Size(108, 24)
        Me.ComboC758.TabIndex = 618
        '
        'lblC758
        '
        Me.lblC758.BackColor = System.Drawing.Color.Transparent
        Me.lblC758.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC758.ForeColor = System.Drawing.Color.Black
        Me.lblC758.Location = New System.Drawing.Point(420, 17)
        Me.lblC758.Name = "lblC758"
        Me.lblC758.Size = New System.Drawing.Size(110, 21)
        Me.lblC758.TabIndex = 619
        Me.lblC758.Text = "消費人數"
        Me.lblC758.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC198
        '
        Me.ComboC198.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC198.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC198.FormattingEnabled = True
        Me.ComboC198.Location = New System.Drawing.Point(314, 108)
        Me.ComboC198.Name = "ComboC198"
        Me.ComboC198.Size = New System.Drawing.Size(104, 24)
        Me.ComboC198.TabIndex = 616
        '
        'lblC198
        '
        Me.lblC198.BackColor = System.Drawing.Color.Transparent
        Me.lblC198.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC198.ForeColor = System.Drawing.Color.Black
        Me.lblC198.Location = New System.Drawing.Point(210, 108)
        Me.lblC198.Name = "lblC198"
        Me.lblC198.Size = New System.Drawing.Size(96, 21)
        Me.lblC198.TabIndex = 617
        Me.lblC198.Text = "傳送報價單"
        Me.lblC198.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC167
        '
        Me.lblC167.BackColor = System.Drawing.Color.Transparent
        Me.lblC167.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC167.ForeColor = System.Drawing.Color.Black
        Me.lblC167.Location = New System.Drawing.Point(407, 78)
        Me.lblC167.Name = "lblC167"
        Me.lblC167.Size = New System.Drawing.Size(123, 21)
        Me.lblC167.TabIndex = 419
        Me.lblC167.Text = "訂單出貨簡訊"
        Me.lblC167.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC167
        '
        Me.ComboC167.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC167.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC167.FormattingEnabled = True
        Me.ComboC167.Location = New System.Drawing.Point(536, 76)
        Me.ComboC167.Name = "ComboC167"
        Me.ComboC167.Size = New System.Drawing.Size(108, 24)
        Me.ComboC167.TabIndex = 418
        '
        'LinkLabelC794
        '
        Me.LinkLabelC794.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelC794.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC794.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelC794.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelC794.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelC794.Location = New System.Drawing.Point(622, 108)
        Me.LinkLabelC794.Name = "LinkLabelC794"
        Me.LinkLabelC794.Size = New System.Drawing.Size(42, 21)
        Me.LinkLabelC794.TabIndex = 646
        Me.LinkLabelC794.TabStop = True
        Me.LinkLabelC794.Text = "設定"
        Me.LinkLabelC794.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC794
        '
        Me.lblC794.BackColor = System.Drawing.Color.Transparent
        Me.lblC794.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC794.ForeColor = System.Drawing.Color.Black
        Me.lblC794.Location = New System.Drawing.Point(416, 109)
        Me.lblC794.Name = "lblC794"
        Me.lblC794.Size = New System.Drawing.Size(96, 21)
        Me.lblC794.TabIndex = 645
        Me.lblC794.Text = "報價單列印"
        Me.lblC794.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage3.Controls.Add(Me.Panel2_2_2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(677, 406)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "折扣、預收、組合"
        '
        'Panel2_2_2
        '
        Me.Panel2_2_2.Controls.Add(Me.LabC328)
        Me.Panel2_2_2.Controls.Add(Me.ComboC328)
        Me.Panel2_2_2.Controls.Add(Me.LinkLabelC140B)
        Me.Panel2_2_2.Controls.Add(Me.ComboC161)
        Me.Panel2_2_2.Controls.Add(Me.ComboC843)
        Me.Panel2_2_2.Controls.Add(Me.LblC843)
        Me.Panel2_2_2.Controls.Add(Me.lkC703)
        Me.Panel2_2_2.Controls.Add(Me.lblC712)
        Me.Panel2_2_2.Controls.Add(Me.ComboC712)
        Me.Panel2_2_2.Controls.Add(Me.lblC707)
        Me.Panel2_2_2.Controls.Add(Me.ComboC707)
        Me.Panel2_2_2.Controls.Add(Me.LinkLabel6)
        Me.Panel2_2_2.Controls.Add(Me.ComboC703)
        Me.Panel2_2_2.Controls.Add(Me.Label703)
        Me.Panel2_2_2.Controls.Add(Me.LabelC22)
        Me.Panel2_2_2.Controls.Add(Me.LabelC141)
        Me.Panel2_2_2.Controls.Add(Me.ComboC22)
        Me.Panel2_2_2.Controls.Add(Me.LabelC140)
        Me.Panel2_2_2.Controls.Add(Me.ComboC140)
        Me.Panel2_2_2.Controls.Add(Me.ComboC141)
        Me.Panel2_2_2.Controls.Add(Me.lkC707)
        Me.Panel2_2_2.Location = New System.Drawing.Point(3, 8)
        Me.Panel2_2_2.Name = "Panel2_2_2"
        Me.Panel2_2_2.Size = New System.Drawing.Size(657, 268)
        Me.Panel2_2_2.TabIndex = 0
        '
        'LabC328
        '
        Me.LabC328.BackColor = System.Drawing.Color.Transparent
        Me.LabC328.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC328.ForeColor = System.Drawing.Color.Black
        Me.LabC328.Location = New System.Drawing.Point(83, 192)
        Me.LabC328.Name = "LabC328"
        Me.LabC328.Size = New System.Drawing.Size(131, 21)
        Me.LabC328.TabIndex = 668
        Me.LabC328.Text = "儲值提醒"
        Me.LabC328.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC328
        '
        Me.ComboC328.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC328.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC328.FormattingEnabled = True
        Me.ComboC328.Location = New System.Drawing.Point(222, 191)
        Me.ComboC328.Name = "ComboC328"
        Me.ComboC328.Size = New System.Drawing.Size(87, 24)
        Me.ComboC328.TabIndex = 667
        '
        'LinkLabelC140B
        '
        Me.LinkLabelC140B.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelC140B.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC140B.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelC140B.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelC140B.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelC140B.Location = New System.Drawing.Point(537, 119)
        Me.LinkLabelC140B.Name = "LinkLabelC140B"
        Me.LinkLabelC140B.Size = New System.Drawing.Size(107, 21)
        Me.LinkLabelC140B.TabIndex = 666
        Me.LinkLabelC140B.TabStop = True
        Me.LinkLabelC140B.Text = "儲值號碼變更"
        Me.LinkLabelC140B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC161
        '
        Me.ComboC161.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC161.FormattingEnabled = True
        Me.ComboC161.Location = New System.Drawing.Point(318, 118)
        Me.ComboC161.Name = "ComboC161"
        Me.ComboC161.Size = New System.Drawing.Size(213, 24)
        Me.ComboC161.TabIndex = 665
        '
        'ComboC843
        '
        Me.ComboC843.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC843.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC843.FormattingEnabled = True
        Me.ComboC843.Location = New System.Drawing.Point(516, 78)
        Me.ComboC843.Name = "ComboC843"
        Me.ComboC843.Size = New System.Drawing.Size(128, 24)
        Me.ComboC843.TabIndex = 664
        '
        'LblC843
        '
        Me.LblC843.BackColor = System.Drawing.Color.Transparent
        Me.LblC843.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblC843.ForeColor = System.Drawing.Color.Black
        Me.LblC843.Location = New System.Drawing.Point(356, 80)
        Me.LblC843.Name = "LblC843"
        Me.LblC843.Size = New System.Drawing.Size(160, 21)
        Me.LblC843.TabIndex = 663
        Me.LblC843.Text = "回數券每月自動消費"
        Me.LblC843.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lkC703
        '
        Me.lkC703.ActiveLinkColor = System.Drawing.Color.Red
        Me.lkC703.BackColor = System.Drawing.Color.Transparent
        Me.lkC703.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lkC703.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lkC703.LinkColor = System.Drawing.Color.Navy
        Me.lkC703.Location = New System.Drawing.Point(390, 12)
        Me.lkC703.Name = "lkC703"
        Me.lkC703.Size = New System.Drawing.Size(120, 21)
        Me.lkC703.TabIndex = 649
        Me.lkC703.TabStop = True
        Me.lkC703.Text = "組合商品設定"
        Me.lkC703.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC712
        '
        Me.lblC712.BackColor = System.Drawing.Color.Transparent
        Me.lblC712.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC712.ForeColor = System.Drawing.Color.Black
        Me.lblC712.Location = New System.Drawing.Point(396, 48)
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
        Me.ComboC712.Location = New System.Drawing.Point(516, 47)
        Me.ComboC712.Name = "ComboC712"
        Me.ComboC712.Size = New System.Drawing.Size(128, 24)
        Me.ComboC712.TabIndex = 647
        '
        'lblC707
        '
        Me.lblC707.BackColor = System.Drawing.Color.Transparent
        Me.lblC707.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC707.ForeColor = System.Drawing.Color.Black
        Me.lblC707.Location = New System.Drawing.Point(83, 155)
        Me.lblC707.Name = "lblC707"
        Me.lblC707.Size = New System.Drawing.Size(131, 21)
        Me.lblC707.TabIndex = 644
        Me.lblC707.Text = "儲值回饋"
        Me.lblC707.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC707
        '
        Me.ComboC707.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC707.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC707.FormattingEnabled = True
        Me.ComboC707.Location = New System.Drawing.Point(222, 154)
        Me.ComboC707.Name = "ComboC707"
        Me.ComboC707.Size = New System.Drawing.Size(87, 24)
        Me.ComboC707.TabIndex = 643
        '
        'LinkLabel6
        '
        Me.LinkLabel6.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel6.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel6.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel6.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel6.Location = New System.Drawing.Point(19, 9)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(82, 21)
        Me.LinkLabel6.TabIndex = 642
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "價格折扣"
        Me.LinkLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lkC707
        '
        Me.lkC707.ActiveLinkColor = System.Drawing.Color.Red
        Me.lkC707.BackColor = System.Drawing.Color.Transparent
        Me.lkC707.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lkC707.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lkC707.LinkColor = System.Drawing.Color.Navy
        Me.lkC707.Location = New System.Drawing.Point(315, 158)
        Me.lkC707.Name = "lkC707"
        Me.lkC707.Size = New System.Drawing.Size(107, 21)
        Me.lkC707.TabIndex = 645
        Me.lkC707.TabStop = True
        Me.lkC707.Text = "儲值回饋設定"
        Me.lkC707.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.Transparent
        Me.TabPage8.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage8.Controls.Add(Me.ComboC890)
        Me.TabPage8.Controls.Add(Me.LabC890)
        Me.TabPage8.Controls.Add(Me.LinkLabel31)
        Me.TabPage8.Controls.Add(Me.LinkLabel30)
        Me.TabPage8.Controls.Add(Me.ComboC958)
        Me.TabPage8.Controls.Add(Me.Label123)
        Me.TabPage8.Controls.Add(Me.ComboC960)
        Me.TabPage8.Controls.Add(Me.LabC960)
        Me.TabPage8.Controls.Add(Me.Panel2)
        Me.TabPage8.Controls.Add(Me.Label119)
        Me.TabPage8.Controls.Add(Me.ComboC878)
        Me.TabPage8.Controls.Add(Me.lblC878)
        Me.TabPage8.Controls.Add(Me.ComboC788)
        Me.TabPage8.Controls.Add(Me.Label68)
        Me.TabPage8.Controls.Add(Me.ComboC885)
        Me.TabPage8.Controls.Add(Me.Label114)
        Me.TabPage8.Controls.Add(Me.LinkLabel20)
        Me.TabPage8.Controls.Add(Me.ComboC877)
        Me.TabPage8.Controls.Add(Me.lblC877)
        Me.TabPage8.Controls.Add(Me.ComboC876)
        Me.TabPage8.Controls.Add(Me.lblC876)
        Me.TabPage8.Location = New System.Drawing.Point(4, 25)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(677, 406)
        Me.TabPage8.TabIndex = 4
        Me.TabPage8.Text = "外部串接"
        '
        'ComboC890
        '
        Me.ComboC890.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC890.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC890.FormattingEnabled = True
        Me.ComboC890.Location = New System.Drawing.Point(176, 139)
        Me.ComboC890.Name = "ComboC890"
        Me.ComboC890.Size = New System.Drawing.Size(138, 24)
        Me.ComboC890.TabIndex = 1011
        '
        'LabC890
        '
        Me.LabC890.BackColor = System.Drawing.Color.Transparent
        Me.LabC890.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC890.ForeColor = System.Drawing.Color.Black
        Me.LabC890.Location = New System.Drawing.Point(6, 141)
        Me.LabC890.Name = "LabC890"
        Me.LabC890.Size = New System.Drawing.Size(167, 21)
        Me.LabC890.TabIndex = 1012
        Me.LabC890.Text = "蝦皮API訂單明細轉入"
        Me.LabC890.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel31
        '
        Me.LinkLabel31.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel31.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.LinkLabel31.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel31.Location = New System.Drawing.Point(233, 109)
        Me.LinkLabel31.Name = "LinkLabel31"
        Me.LinkLabel31.Size = New System.Drawing.Size(136, 22)
        Me.LinkLabel31.TabIndex = 1010
        Me.LinkLabel31.TabStop = True
        Me.LinkLabel31.Text = "蝦皮授權操作教學"
        Me.LinkLabel31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel31.Visible = False
        '
        'LinkLabel30
        '
        Me.LinkLabel30.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel30.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel30.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel30.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel30.Location = New System.Drawing.Point(558, 23)
        Me.LinkLabel30.Name = "LinkLabel30"
        Me.LinkLabel30.Size = New System.Drawing.Size(77, 21)
        Me.LinkLabel30.TabIndex = 688
        Me.LinkLabel30.TabStop = True
        Me.LinkLabel30.Text = "設定API"
        '
        'ComboC958
        '
        Me.ComboC958.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC958.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC958.FormattingEnabled = True
        Me.ComboC958.Location = New System.Drawing.Point(410, 16)
        Me.ComboC958.Name = "ComboC958"
        Me.ComboC958.Size = New System.Drawing.Size(138, 24)
        Me.ComboC958.TabIndex = 686
        '
        'Label123
        '
        Me.Label123.BackColor = System.Drawing.Color.Transparent
        Me.Label123.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.ForeColor = System.Drawing.Color.Black
        Me.Label123.Location = New System.Drawing.Point(324, 18)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(88, 21)
        Me.Label123.TabIndex = 687
        Me.Label123.Text = "宅配物流API"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC960
        '
        Me.ComboC960.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC960.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC960.FormattingEnabled = True
        Me.ComboC960.Location = New System.Drawing.Point(89, 108)
        Me.ComboC960.Name = "ComboC960"
        Me.ComboC960.Size = New System.Drawing.Size(138, 24)
        Me.ComboC960.TabIndex = 684
        Me.ComboC960.Visible = False
        '
        'LabC960
        '
        Me.LabC960.BackColor = System.Drawing.Color.Transparent
        Me.LabC960.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC960.ForeColor = System.Drawing.Color.Black
        Me.LabC960.Location = New System.Drawing.Point(3, 110)
        Me.LabC960.Name = "LabC960"
        Me.LabC960.Size = New System.Drawing.Size(88, 21)
        Me.LabC960.TabIndex = 685
        Me.LabC960.Text = "蝦皮API"
        Me.LabC960.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabC960.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblC317)
        Me.Panel2.Controls.Add(Me.lblC318)
        Me.Panel2.Controls.Add(Me.ComboC319)
        Me.Panel2.Controls.Add(Me.ComboC318)
        Me.Panel2.Controls.Add(Me.ComboC317)
        Me.Panel2.Controls.Add(Me.lblC319)
        Me.Panel2.Location = New System.Drawing.Point(150, 169)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(424, 39)
        Me.Panel2.TabIndex = 683
        '
        'lblC317
        '
        Me.lblC317.BackColor = System.Drawing.Color.Transparent
    End Sub
End Class
