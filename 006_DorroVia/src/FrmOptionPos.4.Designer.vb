Partial Class FrmOptionPos
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows Form 设计器所必需的
    '可以使用 Windows Form 设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.ComboC151.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC151.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC151.FormattingEnabled = True
        Me.ComboC151.Location = New System.Drawing.Point(128, 9)
        Me.ComboC151.Name = "ComboC151"
        Me.ComboC151.Size = New System.Drawing.Size(87, 24)
        Me.ComboC151.TabIndex = 634
        '
        'LinkLabelC129
        '
        Me.LinkLabelC129.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelC129.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC129.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelC129.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelC129.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabelC129.Location = New System.Drawing.Point(221, 76)
        Me.LinkLabelC129.Name = "LinkLabelC129"
        Me.LinkLabelC129.Size = New System.Drawing.Size(80, 18)
        Me.LinkLabelC129.TabIndex = 632
        Me.LinkLabelC129.TabStop = True
        Me.LinkLabelC129.Text = "設定教學"
        '
        'lblC129
        '
        Me.lblC129.BackColor = System.Drawing.Color.Transparent
        Me.lblC129.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC129.ForeColor = System.Drawing.Color.Black
        Me.lblC129.Location = New System.Drawing.Point(6, 72)
        Me.lblC129.Name = "lblC129"
        Me.lblC129.Size = New System.Drawing.Size(115, 18)
        Me.lblC129.TabIndex = 627
        Me.lblC129.Text = "服務摘要/備註"
        Me.lblC129.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC129
        '
        Me.ComboC129.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC129.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC129.FormattingEnabled = True
        Me.ComboC129.Location = New System.Drawing.Point(128, 70)
        Me.ComboC129.Name = "ComboC129"
        Me.ComboC129.Size = New System.Drawing.Size(87, 24)
        Me.ComboC129.TabIndex = 626
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.Black
        Me.Label67.Location = New System.Drawing.Point(6, 12)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(115, 18)
        Me.Label67.TabIndex = 633
        Me.Label67.Text = "銷售圖片"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage3.Controls.Add(Me.PanelS33)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(691, 355)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "消費位置控管"
        '
        'PanelS33
        '
        Me.PanelS33.Controls.Add(Me.LabelC121_MSG)
        Me.PanelS33.Controls.Add(Me.Label44)
        Me.PanelS33.Controls.Add(Me.LinkC121)
        Me.PanelS33.Controls.Add(Me.ComboC121)
        Me.PanelS33.Controls.Add(Me.PanelBK)
        Me.PanelS33.Location = New System.Drawing.Point(3, 8)
        Me.PanelS33.Name = "PanelS33"
        Me.PanelS33.Size = New System.Drawing.Size(683, 268)
        Me.PanelS33.TabIndex = 0
        '
        'LabelC121_MSG
        '
        Me.LabelC121_MSG.BackColor = System.Drawing.Color.Transparent
        Me.LabelC121_MSG.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LabelC121_MSG.ForeColor = System.Drawing.Color.Red
        Me.LabelC121_MSG.Location = New System.Drawing.Point(297, 10)
        Me.LabelC121_MSG.Name = "LabelC121_MSG"
        Me.LabelC121_MSG.Size = New System.Drawing.Size(72, 24)
        Me.LabelC121_MSG.TabIndex = 642
        Me.LabelC121_MSG.Text = "<< 按此"
        Me.LabelC121_MSG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelC121_MSG.Visible = False
        '
        'PanelBK
        '
        Me.PanelBK.Controls.Add(Me.ComboC372)
        Me.PanelBK.Controls.Add(Me.Label40)
        Me.PanelBK.Controls.Add(Me.PanelCount)
        Me.PanelBK.Controls.Add(Me.ComboC251)
        Me.PanelBK.Controls.Add(Me.Label15)
        Me.PanelBK.Controls.Add(Me.ComboC142)
        Me.PanelBK.Controls.Add(Me.lblC142)
        Me.PanelBK.Controls.Add(Me.ComboC136)
        Me.PanelBK.Controls.Add(Me.Label11)
        Me.PanelBK.Controls.Add(Me.ComboC135)
        Me.PanelBK.Controls.Add(Me.Label8)
        Me.PanelBK.Controls.Add(Me.ComboC134)
        Me.PanelBK.Controls.Add(Me.Label7)
        Me.PanelBK.Controls.Add(Me.lblC93b)
        Me.PanelBK.Controls.Add(Me.txtC93)
        Me.PanelBK.Controls.Add(Me.lblC93a)
        Me.PanelBK.Controls.Add(Me.ComboC126)
        Me.PanelBK.Controls.Add(Me.lblC92b)
        Me.PanelBK.Controls.Add(Me.txtC92)
        Me.PanelBK.Controls.Add(Me.lblC92a)
        Me.PanelBK.Controls.Add(Me.ComboC125)
        Me.PanelBK.Controls.Add(Me.lblC125)
        Me.PanelBK.Controls.Add(Me.ComboC124)
        Me.PanelBK.Controls.Add(Me.Label2)
        Me.PanelBK.Controls.Add(Me.Label3)
        Me.PanelBK.Location = New System.Drawing.Point(3, 41)
        Me.PanelBK.Name = "PanelBK"
        Me.PanelBK.Size = New System.Drawing.Size(677, 224)
        Me.PanelBK.TabIndex = 616
        '
        'ComboC372
        '
        Me.ComboC372.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC372.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC372.FormattingEnabled = True
        Me.ComboC372.Location = New System.Drawing.Point(584, 8)
        Me.ComboC372.Name = "ComboC372"
        Me.ComboC372.Size = New System.Drawing.Size(87, 24)
        Me.ComboC372.TabIndex = 656
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(451, 11)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(122, 18)
        Me.Label40.TabIndex = 655
        Me.Label40.Text = "位置顯示字體"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelCount
        '
        Me.PanelCount.Controls.Add(Me.Label35)
        Me.PanelCount.Controls.Add(Me.ComboC291)
        Me.PanelCount.Controls.Add(Me.Label25)
        Me.PanelCount.Controls.Add(Me.txtC294)
        Me.PanelCount.Controls.Add(Me.txtC295)
        Me.PanelCount.Controls.Add(Me.Label26)
        Me.PanelCount.Controls.Add(Me.Label32)
        Me.PanelCount.Controls.Add(Me.txtC292)
        Me.PanelCount.Controls.Add(Me.Label31)
        Me.PanelCount.Controls.Add(Me.Label27)
        Me.PanelCount.Controls.Add(Me.ComboC293)
        Me.PanelCount.Controls.Add(Me.Label34)
        Me.PanelCount.Controls.Add(Me.Label29)
        Me.PanelCount.Location = New System.Drawing.Point(211, 136)
        Me.PanelCount.Name = "PanelCount"
        Me.PanelCount.Size = New System.Drawing.Size(449, 85)
        Me.PanelCount.TabIndex = 654
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(417, 41)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(32, 18)
        Me.Label35.TabIndex = 653
        Me.Label35.Text = "元"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC291
        '
        Me.ComboC291.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC291.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC291.FormattingEnabled = True
        Me.ComboC291.Location = New System.Drawing.Point(40, 9)
        Me.ComboC291.Name = "ComboC291"
        Me.ComboC291.Size = New System.Drawing.Size(65, 24)
        Me.ComboC291.TabIndex = 644
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(0, 11)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(35, 18)
        Me.Label25.TabIndex = 640
        Me.Label25.Text = "前"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC294
        '
        Me.txtC294.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC294.Location = New System.Drawing.Point(182, 39)
        Me.txtC294.Name = "txtC294"
        Me.txtC294.Size = New System.Drawing.Size(60, 22)
        Me.txtC294.TabIndex = 641
        Me.txtC294.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtC295
        '
        Me.txtC295.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC295.Location = New System.Drawing.Point(351, 39)
        Me.txtC295.Name = "txtC295"
        Me.txtC295.Size = New System.Drawing.Size(60, 22)
        Me.txtC295.TabIndex = 650
        Me.txtC295.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(111, 11)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(86, 18)
        Me.Label26.TabIndex = 642
        Me.Label26.Text = "分鐘,  一律"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(4, 41)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(63, 18)
        Me.Label32.TabIndex = 649
        Me.Label32.Text = "之後每"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC292
        '
        Me.txtC292.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC292.Location = New System.Drawing.Point(203, 9)
        Me.txtC292.Name = "txtC292"
        Me.txtC292.Size = New System.Drawing.Size(60, 22)
        Me.txtC292.TabIndex = 643
        Me.txtC292.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(138, 41)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(42, 18)
        Me.Label31.TabIndex = 648
        Me.Label31.Text = "分鐘"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(263, 11)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(36, 18)
        Me.Label27.TabIndex = 645
        Me.Label27.Text = "元"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC293
        '
        Me.ComboC293.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC293.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC293.FormattingEnabled = True
        Me.ComboC293.Location = New System.Drawing.Point(67, 39)
        Me.ComboC293.Name = "ComboC293"
        Me.ComboC293.Size = New System.Drawing.Size(65, 24)
        Me.ComboC293.TabIndex = 646
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(237, 41)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(115, 18)
        Me.Label34.TabIndex = 652
        Me.Label34.Text = "元，最高收取"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(358, 62)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(94, 18)
        Me.Label29.TabIndex = 654
        Me.Label29.Text = "(0為不設限)"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC251
        '
        Me.ComboC251.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC251.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC251.FormattingEnabled = True
        Me.ComboC251.Location = New System.Drawing.Point(118, 142)
        Me.ComboC251.Name = "ComboC251"
        Me.ComboC251.Size = New System.Drawing.Size(87, 24)
        Me.ComboC251.TabIndex = 639
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(4, 144)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(106, 18)
        Me.Label15.TabIndex = 638
        Me.Label15.Text = "計時收費"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC142
        '
        Me.ComboC142.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC142.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC142.FormattingEnabled = True
        Me.ComboC142.Location = New System.Drawing.Point(118, 103)
        Me.ComboC142.Name = "ComboC142"
        Me.ComboC142.Size = New System.Drawing.Size(87, 24)
        Me.ComboC142.TabIndex = 637
        '
        'lblC142
        '
        Me.lblC142.BackColor = System.Drawing.Color.Transparent
        Me.lblC142.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC142.ForeColor = System.Drawing.Color.Black
        Me.lblC142.Location = New System.Drawing.Point(4, 108)
        Me.lblC142.Name = "lblC142"
        Me.lblC142.Size = New System.Drawing.Size(106, 18)
        Me.lblC142.TabIndex = 636
        Me.lblC142.Text = "到時提醒註記"
        Me.lblC142.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC136
        '
        Me.ComboC136.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC136.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC136.FormattingEnabled = True
        Me.ComboC136.Location = New System.Drawing.Point(584, 37)
        Me.ComboC136.Name = "ComboC136"
        Me.ComboC136.Size = New System.Drawing.Size(87, 24)
        Me.ComboC136.TabIndex = 635
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(501, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(74, 18)
        Me.Label11.TabIndex = 634
        Me.Label11.Text = "位置顧客"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC135
        '
        Me.ComboC135.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC135.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC135.FormattingEnabled = True
        Me.ComboC135.Location = New System.Drawing.Point(364, 37)
        Me.ComboC135.Name = "ComboC135"
        Me.ComboC135.Size = New System.Drawing.Size(122, 24)
        Me.ComboC135.TabIndex = 631
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(236, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 18)
        Me.Label8.TabIndex = 630
        Me.Label8.Text = "位置服務員"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC134
        '
        Me.ComboC134.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC134.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC134.FormattingEnabled = True
        Me.ComboC134.Location = New System.Drawing.Point(118, 37)
        Me.ComboC134.Name = "ComboC134"
        Me.ComboC134.Size = New System.Drawing.Size(87, 24)
        Me.ComboC134.TabIndex = 629
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(10, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 18)
        Me.Label7.TabIndex = 628
        Me.Label7.Text = "位置總金額"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC93b
        '
        Me.lblC93b.BackColor = System.Drawing.Color.Transparent
        Me.lblC93b.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC93b.ForeColor = System.Drawing.Color.Black
        Me.lblC93b.Location = New System.Drawing.Point(417, 76)
        Me.lblC93b.Name = "lblC93b"
        Me.lblC93b.Size = New System.Drawing.Size(42, 18)
        Me.lblC93b.TabIndex = 627
        Me.lblC93b.Text = "分鐘"
        Me.lblC93b.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC93
        '
        Me.txtC93.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC93.Location = New System.Drawing.Point(364, 74)
        Me.txtC93.Name = "txtC93"
        Me.txtC93.Size = New System.Drawing.Size(43, 22)
        Me.txtC93.TabIndex = 625
        Me.txtC93.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblC93a
        '
        Me.lblC93a.BackColor = System.Drawing.Color.Transparent
        Me.lblC93a.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC93a.ForeColor = System.Drawing.Color.Black
        Me.lblC93a.Location = New System.Drawing.Point(281, 76)
        Me.lblC93a.Name = "lblC93a"
        Me.lblC93a.Size = New System.Drawing.Size(72, 18)
        Me.lblC93a.TabIndex = 626
        Me.lblC93a.Text = "預設限制"
        Me.lblC93a.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC126
        '
        Me.ComboC126.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC126.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC126.FormattingEnabled = True
        Me.ComboC126.Location = New System.Drawing.Point(364, 5)
        Me.ComboC126.Name = "ComboC126"
        Me.ComboC126.Size = New System.Drawing.Size(87, 24)
        Me.ComboC126.TabIndex = 624
        '
        'lblC92b
        '
        Me.lblC92b.BackColor = System.Drawing.Color.Transparent
        Me.lblC92b.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC92b.ForeColor = System.Drawing.Color.Black
        Me.lblC92b.Location = New System.Drawing.Point(572, 75)
        Me.lblC92b.Name = "lblC92b"
        Me.lblC92b.Size = New System.Drawing.Size(72, 18)
        Me.lblC92b.TabIndex = 622
        Me.lblC92b.Text = "分鐘通知"
        Me.lblC92b.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC92
        '
        Me.txtC92.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC92.Location = New System.Drawing.Point(523, 73)
        Me.txtC92.Name = "txtC92"
        Me.txtC92.Size = New System.Drawing.Size(43, 22)
        Me.txtC92.TabIndex = 620
        Me.txtC92.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblC92a
        '
        Me.lblC92a.BackColor = System.Drawing.Color.Transparent
        Me.lblC92a.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC92a.ForeColor = System.Drawing.Color.Black
        Me.lblC92a.Location = New System.Drawing.Point(455, 76)
        Me.lblC92a.Name = "lblC92a"
        Me.lblC92a.Size = New System.Drawing.Size(63, 18)
        Me.lblC92a.TabIndex = 621
        Me.lblC92a.Text = "到時前"
        Me.lblC92a.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC125
        '
        Me.ComboC125.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC125.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC125.FormattingEnabled = True
        Me.ComboC125.Location = New System.Drawing.Point(118, 70)
        Me.ComboC125.Name = "ComboC125"
        Me.ComboC125.Size = New System.Drawing.Size(87, 24)
        Me.ComboC125.TabIndex = 619
        '
        'lblC125
        '
        Me.lblC125.BackColor = System.Drawing.Color.Transparent
        Me.lblC125.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC125.ForeColor = System.Drawing.Color.Black
        Me.lblC125.Location = New System.Drawing.Point(26, 75)
        Me.lblC125.Name = "lblC125"
        Me.lblC125.Size = New System.Drawing.Size(84, 18)
        Me.lblC125.TabIndex = 618
        Me.lblC125.Text = "時間限制"
        Me.lblC125.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC124
        '
        Me.ComboC124.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC124.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC124.FormattingEnabled = True
        Me.ComboC124.Location = New System.Drawing.Point(118, 5)
        Me.ComboC124.Name = "ComboC124"
        Me.ComboC124.Size = New System.Drawing.Size(128, 24)
        Me.ComboC124.TabIndex = 617
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(26, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 18)
        Me.Label2.TabIndex = 616
        Me.Label2.Text = "結帳方式"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(279, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 18)
        Me.Label3.TabIndex = 623
        Me.Label3.Text = "結帳後"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.Transparent
        Me.TabPage6.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage6.Controls.Add(Me.Pane3_3)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(691, 355)
        Me.TabPage6.TabIndex = 4
        Me.TabPage6.Text = "折扣、預收"
        '
        'Pane3_3
        '
        Me.Pane3_3.Controls.Add(Me.ComboC843)
        Me.Pane3_3.Controls.Add(Me.LblC843)
        Me.Pane3_3.Controls.Add(Me.lblC712)
        Me.Pane3_3.Controls.Add(Me.ComboC712)
        Me.Pane3_3.Controls.Add(Me.lkC703)
        Me.Pane3_3.Controls.Add(Me.ComboC165)
        Me.Pane3_3.Controls.Add(Me.lblC165)
        Me.Pane3_3.Controls.Add(Me.lkC707)
        Me.Pane3_3.Controls.Add(Me.lblC707)
        Me.Pane3_3.Controls.Add(Me.ComboC707)
        Me.Pane3_3.Controls.Add(Me.LinkLabel3)
        Me.Pane3_3.Controls.Add(Me.ComboC22)
        Me.Pane3_3.Controls.Add(Me.LabelC140)
        Me.Pane3_3.Controls.Add(Me.ComboC140)
        Me.Pane3_3.Controls.Add(Me.Label17)
        Me.Pane3_3.Controls.Add(Me.LabelC141)
        Me.Pane3_3.Controls.Add(Me.Label703)
        Me.Pane3_3.Controls.Add(Me.ComboC141)
        Me.Pane3_3.Controls.Add(Me.ComboC703)
        Me.Pane3_3.Location = New System.Drawing.Point(12, 12)
        Me.Pane3_3.Name = "Pane3_3"
        Me.Pane3_3.Size = New System.Drawing.Size(661, 269)
        Me.Pane3_3.TabIndex = 1
        '
        'ComboC843
        '
        Me.ComboC843.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC843.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC843.FormattingEnabled = True
        Me.ComboC843.Location = New System.Drawing.Point(517, 173)
        Me.ComboC843.Name = "ComboC843"
        Me.ComboC843.Size = New System.Drawing.Size(128, 24)
        Me.ComboC843.TabIndex = 666
        '
        'LblC843
        '
        Me.LblC843.BackColor = System.Drawing.Color.Transparent
        Me.LblC843.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblC843.ForeColor = System.Drawing.Color.Black
        Me.LblC843.Location = New System.Drawing.Point(357, 175)
        Me.LblC843.Name = "LblC843"
        Me.LblC843.Size = New System.Drawing.Size(160, 21)
        Me.LblC843.TabIndex = 665
        Me.LblC843.Text = "回數券每月自動消費"
        Me.LblC843.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC712
        '
        Me.lblC712.BackColor = System.Drawing.Color.Transparent
        Me.lblC712.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC712.ForeColor = System.Drawing.Color.Black
        Me.lblC712.Location = New System.Drawing.Point(397, 144)
        Me.lblC712.Name = "lblC712"
        Me.lblC712.Size = New System.Drawing.Size(114, 21)
        Me.lblC712.TabIndex = 652
        Me.lblC712.Text = "回數券抵扣時"
        Me.lblC712.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC712
        '
        Me.ComboC712.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC712.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC712.FormattingEnabled = True
        Me.ComboC712.Location = New System.Drawing.Point(517, 143)
        Me.ComboC712.Name = "ComboC712"
        Me.ComboC712.Size = New System.Drawing.Size(128, 24)
        Me.ComboC712.TabIndex = 651
        '
        'lkC703
        '
        Me.lkC703.ActiveLinkColor = System.Drawing.Color.Red
        Me.lkC703.BackColor = System.Drawing.Color.Transparent
        Me.lkC703.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lkC703.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lkC703.LinkColor = System.Drawing.Color.Navy
        Me.lkC703.Location = New System.Drawing.Point(389, 14)
        Me.lkC703.Name = "lkC703"
        Me.lkC703.Size = New System.Drawing.Size(120, 21)
        Me.lkC703.TabIndex = 650
        Me.lkC703.TabStop = True
        Me.lkC703.Text = "組合商品設定"
        Me.lkC703.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC165
        '
        Me.ComboC165.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC165.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC165.FormattingEnabled = True
        Me.ComboC165.Location = New System.Drawing.Point(292, 113)
        Me.ComboC165.Name = "ComboC165"
        Me.ComboC165.Size = New System.Drawing.Size(161, 24)
        Me.ComboC165.TabIndex = 624
        '
        'lblC165
        '
        Me.lblC165.BackColor = System.Drawing.Color.Transparent
        Me.lblC165.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC165.ForeColor = System.Drawing.Color.Black
        Me.lblC165.Location = New System.Drawing.Point(194, 116)
        Me.lblC165.Name = "lblC165"
        Me.lblC165.Size = New System.Drawing.Size(90, 18)
        Me.lblC165.TabIndex = 623
        Me.lblC165.Text = "儲值發票"
        Me.lblC165.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lkC707
        '
        Me.lkC707.ActiveLinkColor = System.Drawing.Color.Red
        Me.lkC707.BackColor = System.Drawing.Color.Transparent
        Me.lkC707.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lkC707.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lkC707.LinkColor = System.Drawing.Color.Navy
        Me.lkC707.Location = New System.Drawing.Point(389, 85)
        Me.lkC707.Name = "lkC707"
        Me.lkC707.Size = New System.Drawing.Size(120, 21)
        Me.lkC707.TabIndex = 648
        Me.lkC707.TabStop = True
        Me.lkC707.Text = "回饋方案設定"
        Me.lkC707.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC707
        '
        Me.lblC707.BackColor = System.Drawing.Color.Transparent
        Me.lblC707.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC707.ForeColor = System.Drawing.Color.Black
        Me.lblC707.Location = New System.Drawing.Point(152, 85)
        Me.lblC707.Name = "lblC707"
        Me.lblC707.Size = New System.Drawing.Size(132, 21)
        Me.lblC707.TabIndex = 647
        Me.lblC707.Text = "儲值回饋"
        Me.lblC707.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC707
        '
        Me.ComboC707.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC707.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC707.FormattingEnabled = True
        Me.ComboC707.Location = New System.Drawing.Point(292, 82)
        Me.ComboC707.Name = "ComboC707"
        Me.ComboC707.Size = New System.Drawing.Size(87, 24)
        Me.ComboC707.TabIndex = 646
        '
        'LinkLabel3
        '
        Me.LinkLabel3.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel3.Location = New System.Drawing.Point(20, 14)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(85, 21)
        Me.LinkLabel3.TabIndex = 641
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "價格折扣"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC22
        '
        Me.ComboC22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC22.FormattingEnabled = True
        Me.ComboC22.Location = New System.Drawing.Point(100, 49)
        Me.ComboC22.Name = "ComboC22"
        Me.ComboC22.Size = New System.Drawing.Size(87, 24)
        Me.ComboC22.TabIndex = 402
        '
        'LabelC140
        '
        Me.LabelC140.BackColor = System.Drawing.Color.Transparent
        Me.LabelC140.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC140.ForeColor = System.Drawing.Color.Black
        Me.LabelC140.Location = New System.Drawing.Point(196, 49)
        Me.LabelC140.Name = "LabelC140"
        Me.LabelC140.Size = New System.Drawing.Size(88, 18)
        Me.LabelC140.TabIndex = 629
        Me.LabelC140.Text = "儲值功能"
        Me.LabelC140.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC140
        '
        Me.ComboC140.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC140.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC140.FormattingEnabled = True
        Me.ComboC140.Location = New System.Drawing.Point(292, 46)
        Me.ComboC140.Name = "ComboC140"
        Me.ComboC140.Size = New System.Drawing.Size(87, 24)
        Me.ComboC140.TabIndex = 628
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(13, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(81, 18)
        Me.Label17.TabIndex = 403
        Me.Label17.Text = "使用預收"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC141
        '
        Me.LabelC141.BackColor = System.Drawing.Color.Transparent
        Me.LabelC141.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC141.ForeColor = System.Drawing.Color.Black
        Me.LabelC141.Location = New System.Drawing.Point(211, 146)
        Me.LabelC141.Name = "LabelC141"
        Me.LabelC141.Size = New System.Drawing.Size(72, 18)
        Me.LabelC141.TabIndex = 631
        Me.LabelC141.Text = "回數券"
        Me.LabelC141.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label703
        '
        Me.Label703.BackColor = System.Drawing.Color.Transparent
        Me.Label703.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label703.ForeColor = System.Drawing.Color.Black
        Me.Label703.Location = New System.Drawing.Point(196, 12)
        Me.Label703.Name = "Label703"
        Me.Label703.Size = New System.Drawing.Size(88, 21)
        Me.Label703.TabIndex = 636
        Me.Label703.Text = "組合商品"
        Me.Label703.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC141
        '
        Me.ComboC141.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC141.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC141.FormattingEnabled = True
        Me.ComboC141.Location = New System.Drawing.Point(291, 143)
        Me.ComboC141.Name = "ComboC141"
        Me.ComboC141.Size = New System.Drawing.Size(87, 24)
        Me.ComboC141.TabIndex = 630
        '
        'ComboC703
        '
        Me.ComboC703.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC703.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC703.FormattingEnabled = True
        Me.ComboC703.Location = New System.Drawing.Point(291, 11)
        Me.ComboC703.Name = "ComboC703"
        Me.ComboC703.Size = New System.Drawing.Size(87, 24)
        Me.ComboC703.TabIndex = 635
        '
        'ComboC117
        '
        Me.ComboC117.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC117.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC117.FormattingEnabled = True
        Me.ComboC117.Location = New System.Drawing.Point(339, 525)
        Me.ComboC117.Name = "ComboC117"
        Me.ComboC117.Size = New System.Drawing.Size(150, 24)
        Me.ComboC117.TabIndex = 619
        Me.ComboC117.Visible = False
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(223, 527)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(109, 20)
        Me.Label57.TabIndex = 620
        Me.Label57.Text = "商品列印順序"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label57.Visible = False
        '
        'lblC94b
        '
        Me.lblC94b.BackColor = System.Drawing.Color.Transparent
        Me.lblC94b.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC94b.ForeColor = System.Drawing.Color.Black
        Me.lblC94b.Location = New System.Drawing.Point(1284, 228)
        Me.lblC94b.Name = "lblC94b"
        Me.lblC94b.Size = New System.Drawing.Size(25, 16)
        Me.lblC94b.TabIndex = 625
        Me.lblC94b.Text = "%"
        Me.lblC94b.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboWarehouse
        '
        Me.ComboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWarehouse.FormattingEnabled = True
        Me.ComboWarehouse.Location = New System.Drawing.Point(146, 17)
        Me.ComboWarehouse.Name = "ComboWarehouse"
        Me.ComboWarehouse.Size = New System.Drawing.Size(154, 24)
        Me.ComboWarehouse.TabIndex = 626
        '
        'LabWarehouse
        '
        Me.LabWarehouse.BackColor = System.Drawing.Color.Transparent
        Me.LabWarehouse.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWarehouse.ForeColor = System.Drawing.Color.Black
        Me.LabWarehouse.Location = New System.Drawing.Point(22, 16)
        Me.LabWarehouse.Name = "LabWarehouse"
        Me.LabWarehouse.Size = New System.Drawing.Size(109, 24)
        Me.LabWarehouse.TabIndex = 627
        Me.LabWarehouse.Text = "目前設定據點"
        Me.LabWarehouse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC143
        '
        Me.ComboC143.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC143.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC143.FormattingEnabled = True
        Me.ComboC143.Location = New System.Drawing.Point(357, 643)
        Me.ComboC143.Name = "ComboC143"
        Me.ComboC143.Size = New System.Drawing.Size(87, 24)
        Me.ComboC143.TabIndex = 623
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.Black
        Me.Label65.Location = New System.Drawing.Point(242, 648)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(109, 19)
        Me.Label65.TabIndex = 624
        Me.Label65.Text = "顧客傳真"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timermsg
        '
        Me.Timermsg.Interval = 500
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel5.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel5.Location = New System.Drawing.Point(656, 2)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(79, 16)
        Me.LinkLabel5.TabIndex = 628
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "設定導覽?"
        '
        'ComboC949
        '
        Me.ComboC949.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC949.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC949.FormattingEnabled = True
        Me.ComboC949.Location = New System.Drawing.Point(156, 190)
        Me.ComboC949.Name = "ComboC949"
        Me.ComboC949.Size = New System.Drawing.Size(165, 24)
        Me.ComboC949.TabIndex = 664
        '
        'Label126
        '
        Me.Label126.BackColor = System.Drawing.Color.Transparent
        Me.Label126.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.ForeColor = System.Drawing.Color.Black
        Me.Label126.Location = New System.Drawing.Point(13, 191)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(137, 21)
        Me.Label126.TabIndex = 665
        Me.Label126.Text = "多種支付已收款項"
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmOptionPos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(764, 567)
        Me.ControlBox = False
        Me.Controls.Add(Me.LinkLabel5)
        Me.Controls.Add(Me.ComboC143)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.ComboWarehouse)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.LabWarehouse)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblC94b)
        Me.Controls.Add(Me.ComboC60)
        Me.Controls.Add(Me.ComboC117)
        Me.Controls.Add(Me.Label57)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "FrmOptionPos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "POS設定"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage12.ResumeLayout(False)
        Me.Panel1_1.ResumeLayout(False)
        Me.Panel1_1.PerformLayout()
        Me.TabPage13.ResumeLayout(False)
        Me.Panel1_2.ResumeLayout(False)
        Me.TabPage14.ResumeLayout(False)
        Me.Panel1_3.ResumeLayout(False)
        Me.Panel1_3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.PanelS21.ResumeLayout(False)
        Me.PanelS21.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.PanelS22.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.PanelS23.ResumeLayout(False)
        Me.TabControl5.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.TabPage15.ResumeLayout(False)
        Me.TabPage15.PerformLayout()
        Me.TabPage16.ResumeLayout(False)
        Me.TabPage16.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.PanelS34.ResumeLayout(False)
        Me.panC231.ResumeLayout(False)
        Me.panC231.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel3_1.ResumeLayout(False)
        Me.Panel3_1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.PanelS33.ResumeLayout(False)
        Me.PanelBK.ResumeLayout(False)
        Me.PanelBK.PerformLayout()
        Me.PanelCount.ResumeLayout(False)
        Me.PanelCount.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.Pane3_3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
