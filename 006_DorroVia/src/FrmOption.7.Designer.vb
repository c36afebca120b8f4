Partial Class FrmOption
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Me.Label122.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.Color.Black
        Me.Label122.Location = New System.Drawing.Point(250, 78)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(96, 21)
        Me.Label122.TabIndex = 660
        Me.Label122.Text = "入庫單列印"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabelC942
        '
        Me.LinkLabelC942.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelC942.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC942.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelC942.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelC942.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelC942.Location = New System.Drawing.Point(456, 78)
        Me.LinkLabelC942.Name = "LinkLabelC942"
        Me.LinkLabelC942.Size = New System.Drawing.Size(42, 21)
        Me.LinkLabelC942.TabIndex = 661
        Me.LinkLabelC942.TabStop = True
        Me.LinkLabelC942.Text = "設定"
        Me.LinkLabelC942.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC941
        '
        Me.ComboC941.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC941.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC941.FormattingEnabled = True
        Me.ComboC941.Location = New System.Drawing.Point(104, 77)
        Me.ComboC941.Name = "ComboC941"
        Me.ComboC941.Size = New System.Drawing.Size(100, 24)
        Me.ComboC941.TabIndex = 656
        '
        'Label121
        '
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.Black
        Me.Label121.Location = New System.Drawing.Point(2, 78)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(96, 21)
        Me.Label121.TabIndex = 657
        Me.Label121.Text = "出庫單列印"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabelC941
        '
        Me.LinkLabelC941.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelC941.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC941.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelC941.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelC941.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelC941.Location = New System.Drawing.Point(208, 78)
        Me.LinkLabelC941.Name = "LinkLabelC941"
        Me.LinkLabelC941.Size = New System.Drawing.Size(42, 21)
        Me.LinkLabelC941.TabIndex = 658
        Me.LinkLabelC941.TabStop = True
        Me.LinkLabelC941.Text = "設定"
        Me.LinkLabelC941.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC797
        '
        Me.ComboC797.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC797.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC797.FormattingEnabled = True
        Me.ComboC797.Location = New System.Drawing.Point(384, 45)
        Me.ComboC797.Name = "ComboC797"
        Me.ComboC797.Size = New System.Drawing.Size(100, 24)
        Me.ComboC797.TabIndex = 653
        '
        'lblC797
        '
        Me.lblC797.BackColor = System.Drawing.Color.Transparent
        Me.lblC797.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC797.ForeColor = System.Drawing.Color.Black
        Me.lblC797.Location = New System.Drawing.Point(251, 46)
        Me.lblC797.Name = "lblC797"
        Me.lblC797.Size = New System.Drawing.Size(127, 21)
        Me.lblC797.TabIndex = 654
        Me.lblC797.Text = "國外採購單列印"
        Me.lblC797.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabelC797
        '
        Me.LinkLabelC797.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelC797.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC797.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelC797.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelC797.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelC797.Location = New System.Drawing.Point(488, 46)
        Me.LinkLabelC797.Name = "LinkLabelC797"
        Me.LinkLabelC797.Size = New System.Drawing.Size(42, 21)
        Me.LinkLabelC797.TabIndex = 655
        Me.LinkLabelC797.TabStop = True
        Me.LinkLabelC797.Text = "設定"
        Me.LinkLabelC797.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC796
        '
        Me.ComboC796.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC796.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC796.FormattingEnabled = True
        Me.ComboC796.Location = New System.Drawing.Point(104, 45)
        Me.ComboC796.Name = "ComboC796"
        Me.ComboC796.Size = New System.Drawing.Size(100, 24)
        Me.ComboC796.TabIndex = 650
        '
        'lblC796
        '
        Me.lblC796.BackColor = System.Drawing.Color.Transparent
        Me.lblC796.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC796.ForeColor = System.Drawing.Color.Black
        Me.lblC796.Location = New System.Drawing.Point(2, 46)
        Me.lblC796.Name = "lblC796"
        Me.lblC796.Size = New System.Drawing.Size(96, 21)
        Me.lblC796.TabIndex = 651
        Me.lblC796.Text = "採購單列印"
        Me.lblC796.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabelC796
        '
        Me.LinkLabelC796.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelC796.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC796.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelC796.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelC796.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelC796.Location = New System.Drawing.Point(208, 46)
        Me.LinkLabelC796.Name = "LinkLabelC796"
        Me.LinkLabelC796.Size = New System.Drawing.Size(42, 21)
        Me.LinkLabelC796.TabIndex = 652
        Me.LinkLabelC796.TabStop = True
        Me.LinkLabelC796.Text = "設定"
        Me.LinkLabelC796.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC798
        '
        Me.ComboC798.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC798.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC798.FormattingEnabled = True
        Me.ComboC798.Location = New System.Drawing.Point(104, 11)
        Me.ComboC798.Name = "ComboC798"
        Me.ComboC798.Size = New System.Drawing.Size(100, 24)
        Me.ComboC798.TabIndex = 647
        '
        'lblC798
        '
        Me.lblC798.BackColor = System.Drawing.Color.Transparent
        Me.lblC798.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC798.ForeColor = System.Drawing.Color.Black
        Me.lblC798.Location = New System.Drawing.Point(2, 12)
        Me.lblC798.Name = "lblC798"
        Me.lblC798.Size = New System.Drawing.Size(96, 21)
        Me.lblC798.TabIndex = 648
        Me.lblC798.Text = "進貨單列印"
        Me.lblC798.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabelC798
        '
        Me.LinkLabelC798.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelC798.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC798.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelC798.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelC798.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelC798.Location = New System.Drawing.Point(208, 12)
        Me.LinkLabelC798.Name = "LinkLabelC798"
        Me.LinkLabelC798.Size = New System.Drawing.Size(42, 21)
        Me.LinkLabelC798.TabIndex = 649
        Me.LinkLabelC798.TabStop = True
        Me.LinkLabelC798.Text = "設定"
        Me.LinkLabelC798.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage16
        '
        Me.TabPage16.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage16.Controls.Add(Me.ComboC959)
        Me.TabPage16.Controls.Add(Me.LabC959)
        Me.TabPage16.Controls.Add(Me.ComboC943)
        Me.TabPage16.Controls.Add(Me.Label117)
        Me.TabPage16.Controls.Add(Me.ComboC889)
        Me.TabPage16.Controls.Add(Me.LabC889)
        Me.TabPage16.Controls.Add(Me.ComboC888)
        Me.TabPage16.Controls.Add(Me.Label115)
        Me.TabPage16.Controls.Add(Me.Label112)
        Me.TabPage16.Location = New System.Drawing.Point(4, 25)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage16.Size = New System.Drawing.Size(700, 386)
        Me.TabPage16.TabIndex = 4
        Me.TabPage16.Text = "操作習慣"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'ComboC959
        '
        Me.ComboC959.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC959.FormattingEnabled = True
        Me.ComboC959.Location = New System.Drawing.Point(251, 146)
        Me.ComboC959.Name = "ComboC959"
        Me.ComboC959.Size = New System.Drawing.Size(177, 24)
        Me.ComboC959.TabIndex = 661
        '
        'LabC959
        '
        Me.LabC959.BackColor = System.Drawing.Color.Transparent
        Me.LabC959.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC959.ForeColor = System.Drawing.Color.Black
        Me.LabC959.Location = New System.Drawing.Point(54, 146)
        Me.LabC959.Name = "LabC959"
        Me.LabC959.Size = New System.Drawing.Size(192, 21)
        Me.LabC959.TabIndex = 660
        Me.LabC959.Text = "進貨廠商發票重複檢查"
        Me.LabC959.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC943
        '
        Me.ComboC943.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC943.FormattingEnabled = True
        Me.ComboC943.Location = New System.Drawing.Point(251, 105)
        Me.ComboC943.Name = "ComboC943"
        Me.ComboC943.Size = New System.Drawing.Size(177, 24)
        Me.ComboC943.TabIndex = 659
        '
        'Label117
        '
        Me.Label117.BackColor = System.Drawing.Color.Transparent
        Me.Label117.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.Color.Black
        Me.Label117.Location = New System.Drawing.Point(122, 105)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(124, 21)
        Me.Label117.TabIndex = 658
        Me.Label117.Text = "打單時明細排序"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC889
        '
        Me.ComboC889.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC889.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC889.FormattingEnabled = True
        Me.ComboC889.Location = New System.Drawing.Point(251, 65)
        Me.ComboC889.Name = "ComboC889"
        Me.ComboC889.Size = New System.Drawing.Size(177, 24)
        Me.ComboC889.TabIndex = 656
        '
        'LabC889
        '
        Me.LabC889.BackColor = System.Drawing.Color.Transparent
        Me.LabC889.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC889.ForeColor = System.Drawing.Color.Black
        Me.LabC889.Location = New System.Drawing.Point(15, 66)
        Me.LabC889.Name = "LabC889"
        Me.LabC889.Size = New System.Drawing.Size(228, 21)
        Me.LabC889.TabIndex = 657
        Me.LabC889.Text = "採購未到提醒"
        Me.LabC889.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC888
        '
        Me.ComboC888.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC888.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC888.FormattingEnabled = True
        Me.ComboC888.Location = New System.Drawing.Point(251, 27)
        Me.ComboC888.Name = "ComboC888"
        Me.ComboC888.Size = New System.Drawing.Size(177, 24)
        Me.ComboC888.TabIndex = 653
        '
        'Label115
        '
        Me.Label115.BackColor = System.Drawing.Color.Transparent
        Me.Label115.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.Black
        Me.Label115.Location = New System.Drawing.Point(434, 28)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(47, 21)
        Me.Label115.TabIndex = 655
        Me.Label115.Text = "單據"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label112
        '
        Me.Label112.BackColor = System.Drawing.Color.Transparent
        Me.Label112.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.ForeColor = System.Drawing.Color.Black
        Me.Label112.Location = New System.Drawing.Point(15, 28)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(228, 21)
        Me.Label112.TabIndex = 654
        Me.Label112.Text = "進貨庫存單據，開啟時預帶"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage21
        '
        Me.TabPage21.BackColor = System.Drawing.Color.Transparent
        Me.TabPage21.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TabPage21.Controls.Add(Me.TabControl6)
        Me.TabPage21.Location = New System.Drawing.Point(4, 25)
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.Size = New System.Drawing.Size(720, 545)
        Me.TabPage21.TabIndex = 3
        Me.TabPage21.Text = "庫存"
        '
        'TabControl6
        '
        Me.TabControl6.Controls.Add(Me.TabPage10)
        Me.TabControl6.Controls.Add(Me.TabPage11)
        Me.TabControl6.HotTrack = True
        Me.TabControl6.Location = New System.Drawing.Point(6, 10)
        Me.TabControl6.Name = "TabControl6"
        Me.TabControl6.SelectedIndex = 0
        Me.TabControl6.Size = New System.Drawing.Size(708, 466)
        Me.TabControl6.TabIndex = 633
        '
        'TabPage10
        '
        Me.TabPage10.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage10.Controls.Add(Me.Panel4_0)
        Me.TabPage10.Location = New System.Drawing.Point(4, 25)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(700, 437)
        Me.TabPage10.TabIndex = 0
        Me.TabPage10.Text = "功能使用"
        '
        'TabPage11
        '
        Me.TabPage11.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage11.Controls.Add(Me.Panel1)
        Me.TabPage11.Location = New System.Drawing.Point(4, 25)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(700, 437)
        Me.TabPage11.TabIndex = 1
        Me.TabPage11.Text = "操作習慣"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.ComboC9001)
        Me.Panel1.Controls.Add(Me.Label109)
        Me.Panel1.Location = New System.Drawing.Point(2, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(695, 430)
        Me.Panel1.TabIndex = 0
        '
        'TabPageHD
        '
        Me.TabPageHD.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPageHD.Controls.Add(Me.TabControl4)
        Me.TabPageHD.Location = New System.Drawing.Point(4, 25)
        Me.TabPageHD.Name = "TabPageHD"
        Me.TabPageHD.Size = New System.Drawing.Size(720, 545)
        Me.TabPageHD.TabIndex = 4
        Me.TabPageHD.Text = "列印、硬體設備"
        Me.TabPageHD.UseVisualStyleBackColor = True
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPagePRN)
        Me.TabControl4.Controls.Add(Me.TabPageHDD)
        Me.TabControl4.Location = New System.Drawing.Point(6, 7)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(708, 535)
        Me.TabControl4.TabIndex = 417
        '
        'TabPagePRN
        '
        Me.TabPagePRN.BackColor = System.Drawing.Color.Transparent
        Me.TabPagePRN.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPagePRN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPagePRN.Controls.Add(Me.PanelS41)
        Me.TabPagePRN.Controls.Add(Me.Panel5_1)
        Me.TabPagePRN.Location = New System.Drawing.Point(4, 25)
        Me.TabPagePRN.Name = "TabPagePRN"
        Me.TabPagePRN.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePRN.Size = New System.Drawing.Size(700, 506)
        Me.TabPagePRN.TabIndex = 0
        Me.TabPagePRN.Text = "銷售單據列印"
        '
        'TabPageHDD
        '
        Me.TabPageHDD.BackColor = System.Drawing.Color.Transparent
        Me.TabPageHDD.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPageHDD.Controls.Add(Me.Panel5_2)
        Me.TabPageHDD.Location = New System.Drawing.Point(4, 25)
        Me.TabPageHDD.Name = "TabPageHDD"
        Me.TabPageHDD.Size = New System.Drawing.Size(700, 506)
        Me.TabPageHDD.TabIndex = 2
        Me.TabPageHDD.Text = "硬體設備"
        '
        'Panel5_2
        '
        Me.Panel5_2.BackColor = System.Drawing.Color.Transparent
        Me.Panel5_2.Controls.Add(Me.LinkLabel27)
        Me.Panel5_2.Controls.Add(Me.ComboC392)
        Me.Panel5_2.Controls.Add(Me.LabelC392)
        Me.Panel5_2.Controls.Add(Me.LinkLabel26)
        Me.Panel5_2.Controls.Add(Me.ComboC263)
        Me.Panel5_2.Controls.Add(Me.Label105)
        Me.Panel5_2.Controls.Add(Me.LinkLabel15)
        Me.Panel5_2.Controls.Add(Me.ComboC260)
        Me.Panel5_2.Controls.Add(Me.Label100)
        Me.Panel5_2.Controls.Add(Me.LL06)
        Me.Panel5_2.Controls.Add(Me.ComboC237)
        Me.Panel5_2.Controls.Add(Me.lblC237)
        Me.Panel5_2.Controls.Add(Me.LinkLabelC83)
        Me.Panel5_2.Controls.Add(Me.panC231)
        Me.Panel5_2.Controls.Add(Me.Label82)
        Me.Panel5_2.Controls.Add(Me.ComboC231)
        Me.Panel5_2.Controls.Add(Me.BtnC74)
        Me.Panel5_2.Controls.Add(Me.LinkLabelINV)
        Me.Panel5_2.Controls.Add(Me.ComboC157)
        Me.Panel5_2.Controls.Add(Me.BtnC83)
        Me.Panel5_2.Controls.Add(Me.lblC157)
        Me.Panel5_2.Controls.Add(Me.ComboC83)
        Me.Panel5_2.Controls.Add(Me.lblC83)
        Me.Panel5_2.Location = New System.Drawing.Point(7, 3)
        Me.Panel5_2.Name = "Panel5_2"
        Me.Panel5_2.Size = New System.Drawing.Size(687, 475)
        Me.Panel5_2.TabIndex = 72
        '
        'LinkLabel27
        '
        Me.LinkLabel27.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel27.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel27.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel27.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel27.Location = New System.Drawing.Point(244, 448)
        Me.LinkLabel27.Name = "LinkLabel27"
        Me.LinkLabel27.Size = New System.Drawing.Size(434, 18)
        Me.LinkLabel27.TabIndex = 675
        Me.LinkLabel27.TabStop = True
        Me.LinkLabel27.Text = "硬體設備若有任何支援型號、相容性或其他問題，請點擊我"
        Me.LinkLabel27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC392
        '
        Me.ComboC392.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC392.FormattingEnabled = True
        Me.ComboC392.Location = New System.Drawing.Point(438, 83)
        Me.ComboC392.Name = "ComboC392"
        Me.ComboC392.Size = New System.Drawing.Size(179, 24)
        Me.ComboC392.TabIndex = 673
        '
        'LabelC392
        '
        Me.LabelC392.BackColor = System.Drawing.Color.Transparent
        Me.LabelC392.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC392.ForeColor = System.Drawing.Color.Black
        Me.LabelC392.Location = New System.Drawing.Point(313, 86)
        Me.LabelC392.Name = "LabelC392"
        Me.LabelC392.Size = New System.Drawing.Size(119, 21)
        Me.LabelC392.TabIndex = 674
        Me.LabelC392.Text = "錢箱>出單機"
        Me.LabelC392.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel26
        '
        Me.LinkLabel26.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel26.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel26.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel26.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel26.Location = New System.Drawing.Point(565, 135)
        Me.LinkLabel26.Name = "LinkLabel26"
        Me.LinkLabel26.Size = New System.Drawing.Size(110, 21)
        Me.LinkLabel26.TabIndex = 672
        Me.LinkLabel26.TabStop = True
        Me.LinkLabel26.Text = "多元支付設定"
        Me.LinkLabel26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC263
        '
        Me.ComboC263.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC263.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC263.FormattingEnabled = True
        Me.ComboC263.Location = New System.Drawing.Point(105, 92)
        Me.ComboC263.Name = "ComboC263"
        Me.ComboC263.Size = New System.Drawing.Size(101, 24)
        Me.ComboC263.TabIndex = 647
        '
        'Label105
        '
        Me.Label105.BackColor = System.Drawing.Color.Transparent
        Me.Label105.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.Black
        Me.Label105.Location = New System.Drawing.Point(-1, 96)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(104, 18)
        Me.Label105.TabIndex = 646
        Me.Label105.Text = "信用卡機"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel15
        '
        Me.LinkLabel15.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel15.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel15.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel15.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel15.Location = New System.Drawing.Point(212, 96)
        Me.LinkLabel15.Name = "LinkLabel15"
        Me.LinkLabel15.Size = New System.Drawing.Size(44, 20)
        Me.LinkLabel15.TabIndex = 645
        Me.LinkLabel15.TabStop = True
        Me.LinkLabel15.Text = "設定"
        '
        'ComboC260
        '
        Me.ComboC260.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC260.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC260.FormattingEnabled = True
        Me.ComboC260.Location = New System.Drawing.Point(578, 12)
        Me.ComboC260.Name = "ComboC260"
        Me.ComboC260.Size = New System.Drawing.Size(87, 24)
        Me.ComboC260.TabIndex = 644
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.Transparent
        Me.Label100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.Black
        Me.Label100.Location = New System.Drawing.Point(512, 14)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(61, 18)
        Me.Label100.TabIndex = 643
        Me.Label100.Text = "磅秤"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LL06
        '
        Me.LL06.BackColor = System.Drawing.Color.Transparent
        Me.LL06.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LL06.ForeColor = System.Drawing.Color.Red
        Me.LL06.Location = New System.Drawing.Point(290, 12)
        Me.LL06.Name = "LL06"
        Me.LL06.Size = New System.Drawing.Size(77, 24)
        Me.LL06.TabIndex = 640
        Me.LL06.Text = "<< 按此"
        Me.LL06.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LL06.Visible = False
        '
        'ComboC237
        '
        Me.ComboC237.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC237.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC237.FormattingEnabled = True
        Me.ComboC237.Location = New System.Drawing.Point(105, 12)
        Me.ComboC237.Name = "ComboC237"
        Me.ComboC237.Size = New System.Drawing.Size(101, 24)
        Me.ComboC237.TabIndex = 642
        '
        'lblC237
        '
        Me.lblC237.BackColor = System.Drawing.Color.Transparent
        Me.lblC237.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC237.ForeColor = System.Drawing.Color.Black
        Me.lblC237.Location = New System.Drawing.Point(-2, 15)
        Me.lblC237.Name = "lblC237"
        Me.lblC237.Size = New System.Drawing.Size(104, 18)
        Me.lblC237.TabIndex = 641
        Me.lblC237.Text = "使用發票"
        Me.lblC237.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabelC83
        '
        Me.LinkLabelC83.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelC83.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC83.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelC83.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelC83.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabelC83.Location = New System.Drawing.Point(595, 111)
        Me.LinkLabelC83.Name = "LinkLabelC83"
        Me.LinkLabelC83.Size = New System.Drawing.Size(77, 18)
        Me.LinkLabelC83.TabIndex = 639
        Me.LinkLabelC83.TabStop = True
        Me.LinkLabelC83.Text = "錢箱教學"
        Me.LinkLabelC83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panC231
        '
        Me.panC231.Controls.Add(Me.LinkLabel7)
        Me.panC231.Controls.Add(Me.ComboC232)
        Me.panC231.Controls.Add(Me.txtC229)
        Me.panC231.Controls.Add(Me.txtC230)
        Me.panC231.Controls.Add(Me.txtC176)
        Me.panC231.Controls.Add(Me.Label77)
        Me.panC231.Controls.Add(Me.Label78)
        Me.panC231.Controls.Add(Me.Label79)
        Me.panC231.Controls.Add(Me.Label80)
        Me.panC231.Controls.Add(Me.ComboC227)
        Me.panC231.Controls.Add(Me.btnC227)
        Me.panC231.Controls.Add(Me.Label81)
        Me.panC231.Controls.Add(Me.lblC227)
        Me.panC231.Location = New System.Drawing.Point(8, 162)
        Me.panC231.Name = "panC231"
        Me.panC231.Size = New System.Drawing.Size(667, 117)
        Me.panC231.TabIndex = 631
        '
        'LinkLabel7
        '
        Me.LinkLabel7.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel7.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel7.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel7.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel7.Location = New System.Drawing.Point(340, 6)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(80, 18)
        Me.LinkLabel7.TabIndex = 637
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "設定教學"
        '
        'ComboC232
        '
        Me.ComboC232.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC232.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC232.FormattingEnabled = True
        Me.ComboC232.Location = New System.Drawing.Point(570, 59)
        Me.ComboC232.Name = "ComboC232"
        Me.ComboC232.Size = New System.Drawing.Size(87, 24)
        Me.ComboC232.TabIndex = 636
        '
        'txtC229
        '
        Me.txtC229.Location = New System.Drawing.Point(277, 31)
        Me.txtC229.Name = "txtC229"
        Me.txtC229.Size = New System.Drawing.Size(287, 22)
        Me.txtC229.TabIndex = 635
        '
        'txtC230
        '
        Me.txtC230.Location = New System.Drawing.Point(276, 59)
        Me.txtC230.Name = "txtC230"
        Me.txtC230.Size = New System.Drawing.Size(288, 22)
        Me.txtC230.TabIndex = 634
        '
        'txtC176
        '
        Me.txtC176.Location = New System.Drawing.Point(277, 87)
        Me.txtC176.Name = "txtC176"
        Me.txtC176.Size = New System.Drawing.Size(32, 22)
        Me.txtC176.TabIndex = 633
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Black
        Me.Label77.Location = New System.Drawing.Point(315, 89)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(138, 18)
        Me.Label77.TabIndex = 632
        Me.Label77.Text = "秒後出現"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label78
        '
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.Black
        Me.Label78.Location = New System.Drawing.Point(133, 89)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(138, 18)
        Me.Label78.TabIndex = 631
        Me.Label78.Text = "文字於待機後"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Black
        Me.Label79.Location = New System.Drawing.Point(132, 61)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(138, 18)
        Me.Label79.TabIndex = 630
        Me.Label79.Text = "第二行(15個字)"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.Transparent
        Me.Label80.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.Black
        Me.Label80.Location = New System.Drawing.Point(133, 37)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(138, 18)
        Me.Label80.TabIndex = 629
        Me.Label80.Text = "第一行(15個字)"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC227
        '
        Me.ComboC227.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC227.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC227.FormattingEnabled = True
        Me.ComboC227.Location = New System.Drawing.Point(96, 3)
        Me.ComboC227.Name = "ComboC227"
        Me.ComboC227.Size = New System.Drawing.Size(179, 24)
        Me.ComboC227.TabIndex = 626
        '
        'btnC227
        '
        Me.btnC227.Location = New System.Drawing.Point(276, 3)
        Me.btnC227.Name = "btnC227"
        Me.btnC227.Size = New System.Drawing.Size(56, 24)
        Me.btnC227.TabIndex = 627
        Me.btnC227.Text = "測試"
        Me.btnC227.UseVisualStyleBackColor = True
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Location = New System.Drawing.Point(3, 37)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(131, 18)
        Me.Label81.TabIndex = 628
        Me.Label81.Text = "待機時顯示文字"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC227
        '
        Me.lblC227.BackColor = System.Drawing.Color.Transparent
        Me.lblC227.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC227.ForeColor = System.Drawing.Color.Black
        Me.lblC227.Location = New System.Drawing.Point(-7, 6)
        Me.lblC227.Name = "lblC227"
        Me.lblC227.Size = New System.Drawing.Size(101, 18)
        Me.lblC227.TabIndex = 625
        Me.lblC227.Text = "顯示器接孔"
        Me.lblC227.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.Black
        Me.Label82.Location = New System.Drawing.Point(-1, 135)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(104, 18)
        Me.Label82.TabIndex = 629
        Me.Label82.Text = "顧客顯示器"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC231
        '
        Me.ComboC231.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC231.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC231.FormattingEnabled = True
        Me.ComboC231.Location = New System.Drawing.Point(104, 132)
        Me.ComboC231.Name = "ComboC231"
        Me.ComboC231.Size = New System.Drawing.Size(87, 24)
        Me.ComboC231.TabIndex = 630
        '
        'BtnC74
        '
        Me.BtnC74.Location = New System.Drawing.Point(297, 53)
        Me.BtnC74.Name = "BtnC74"
        Me.BtnC74.Size = New System.Drawing.Size(56, 24)
        Me.BtnC74.TabIndex = 628
        Me.BtnC74.Text = "測試"
        Me.BtnC74.UseVisualStyleBackColor = True
        '
        'ComboC157
        '
        Me.ComboC157.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC157.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC157.FormattingEnabled = True
        Me.ComboC157.Location = New System.Drawing.Point(105, 53)
        Me.ComboC157.Name = "ComboC157"
        Me.ComboC157.Size = New System.Drawing.Size(191, 24)
        Me.ComboC157.TabIndex = 624
        '
        'BtnC83
        '
        Me.BtnC83.Location = New System.Drawing.Point(618, 53)
        Me.BtnC83.Name = "BtnC83"
        Me.BtnC83.Size = New System.Drawing.Size(56, 24)
        Me.BtnC83.TabIndex = 627
        Me.BtnC83.Text = "測試"
        Me.BtnC83.UseVisualStyleBackColor = True
        '
        'lblC157
        '
        Me.lblC157.BackColor = System.Drawing.Color.Transparent
        Me.lblC157.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC157.ForeColor = System.Drawing.Color.Black
        Me.lblC157.Location = New System.Drawing.Point(-1, 56)
        Me.lblC157.Name = "lblC157"
        Me.lblC157.Size = New System.Drawing.Size(104, 18)
        Me.lblC157.TabIndex = 623
        Me.lblC157.Text = "使用錢箱"
        Me.lblC157.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC83
        '
        Me.ComboC83.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC83.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC83.FormattingEnabled = True
        Me.ComboC83.Location = New System.Drawing.Point(438, 53)
        Me.ComboC83.Name = "ComboC83"
        Me.ComboC83.Size = New System.Drawing.Size(179, 24)
        Me.ComboC83.TabIndex = 626
        '
        'lblC83
        '
        Me.lblC83.BackColor = System.Drawing.Color.Transparent
        Me.lblC83.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC83.ForeColor = System.Drawing.Color.Black
        Me.lblC83.Location = New System.Drawing.Point(351, 56)
        Me.lblC83.Name = "lblC83"
        Me.lblC83.Size = New System.Drawing.Size(86, 18)
        Me.lblC83.TabIndex = 625
        Me.lblC83.Text = "錢箱接孔"
        Me.lblC83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage9
        '
        Me.TabPage9.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage9.Controls.Add(Me.LinkLabel24)
        Me.TabPage9.Controls.Add(Me.Label113)
        Me.TabPage9.Controls.Add(Me.LinkLabel23)
        Me.TabPage9.Controls.Add(Me.LinkLabel22)
        Me.TabPage9.Controls.Add(Me.LinkLabel21)
        Me.TabPage9.Controls.Add(Me.LinkLabel18)
        Me.TabPage9.Location = New System.Drawing.Point(4, 25)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(720, 545)
        Me.TabPage9.TabIndex = 5
        Me.TabPage9.Text = "企業用戶專區"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'LinkLabel24
        '
        Me.LinkLabel24.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel24.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel24.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel24.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel24.Location = New System.Drawing.Point(18, 15)
        Me.LinkLabel24.Name = "LinkLabel24"
        Me.LinkLabel24.Size = New System.Drawing.Size(171, 21)
        Me.LinkLabel24.TabIndex = 657
        Me.LinkLabel24.TabStop = True
        Me.LinkLabel24.Text = "連繫我們"
        Me.LinkLabel24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.Transparent
        Me.Label113.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.Black
        Me.Label113.Location = New System.Drawing.Point(248, 23)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(457, 423)
        Me.Label113.TabIndex = 633
        Me.Label113.Visible = False
        '
        'LinkLabel23
        '
        Me.LinkLabel23.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel23.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel23.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel23.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel23.Location = New System.Drawing.Point(18, 130)
        Me.LinkLabel23.Name = "LinkLabel23"
        Me.LinkLabel23.Size = New System.Drawing.Size(171, 21)
        Me.LinkLabel23.TabIndex = 656
        Me.LinkLabel23.TabStop = True
        Me.LinkLabel23.Text = "連線電腦登出登入"
        Me.LinkLabel23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel23.Visible = False
        '
        'LinkLabel22
        '
        Me.LinkLabel22.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel22.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel22.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel22.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel22.Location = New System.Drawing.Point(18, 168)
        Me.LinkLabel22.Name = "LinkLabel22"
        Me.LinkLabel22.Size = New System.Drawing.Size(171, 21)
        Me.LinkLabel22.TabIndex = 655
        Me.LinkLabel22.TabStop = True
        Me.LinkLabel22.Text = "企業連線電腦數調整"
        Me.LinkLabel22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel22.Visible = False
        '
        'TxtC803
        '
        Me.TxtC803.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC803.Location = New System.Drawing.Point(283, 651)
        Me.TxtC803.Name = "TxtC803"
        Me.TxtC803.Size = New System.Drawing.Size(55, 22)
        Me.TxtC803.TabIndex = 624
        Me.TxtC803.Text = "0"
        Me.TxtC803.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtC803.Visible = False
        '
        'Lab803
        '
        Me.Lab803.BackColor = System.Drawing.Color.Transparent
        Me.Lab803.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab803.ForeColor = System.Drawing.Color.Black
        Me.Lab803.Location = New System.Drawing.Point(344, 652)
        Me.Lab803.Name = "Lab803"
        Me.Lab803.Size = New System.Drawing.Size(91, 21)
        Me.Lab803.TabIndex = 625
        Me.Lab803.Text = "天前提醒。"
        Me.Lab803.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lab803.Visible = False
        '
        'ComboC210
        '
        Me.ComboC210.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC210.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC210.FormattingEnabled = True
        Me.ComboC210.Location = New System.Drawing.Point(945, 119)
        Me.ComboC210.Name = "ComboC210"
        Me.ComboC210.Size = New System.Drawing.Size(136, 24)
        Me.ComboC210.TabIndex = 627
        '
        'LabelC210
        '
        Me.LabelC210.BackColor = System.Drawing.Color.Transparent
        Me.LabelC210.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC210.ForeColor = System.Drawing.Color.Black
        Me.LabelC210.Location = New System.Drawing.Point(769, 119)
        Me.LabelC210.Name = "LabelC210"
        Me.LabelC210.Size = New System.Drawing.Size(168, 20)
        Me.LabelC210.TabIndex = 626
        Me.LabelC210.Text = "確定進貨時通知廠商"
        Me.LabelC210.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelSET
        '
        Me.LabelSET.AutoSize = True
        Me.LabelSET.BackColor = System.Drawing.Color.Transparent
        Me.LabelSET.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSET.ForeColor = System.Drawing.Color.Black
        Me.LabelSET.Location = New System.Drawing.Point(11, 682)
        Me.LabelSET.Name = "LabelSET"
        Me.LabelSET.Size = New System.Drawing.Size(15, 16)
        Me.LabelSET.TabIndex = 624
        Me.LabelSET.Text = "_"
        Me.LabelSET.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "列印帳單"
        '
        'Timermsg
        '
        Me.Timermsg.Interval = 500
        '
        'LinkLabel9
        '
        Me.LinkLabel9.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel9.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel9.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel9.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel9.Location = New System.Drawing.Point(243, 628)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(67, 21)
        Me.LinkLabel9.TabIndex = 628
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "下載TV"
        Me.LinkLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel9.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'LinkLabel12
        '
        Me.LinkLabel12.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel12.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel12.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel12.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel12.Location = New System.Drawing.Point(21, 628)
        Me.LinkLabel12.Name = "LinkLabel12"
        Me.LinkLabel12.Size = New System.Drawing.Size(60, 21)
        Me.LinkLabel12.TabIndex = 629
        Me.LinkLabel12.TabStop = True
        Me.LinkLabel12.Text = "呼叫AD"
        Me.LinkLabel12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelINV_STEP
        '
        Me.LinkLabelINV_STEP.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelINV_STEP.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelINV_STEP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelINV_STEP.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelINV_STEP.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabelINV_STEP.Location = New System.Drawing.Point(15, 668)
        Me.LinkLabelINV_STEP.Name = "LinkLabelINV_STEP"
        Me.LinkLabelINV_STEP.Size = New System.Drawing.Size(593, 21)
        Me.LinkLabelINV_STEP.TabIndex = 630
        Me.LinkLabelINV_STEP.TabStop = True
        Me.LinkLabelINV_STEP.Text = "電子發票說明"
        Me.LinkLabelINV_STEP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel14
        '
        Me.LinkLabel14.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel14.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel14.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel14.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel14.Location = New System.Drawing.Point(83, 628)
        Me.LinkLabel14.Name = "LinkLabel14"
        Me.LinkLabel14.Size = New System.Drawing.Size(91, 21)
        Me.LinkLabel14.TabIndex = 631
        Me.LinkLabel14.TabStop = True
        Me.LinkLabel14.Text = "資源監視器"
        Me.LinkLabel14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.Color.Transparent
        Me.Label107.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.DarkRed
        Me.Label107.Location = New System.Drawing.Point(342, 15)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(286, 24)
        Me.Label107.TabIndex = 632
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC919
        '
        Me.ComboC919.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC919.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC919.FormattingEnabled = True
        Me.ComboC919.Location = New System.Drawing.Point(331, 75)
        Me.ComboC919.Name = "ComboC919"
        Me.ComboC919.Size = New System.Drawing.Size(77, 24)
        Me.ComboC919.TabIndex = 674
        '
        'LabC919
        '
        Me.LabC919.BackColor = System.Drawing.Color.Transparent
        Me.LabC919.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC919.ForeColor = System.Drawing.Color.Black
        Me.LabC919.Location = New System.Drawing.Point(221, 77)
        Me.LabC919.Name = "LabC919"
        Me.LabC919.Size = New System.Drawing.Size(109, 21)
        Me.LabC919.TabIndex = 675
        Me.LabC919.Text = "進貨外加稅額"
        Me.LabC919.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(755, 692)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label107)
        Me.Controls.Add(Me.LinkLabel14)
        Me.Controls.Add(Me.LinkLabelINV_STEP)
        Me.Controls.Add(Me.LinkLabel12)
        Me.Controls.Add(Me.LinkLabel9)
        Me.Controls.Add(Me.TxtC803)
        Me.Controls.Add(Me.ComboC210)
        Me.Controls.Add(Me.Lab803)
        Me.Controls.Add(Me.ComboC12)
        Me.Controls.Add(Me.txtC717)
        Me.Controls.Add(Me.LabelSET)
        Me.Controls.Add(Me.ComboC143)
        Me.Controls.Add(Me.ComboC710)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.LabelC210)
        Me.Controls.Add(Me.ckC709)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.ComboWarehouse)
        Me.Controls.Add(Me.LabWarehouse2)
        Me.Controls.Add(Me.ComboC46)
        Me.Controls.Add(Me.LabWarehouse)
        Me.Controls.Add(Me.Label710)
        Me.Controls.Add(Me.PanPos)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.LinkLabel5)
        Me.Controls.Add(Me.ComboC105)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.txtC100)
        Me.Controls.Add(Me.ComboC60)
        Me.Controls.Add(Me.ComboC41)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.ComboC117)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.ComboC29)
        Me.Controls.Add(Me.txtC54)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.txtC67)
        Me.Controls.Add(Me.txtC62)
        Me.Controls.Add(Me.txtC23)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.LabelLAST)
        Me.Controls.Add(Me.CheckBoxC07)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ComboC10)
        Me.Controls.Add(Me.TabControl5)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "FrmOption"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5_1.ResumeLayout(False)
        Me.Panel5_1.PerformLayout()
        Me.PanelS41.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.panC162.ResumeLayout(False)
        Me.panC162.PerformLayout()
        Me.Panel4_0.ResumeLayout(False)
        Me.Panel8402.ResumeLayout(False)
        Me.Panel4_1.ResumeLayout(False)
        Me.Panel4_1.PerformLayout()
        Me.PanPos.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage12.ResumeLayout(False)
        Me.Panel1_1.ResumeLayout(False)
        Me.Panel1_1.PerformLayout()
        Me.TabPage13.ResumeLayout(False)
        Me.Panel1_2.ResumeLayout(False)
        Me.TabPage14.ResumeLayout(False)
        Me.Panel1_3.ResumeLayout(False)
        Me.TabPage15.ResumeLayout(False)
        Me.Panel1_4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel1_5.ResumeLayout(False)
        Me.panEZ.ResumeLayout(False)
        Me.panEZ.PerformLayout()
        Me.TabControl5.ResumeLayout(False)
        Me.TabPage18.ResumeLayout(False)
        Me.TabPage19.ResumeLayout(False)
        Me.TabControl8.ResumeLayout(False)
        Me.TabPage30.ResumeLayout(False)
        Me.Panel2_1.ResumeLayout(False)
        Me.Panel2_1.PerformLayout()
        Me.TabPage31.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel2_2_1.ResumeLayout(False)
        Me.Panel2_2_1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel2_2_2.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TabPage32.ResumeLayout(False)
        Me.Panel2_3.ResumeLayout(False)
        Me.TabPage33.ResumeLayout(False)
        Me.Panel2_4.ResumeLayout(False)
        Me.Panel2_4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage20.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.Panel3_1.ResumeLayout(False)
        Me.Panel3_1.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.Panel3_3.ResumeLayout(False)
        Me.PanelC704.ResumeLayout(False)
        Me.PanelC704.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.Panel3_2.ResumeLayout(False)
        Me.TabPage16.ResumeLayout(False)
        Me.TabPage21.ResumeLayout(False)
        Me.TabControl6.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabPageHD.ResumeLayout(False)
        Me.TabControl4.ResumeLayout(False)
        Me.TabPagePRN.ResumeLayout(False)
        Me.TabPageHDD.ResumeLayout(False)
        Me.Panel5_2.ResumeLayout(False)
        Me.panC231.ResumeLayout(False)
        Me.panC231.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
