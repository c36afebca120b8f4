Partial Class FrmOption
    Inherits System.Windows.Forms.Form

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Me.lblC317.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC317.ForeColor = System.Drawing.Color.Black
        Me.lblC317.Location = New System.Drawing.Point(8, 10)
        Me.lblC317.Name = "lblC317"
        Me.lblC317.Size = New System.Drawing.Size(32, 21)
        Me.lblC317.TabIndex = 673
        Me.lblC317.Text = "7-11"
        Me.lblC317.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC318
        '
        Me.lblC318.BackColor = System.Drawing.Color.Transparent
        Me.lblC318.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC318.ForeColor = System.Drawing.Color.Black
        Me.lblC318.Location = New System.Drawing.Point(142, 10)
        Me.lblC318.Name = "lblC318"
        Me.lblC318.Size = New System.Drawing.Size(43, 21)
        Me.lblC318.TabIndex = 675
        Me.lblC318.Text = "HiLife"
        Me.lblC318.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC319
        '
        Me.ComboC319.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC319.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC319.FormattingEnabled = True
        Me.ComboC319.Location = New System.Drawing.Point(330, 8)
        Me.ComboC319.Name = "ComboC319"
        Me.ComboC319.Size = New System.Drawing.Size(88, 24)
        Me.ComboC319.TabIndex = 676
        '
        'ComboC318
        '
        Me.ComboC318.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC318.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC318.FormattingEnabled = True
        Me.ComboC318.Location = New System.Drawing.Point(188, 7)
        Me.ComboC318.Name = "ComboC318"
        Me.ComboC318.Size = New System.Drawing.Size(88, 24)
        Me.ComboC318.TabIndex = 674
        '
        'ComboC317
        '
        Me.ComboC317.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC317.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC317.FormattingEnabled = True
        Me.ComboC317.Location = New System.Drawing.Point(43, 7)
        Me.ComboC317.Name = "ComboC317"
        Me.ComboC317.Size = New System.Drawing.Size(88, 24)
        Me.ComboC317.TabIndex = 672
        '
        'lblC319
        '
        Me.lblC319.BackColor = System.Drawing.Color.Transparent
        Me.lblC319.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC319.ForeColor = System.Drawing.Color.Black
        Me.lblC319.Location = New System.Drawing.Point(288, 9)
        Me.lblC319.Name = "lblC319"
        Me.lblC319.Size = New System.Drawing.Size(40, 21)
        Me.lblC319.TabIndex = 677
        Me.lblC319.Text = "全家"
        Me.lblC319.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(15, 180)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(136, 16)
        Me.Label119.TabIndex = 682
        Me.Label119.Text = "蝦皮物流交寄方式"
        '
        'ComboC878
        '
        Me.ComboC878.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC878.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC878.FormattingEnabled = True
        Me.ComboC878.Location = New System.Drawing.Point(89, 213)
        Me.ComboC878.Name = "ComboC878"
        Me.ComboC878.Size = New System.Drawing.Size(138, 24)
        Me.ComboC878.TabIndex = 665
        '
        'lblC878
        '
        Me.lblC878.BackColor = System.Drawing.Color.Transparent
        Me.lblC878.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC878.ForeColor = System.Drawing.Color.Black
        Me.lblC878.Location = New System.Drawing.Point(11, 215)
        Me.lblC878.Name = "lblC878"
        Me.lblC878.Size = New System.Drawing.Size(78, 21)
        Me.lblC878.TabIndex = 666
        Me.lblC878.Text = "使用momo"
        Me.lblC878.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC788
        '
        Me.ComboC788.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC788.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC788.FormattingEnabled = True
        Me.ComboC788.Location = New System.Drawing.Point(89, 15)
        Me.ComboC788.Name = "ComboC788"
        Me.ComboC788.Size = New System.Drawing.Size(138, 24)
        Me.ComboC788.TabIndex = 671
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.Black
        Me.Label68.Location = New System.Drawing.Point(12, 17)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(77, 21)
        Me.Label68.TabIndex = 670
        Me.Label68.Text = "官網串接"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC885
        '
        Me.ComboC885.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC885.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC885.FormattingEnabled = True
        Me.ComboC885.Location = New System.Drawing.Point(456, 80)
        Me.ComboC885.Name = "ComboC885"
        Me.ComboC885.Size = New System.Drawing.Size(212, 24)
        Me.ComboC885.TabIndex = 668
        '
        'Label114
        '
        Me.Label114.BackColor = System.Drawing.Color.Transparent
        Me.Label114.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.Black
        Me.Label114.Location = New System.Drawing.Point(319, 82)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(140, 21)
        Me.Label114.TabIndex = 669
        Me.Label114.Text = "蝦皮取得物流單號"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel20
        '
        Me.LinkLabel20.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel20.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel20.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel20.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel20.Location = New System.Drawing.Point(237, 85)
        Me.LinkLabel20.Name = "LinkLabel20"
        Me.LinkLabel20.Size = New System.Drawing.Size(77, 21)
        Me.LinkLabel20.TabIndex = 667
        Me.LinkLabel20.TabStop = True
        Me.LinkLabel20.Text = "授權設定"
        '
        'ComboC877
        '
        Me.ComboC877.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC877.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC877.FormattingEnabled = True
        Me.ComboC877.Location = New System.Drawing.Point(89, 78)
        Me.ComboC877.Name = "ComboC877"
        Me.ComboC877.Size = New System.Drawing.Size(138, 24)
        Me.ComboC877.TabIndex = 663
        '
        'lblC877
        '
        Me.lblC877.BackColor = System.Drawing.Color.Transparent
        Me.lblC877.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC877.ForeColor = System.Drawing.Color.Black
        Me.lblC877.Location = New System.Drawing.Point(3, 80)
        Me.lblC877.Name = "lblC877"
        Me.lblC877.Size = New System.Drawing.Size(88, 21)
        Me.lblC877.TabIndex = 664
        Me.lblC877.Text = "使用蝦皮"
        Me.lblC877.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC876
        '
        Me.ComboC876.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC876.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC876.FormattingEnabled = True
        Me.ComboC876.Location = New System.Drawing.Point(89, 46)
        Me.ComboC876.Name = "ComboC876"
        Me.ComboC876.Size = New System.Drawing.Size(138, 24)
        Me.ComboC876.TabIndex = 661
        '
        'lblC876
        '
        Me.lblC876.BackColor = System.Drawing.Color.Transparent
        Me.lblC876.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC876.ForeColor = System.Drawing.Color.Black
        Me.lblC876.Location = New System.Drawing.Point(3, 48)
        Me.lblC876.Name = "lblC876"
        Me.lblC876.Size = New System.Drawing.Size(88, 21)
        Me.lblC876.TabIndex = 662
        Me.lblC876.Text = "電商銷售"
        Me.lblC876.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage32
        '
        Me.TabPage32.BackColor = System.Drawing.Color.Transparent
        Me.TabPage32.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage32.Controls.Add(Me.Panel2_3)
        Me.TabPage32.Location = New System.Drawing.Point(4, 25)
        Me.TabPage32.Name = "TabPage32"
        Me.TabPage32.Size = New System.Drawing.Size(700, 492)
        Me.TabPage32.TabIndex = 2
        Me.TabPage32.Text = "資料編碼"
        '
        'Panel2_3
        '
        Me.Panel2_3.Controls.Add(Me.ComboC762)
        Me.Panel2_3.Controls.Add(Me.LabelC762)
        Me.Panel2_3.Controls.Add(Me.LinkLabel2)
        Me.Panel2_3.Controls.Add(Me.ComboC701)
        Me.Panel2_3.Controls.Add(Me.lblC701)
        Me.Panel2_3.Controls.Add(Me.ComboC700)
        Me.Panel2_3.Controls.Add(Me.lblC700)
        Me.Panel2_3.Location = New System.Drawing.Point(6, 11)
        Me.Panel2_3.Name = "Panel2_3"
        Me.Panel2_3.Size = New System.Drawing.Size(688, 316)
        Me.Panel2_3.TabIndex = 5
        '
        'ComboC762
        '
        Me.ComboC762.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC762.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC762.FormattingEnabled = True
        Me.ComboC762.Location = New System.Drawing.Point(529, 14)
        Me.ComboC762.Name = "ComboC762"
        Me.ComboC762.Size = New System.Drawing.Size(154, 24)
        Me.ComboC762.TabIndex = 616
        '
        'LabelC762
        '
        Me.LabelC762.BackColor = System.Drawing.Color.Transparent
        Me.LabelC762.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC762.ForeColor = System.Drawing.Color.Black
        Me.LabelC762.Location = New System.Drawing.Point(347, 16)
        Me.LabelC762.Name = "LabelC762"
        Me.LabelC762.Size = New System.Drawing.Size(176, 21)
        Me.LabelC762.TabIndex = 615
        Me.LabelC762.Text = "銷售總額、稅額小數點"
        Me.LabelC762.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel2
        '
        Me.LinkLabel2.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel2.Location = New System.Drawing.Point(303, 17)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(26, 21)
        Me.LinkLabel2.TabIndex = 614
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "?"
        '
        'TabPage33
        '
        Me.TabPage33.BackColor = System.Drawing.Color.Transparent
        Me.TabPage33.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage33.Controls.Add(Me.Panel2_4)
        Me.TabPage33.Location = New System.Drawing.Point(4, 25)
        Me.TabPage33.Name = "TabPage33"
        Me.TabPage33.Size = New System.Drawing.Size(700, 492)
        Me.TabPage33.TabIndex = 3
        Me.TabPage33.Text = "操作習慣"
        '
        'Panel2_4
        '
        Me.Panel2_4.Controls.Add(Me.ComboC949)
        Me.Panel2_4.Controls.Add(Me.Label126)
        Me.Panel2_4.Controls.Add(Me.LinkLabC951)
        Me.Panel2_4.Controls.Add(Me.ComboC951)
        Me.Panel2_4.Controls.Add(Me.LabC951)
        Me.Panel2_4.Controls.Add(Me.lblC910)
        Me.Panel2_4.Controls.Add(Me.LinkLabelC910)
        Me.Panel2_4.Controls.Add(Me.lbl2C910)
        Me.Panel2_4.Controls.Add(Me.txtC910)
        Me.Panel2_4.Controls.Add(Me.LabelC274)
        Me.Panel2_4.Controls.Add(Me.ComboC274)
        Me.Panel2_4.Controls.Add(Me.ComboC839)
        Me.Panel2_4.Controls.Add(Me.Label108)
        Me.Panel2_4.Controls.Add(Me.GroupBox2)
        Me.Panel2_4.Controls.Add(Me.lblC173c)
        Me.Panel2_4.Controls.Add(Me.ComboC238)
        Me.Panel2_4.Controls.Add(Me.ComboC236)
        Me.Panel2_4.Controls.Add(Me.Labelc236)
        Me.Panel2_4.Controls.Add(Me.lblC236)
        Me.Panel2_4.Controls.Add(Me.LabelC235_MSG)
        Me.Panel2_4.Controls.Add(Me.ComboC235)
        Me.Panel2_4.Controls.Add(Me.lblC235)
        Me.Panel2_4.Controls.Add(Me.lblC173b)
        Me.Panel2_4.Controls.Add(Me.txtC173)
        Me.Panel2_4.Controls.Add(Me.lblC173)
        Me.Panel2_4.Location = New System.Drawing.Point(6, 11)
        Me.Panel2_4.Name = "Panel2_4"
        Me.Panel2_4.Size = New System.Drawing.Size(688, 478)
        Me.Panel2_4.TabIndex = 6
        '
        'ComboC949
        '
        Me.ComboC949.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC949.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC949.FormattingEnabled = True
        Me.ComboC949.Location = New System.Drawing.Point(169, 345)
        Me.ComboC949.Name = "ComboC949"
        Me.ComboC949.Size = New System.Drawing.Size(165, 24)
        Me.ComboC949.TabIndex = 660
        '
        'Label126
        '
        Me.Label126.BackColor = System.Drawing.Color.Transparent
        Me.Label126.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.ForeColor = System.Drawing.Color.Black
        Me.Label126.Location = New System.Drawing.Point(26, 346)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(137, 21)
        Me.Label126.TabIndex = 661
        Me.Label126.Text = "多種支付已收款項"
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabC951
        '
        Me.LinkLabC951.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabC951.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC951.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabC951.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabC951.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabC951.Location = New System.Drawing.Point(284, 194)
        Me.LinkLabC951.Name = "LinkLabC951"
        Me.LinkLabC951.Size = New System.Drawing.Size(50, 21)
        Me.LinkLabC951.TabIndex = 659
        Me.LinkLabC951.TabStop = True
        Me.LinkLabC951.Text = "說明"
        '
        'ComboC951
        '
        Me.ComboC951.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC951.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC951.FormattingEnabled = True
        Me.ComboC951.Location = New System.Drawing.Point(169, 191)
        Me.ComboC951.Name = "ComboC951"
        Me.ComboC951.Size = New System.Drawing.Size(109, 24)
        Me.ComboC951.TabIndex = 657
        '
        'LabC951
        '
        Me.LabC951.BackColor = System.Drawing.Color.Transparent
        Me.LabC951.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC951.ForeColor = System.Drawing.Color.Black
        Me.LabC951.Location = New System.Drawing.Point(-3, 194)
        Me.LabC951.Name = "LabC951"
        Me.LabC951.Size = New System.Drawing.Size(166, 21)
        Me.LabC951.TabIndex = 656
        Me.LabC951.Text = "明細金額欄位"
        Me.LabC951.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC910
        '
        Me.lblC910.BackColor = System.Drawing.Color.Transparent
        Me.lblC910.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC910.ForeColor = System.Drawing.Color.Black
        Me.lblC910.Location = New System.Drawing.Point(156, 222)
        Me.lblC910.Name = "lblC910"
        Me.lblC910.Size = New System.Drawing.Size(43, 21)
        Me.lblC910.TabIndex = 652
        Me.lblC910.Text = "預帶"
        Me.lblC910.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabelC910
        '
        Me.LinkLabelC910.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelC910.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC910.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelC910.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelC910.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabelC910.Location = New System.Drawing.Point(11, 224)
        Me.LinkLabelC910.Name = "LinkLabelC910"
        Me.LinkLabelC910.Size = New System.Drawing.Size(152, 21)
        Me.LinkLabelC910.TabIndex = 655
        Me.LinkLabelC910.TabStop = True
        Me.LinkLabelC910.Text = "銷退單歷史銷售價格"
        '
        'lbl2C910
        '
        Me.lbl2C910.BackColor = System.Drawing.Color.Transparent
        Me.lbl2C910.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2C910.ForeColor = System.Drawing.Color.Black
        Me.lbl2C910.Location = New System.Drawing.Point(258, 222)
        Me.lbl2C910.Name = "lbl2C910"
        Me.lbl2C910.Size = New System.Drawing.Size(118, 21)
        Me.lbl2C910.TabIndex = 654
        Me.lbl2C910.Text = "年 (請輸入整數)"
        Me.lbl2C910.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC910
        '
        Me.txtC910.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC910.Location = New System.Drawing.Point(203, 221)
        Me.txtC910.Name = "txtC910"
        Me.txtC910.Size = New System.Drawing.Size(50, 22)
        Me.txtC910.TabIndex = 653
        Me.txtC910.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelC274
        '
        Me.LabelC274.BackColor = System.Drawing.Color.Transparent
        Me.LabelC274.ForeColor = System.Drawing.Color.Black
        Me.LabelC274.Location = New System.Drawing.Point(5, 130)
        Me.LabelC274.Name = "LabelC274"
        Me.LabelC274.Size = New System.Drawing.Size(158, 22)
        Me.LabelC274.TabIndex = 651
        Me.LabelC274.Text = "以按鈕方式輸入商品"
        Me.LabelC274.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC274
        '
        Me.ComboC274.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC274.FormattingEnabled = True
        Me.ComboC274.Location = New System.Drawing.Point(169, 130)
        Me.ComboC274.Name = "ComboC274"
        Me.ComboC274.Size = New System.Drawing.Size(223, 24)
        Me.ComboC274.TabIndex = 650
        '
        'ComboC839
        '
        Me.ComboC839.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC839.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC839.FormattingEnabled = True
        Me.ComboC839.Location = New System.Drawing.Point(169, 160)
        Me.ComboC839.Name = "ComboC839"
        Me.ComboC839.Size = New System.Drawing.Size(149, 24)
        Me.ComboC839.TabIndex = 649
        '
        'Label108
        '
        Me.Label108.BackColor = System.Drawing.Color.Transparent
        Me.Label108.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.Color.Black
        Me.Label108.Location = New System.Drawing.Point(-3, 163)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(166, 21)
        Me.Label108.TabIndex = 648
        Me.Label108.Text = "銷售單據開啟時預帶"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ComboC944)
        Me.GroupBox2.Controls.Add(Me.ComboC785)
        Me.GroupBox2.Controls.Add(Me.LabC785)
        Me.GroupBox2.Controls.Add(Me.ComboC787)
        Me.GroupBox2.Controls.Add(Me.LabC787)
        Me.GroupBox2.Controls.Add(Me.ComboC327)
        Me.GroupBox2.Controls.Add(Me.LabC327)
        Me.GroupBox2.Controls.Add(Me.Label61)
        Me.GroupBox2.Controls.Add(Me.ComboC123)
        Me.GroupBox2.Controls.Add(Me.ComboC757)
        Me.GroupBox2.Controls.Add(Me.lblC757)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(644, 116)
        Me.GroupBox2.TabIndex = 647
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "打單預帶"
        '
        'ComboC944
        '
        Me.ComboC944.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC944.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC944.FormattingEnabled = True
        Me.ComboC944.Location = New System.Drawing.Point(541, 51)
        Me.ComboC944.Name = "ComboC944"
        Me.ComboC944.Size = New System.Drawing.Size(90, 24)
        Me.ComboC944.TabIndex = 651
        '
        'ComboC787
        '
        Me.ComboC787.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC787.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC787.FormattingEnabled = True
        Me.ComboC787.Location = New System.Drawing.Point(389, 81)
        Me.ComboC787.Name = "ComboC787"
        Me.ComboC787.Size = New System.Drawing.Size(225, 24)
        Me.ComboC787.TabIndex = 419
        '
        'LabC787
        '
        Me.LabC787.BackColor = System.Drawing.Color.Transparent
        Me.LabC787.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC787.ForeColor = System.Drawing.Color.Black
        Me.LabC787.Location = New System.Drawing.Point(263, 82)
        Me.LabC787.Name = "LabC787"
        Me.LabC787.Size = New System.Drawing.Size(120, 21)
        Me.LabC787.TabIndex = 420
        Me.LabC787.Text = "代入上次單價"
        Me.LabC787.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC327
        '
        Me.ComboC327.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC327.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC327.FormattingEnabled = True
        Me.ComboC327.Location = New System.Drawing.Point(389, 18)
        Me.ComboC327.Name = "ComboC327"
        Me.ComboC327.Size = New System.Drawing.Size(149, 24)
        Me.ComboC327.TabIndex = 418
        '
        'LabC327
        '
        Me.LabC327.BackColor = System.Drawing.Color.Transparent
        Me.LabC327.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC327.ForeColor = System.Drawing.Color.Black
        Me.LabC327.Location = New System.Drawing.Point(217, 21)
        Me.LabC327.Name = "LabC327"
        Me.LabC327.Size = New System.Drawing.Size(166, 21)
        Me.LabC327.TabIndex = 417
        Me.LabC327.Text = "銷售明細服務員預帶"
        Me.LabC327.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC757
        '
        Me.ComboC757.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC757.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC757.FormattingEnabled = True
        Me.ComboC757.Location = New System.Drawing.Point(123, 51)
        Me.ComboC757.Name = "ComboC757"
        Me.ComboC757.Size = New System.Drawing.Size(129, 24)
        Me.ComboC757.TabIndex = 415
        '
        'lblC757
        '
        Me.lblC757.BackColor = System.Drawing.Color.Transparent
        Me.lblC757.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC757.ForeColor = System.Drawing.Color.Black
        Me.lblC757.Location = New System.Drawing.Point(-24, 52)
        Me.lblC757.Name = "lblC757"
        Me.lblC757.Size = New System.Drawing.Size(141, 21)
        Me.lblC757.TabIndex = 416
        Me.lblC757.Text = "輸入打單人員"
        Me.lblC757.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC173c
        '
        Me.lblC173c.BackColor = System.Drawing.Color.Transparent
        Me.lblC173c.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC173c.ForeColor = System.Drawing.Color.Black
        Me.lblC173c.Location = New System.Drawing.Point(439, 248)
        Me.lblC173c.Name = "lblC173c"
        Me.lblC173c.Size = New System.Drawing.Size(146, 21)
        Me.lblC173c.TabIndex = 646
        Me.lblC173c.Text = "訂單的預計出貨日"
        Me.lblC173c.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC238
        '
        Me.ComboC238.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC238.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC238.FormattingEnabled = True
        Me.ComboC238.Location = New System.Drawing.Point(321, 247)
        Me.ComboC238.Name = "ComboC238"
        Me.ComboC238.Size = New System.Drawing.Size(112, 24)
        Me.ComboC238.TabIndex = 645
        '
        'ComboC236
        '
        Me.ComboC236.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC236.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC236.FormattingEnabled = True
        Me.ComboC236.Location = New System.Drawing.Point(268, 309)
        Me.ComboC236.Name = "ComboC236"
        Me.ComboC236.Size = New System.Drawing.Size(165, 24)
        Me.ComboC236.TabIndex = 642
        '
        'Labelc236
        '
        Me.Labelc236.BackColor = System.Drawing.Color.Transparent
        Me.Labelc236.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelc236.ForeColor = System.Drawing.Color.DarkRed
        Me.Labelc236.Location = New System.Drawing.Point(185, 397)
        Me.Labelc236.Name = "Labelc236"
        Me.Labelc236.Size = New System.Drawing.Size(500, 71)
        Me.Labelc236.TabIndex = 644
        Me.Labelc236.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC236
        '
        Me.lblC236.BackColor = System.Drawing.Color.Transparent
        Me.lblC236.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC236.ForeColor = System.Drawing.Color.Black
        Me.lblC236.Location = New System.Drawing.Point(185, 310)
        Me.lblC236.Name = "lblC236"
        Me.lblC236.Size = New System.Drawing.Size(76, 21)
        Me.lblC236.TabIndex = 643
        Me.lblC236.Text = "提醒範圍"
        Me.lblC236.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelC235_MSG
        '
        Me.LabelC235_MSG.BackColor = System.Drawing.Color.Transparent
        Me.LabelC235_MSG.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LabelC235_MSG.ForeColor = System.Drawing.Color.Red
        Me.LabelC235_MSG.Location = New System.Drawing.Point(361, 278)
        Me.LabelC235_MSG.Name = "LabelC235_MSG"
        Me.LabelC235_MSG.Size = New System.Drawing.Size(72, 24)
        Me.LabelC235_MSG.TabIndex = 641
        Me.LabelC235_MSG.Text = "<< 按此"
        Me.LabelC235_MSG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelC235_MSG.Visible = False
        '
        'ComboC235
        '
        Me.ComboC235.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC235.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC235.FormattingEnabled = True
        Me.ComboC235.Location = New System.Drawing.Point(268, 279)
        Me.ComboC235.Name = "ComboC235"
        Me.ComboC235.Size = New System.Drawing.Size(87, 24)
        Me.ComboC235.TabIndex = 417
        '
        'lblC235
        '
        Me.lblC235.BackColor = System.Drawing.Color.Transparent
        Me.lblC235.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC235.ForeColor = System.Drawing.Color.Black
        Me.lblC235.Location = New System.Drawing.Point(2, 281)
        Me.lblC235.Name = "lblC235"
        Me.lblC235.Size = New System.Drawing.Size(255, 21)
        Me.lblC235.TabIndex = 418
        Me.lblC235.Text = "出貨將導致其他訂單庫存不足時"
        Me.lblC235.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC173b
        '
        Me.lblC173b.BackColor = System.Drawing.Color.Transparent
        Me.lblC173b.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC173b.ForeColor = System.Drawing.Color.Black
        Me.lblC173b.Location = New System.Drawing.Point(258, 248)
        Me.lblC173b.Name = "lblC173b"
        Me.lblC173b.Size = New System.Drawing.Size(63, 21)
        Me.lblC173b.TabIndex = 414
        Me.lblC173b.Text = "日,並且"
        Me.lblC173b.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC173
        '
        Me.txtC173.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC173.Location = New System.Drawing.Point(203, 247)
        Me.txtC173.Name = "txtC173"
        Me.txtC173.Size = New System.Drawing.Size(50, 22)
        Me.txtC173.TabIndex = 413
        Me.txtC173.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblC173
        '
        Me.lblC173.BackColor = System.Drawing.Color.Transparent
        Me.lblC173.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC173.ForeColor = System.Drawing.Color.Black
        Me.lblC173.Location = New System.Drawing.Point(6, 248)
        Me.lblC173.Name = "lblC173"
        Me.lblC173.Size = New System.Drawing.Size(194, 21)
        Me.lblC173.TabIndex = 412
        Me.lblC173.Text = "訂單訂購到出貨,預計天數"
        Me.lblC173.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage20
        '
        Me.TabPage20.BackColor = System.Drawing.Color.Transparent
        Me.TabPage20.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TabPage20.Controls.Add(Me.TabControl2)
        Me.TabPage20.Location = New System.Drawing.Point(4, 25)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Size = New System.Drawing.Size(720, 545)
        Me.TabPage20.TabIndex = 2
        Me.TabPage20.Text = "進貨"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage16)
        Me.TabControl2.Location = New System.Drawing.Point(6, 10)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(708, 415)
        Me.TabControl2.TabIndex = 416
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage4.Controls.Add(Me.Panel3_1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(700, 386)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "進貨模式"
        '
        'Panel3_1
        '
        Me.Panel3_1.Controls.Add(Me.ComboC919)
        Me.Panel3_1.Controls.Add(Me.LabC919)
        Me.Panel3_1.Controls.Add(Me.ComboC948)
        Me.Panel3_1.Controls.Add(Me.LabC948)
        Me.Panel3_1.Controls.Add(Me.ComboC844)
        Me.Panel3_1.Controls.Add(Me.Label110)
        Me.Panel3_1.Controls.Add(Me.ComboC261)
        Me.Panel3_1.Controls.Add(Me.Label29)
        Me.Panel3_1.Controls.Add(Me.ComboC116)
        Me.Panel3_1.Controls.Add(Me.Label56)
        Me.Panel3_1.Controls.Add(Me.txtC725)
        Me.Panel3_1.Controls.Add(Me.LinkLabelcost)
        Me.Panel3_1.Controls.Add(Me.Label72)
        Me.Panel3_1.Location = New System.Drawing.Point(6, 6)
        Me.Panel3_1.Name = "Panel3_1"
        Me.Panel3_1.Size = New System.Drawing.Size(691, 326)
        Me.Panel3_1.TabIndex = 0
        '
        'ComboC948
        '
        Me.ComboC948.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC948.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC948.FormattingEnabled = True
        Me.ComboC948.Location = New System.Drawing.Point(569, 45)
        Me.ComboC948.Name = "ComboC948"
        Me.ComboC948.Size = New System.Drawing.Size(108, 24)
        Me.ComboC948.TabIndex = 672
        '
        'LabC948
        '
        Me.LabC948.BackColor = System.Drawing.Color.Transparent
        Me.LabC948.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC948.ForeColor = System.Drawing.Color.Black
        Me.LabC948.Location = New System.Drawing.Point(396, 47)
        Me.LabC948.Name = "LabC948"
        Me.LabC948.Size = New System.Drawing.Size(172, 21)
        Me.LabC948.TabIndex = 673
        Me.LabC948.Text = "明細摘要商品備註"
        Me.LabC948.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC844
        '
        Me.ComboC844.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC844.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC844.FormattingEnabled = True
        Me.ComboC844.Location = New System.Drawing.Point(569, 13)
        Me.ComboC844.Name = "ComboC844"
        Me.ComboC844.Size = New System.Drawing.Size(108, 24)
        Me.ComboC844.TabIndex = 652
        '
        'Label110
        '
        Me.Label110.BackColor = System.Drawing.Color.Transparent
        Me.Label110.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.Color.Black
        Me.Label110.Location = New System.Drawing.Point(414, 14)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(154, 21)
        Me.Label110.TabIndex = 653
        Me.Label110.Text = "進貨單詳細費用輸入"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC261
        '
        Me.ComboC261.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC261.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC261.FormattingEnabled = True
        Me.ComboC261.Location = New System.Drawing.Point(99, 46)
        Me.ComboC261.Name = "ComboC261"
        Me.ComboC261.Size = New System.Drawing.Size(87, 24)
        Me.ComboC261.TabIndex = 618
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(9, 46)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(80, 21)
        Me.Label29.TabIndex = 617
        Me.Label29.Text = "進貨圖片"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.Transparent
        Me.TabPage6.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage6.Controls.Add(Me.Panel3_3)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(700, 386)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "功能使用"
        '
        'Panel3_3
        '
        Me.Panel3_3.Controls.Add(Me.PanelC704)
        Me.Panel3_3.Controls.Add(Me.ComboC704)
        Me.Panel3_3.Controls.Add(Me.Label55)
        Me.Panel3_3.Location = New System.Drawing.Point(6, 11)
        Me.Panel3_3.Name = "Panel3_3"
        Me.Panel3_3.Size = New System.Drawing.Size(688, 316)
        Me.Panel3_3.TabIndex = 1
        '
        'PanelC704
        '
        Me.PanelC704.Controls.Add(Me.lblC955)
        Me.PanelC704.Controls.Add(Me.ComboC955)
        Me.PanelC704.Controls.Add(Me.lblC954)
        Me.PanelC704.Controls.Add(Me.ComboC954)
        Me.PanelC704.Controls.Add(Me.LinkLabel25)
        Me.PanelC704.Controls.Add(Me.ComboC926)
        Me.PanelC704.Controls.Add(Me.Label98)
        Me.PanelC704.Controls.Add(Me.ComboC930)
        Me.PanelC704.Controls.Add(Me.Label116)
        Me.PanelC704.Controls.Add(Me.ComboC882)
        Me.PanelC704.Controls.Add(Me.LabC882)
        Me.PanelC704.Controls.Add(Me.ComboC749)
        Me.PanelC704.Controls.Add(Me.Lab749)
        Me.PanelC704.Controls.Add(Me.ComboC875)
        Me.PanelC704.Controls.Add(Me.Label111)
        Me.PanelC704.Controls.Add(Me.Label36)
        Me.PanelC704.Controls.Add(Me.ComboC262)
        Me.PanelC704.Controls.Add(Me.Label101)
        Me.PanelC704.Controls.Add(Me.txtC296)
        Me.PanelC704.Controls.Add(Me.Label103)
        Me.PanelC704.Controls.Add(Me.ComboC199)
        Me.PanelC704.Controls.Add(Me.ComboC772)
        Me.PanelC704.Controls.Add(Me.lblC199)
        Me.PanelC704.Controls.Add(Me.lblC722)
        Me.PanelC704.Controls.Add(Me.lblC51)
        Me.PanelC704.Controls.Add(Me.LKC756b)
        Me.PanelC704.Controls.Add(Me.ComboC51)
        Me.PanelC704.Controls.Add(Me.LKC756)
        Me.PanelC704.Controls.Add(Me.LKC51)
        Me.PanelC704.Controls.Add(Me.lblC756b)
        Me.PanelC704.Controls.Add(Me.lblC756a)
        Me.PanelC704.Controls.Add(Me.ComboC756)
        Me.PanelC704.Location = New System.Drawing.Point(8, 43)
        Me.PanelC704.Name = "PanelC704"
        Me.PanelC704.Size = New System.Drawing.Size(677, 261)
        Me.PanelC704.TabIndex = 633
        '
        'lblC955
        '
        Me.lblC955.BackColor = System.Drawing.Color.Transparent
        Me.lblC955.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC955.ForeColor = System.Drawing.Color.Black
        Me.lblC955.Location = New System.Drawing.Point(298, 103)
        Me.lblC955.Name = "lblC955"
        Me.lblC955.Size = New System.Drawing.Size(95, 21)
        Me.lblC955.TabIndex = 666
        Me.lblC955.Text = "補貨/安全量"
        Me.lblC955.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC955
        '
        Me.ComboC955.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC955.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC955.FormattingEnabled = True
        Me.ComboC955.Location = New System.Drawing.Point(395, 102)
        Me.ComboC955.Name = "ComboC955"
        Me.ComboC955.Size = New System.Drawing.Size(106, 24)
        Me.ComboC955.TabIndex = 665
        '
        'lblC954
        '
        Me.lblC954.BackColor = System.Drawing.Color.Transparent
        Me.lblC954.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC954.ForeColor = System.Drawing.Color.Black
        Me.lblC954.Location = New System.Drawing.Point(13, 103)
        Me.lblC954.Name = "lblC954"
        Me.lblC954.Size = New System.Drawing.Size(107, 21)
        Me.lblC954.TabIndex = 664
        Me.lblC954.Text = "採購建議方式"
        Me.lblC954.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC954
        '
        Me.ComboC954.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC954.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC954.FormattingEnabled = True
        Me.ComboC954.Location = New System.Drawing.Point(121, 102)
        Me.ComboC954.Name = "ComboC954"
        Me.ComboC954.Size = New System.Drawing.Size(169, 24)
        Me.ComboC954.TabIndex = 663
        '
        'LinkLabel25
        '
        Me.LinkLabel25.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel25.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel25.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel25.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel25.Location = New System.Drawing.Point(239, 230)
        Me.LinkLabel25.Name = "LinkLabel25"
        Me.LinkLabel25.Size = New System.Drawing.Size(46, 21)
        Me.LinkLabel25.TabIndex = 662
        Me.LinkLabel25.TabStop = True
        Me.LinkLabel25.Text = "?"
        Me.LinkLabel25.Visible = False
        '
        'ComboC926
        '
        Me.ComboC926.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC926.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC926.FormattingEnabled = True
        Me.ComboC926.Location = New System.Drawing.Point(141, 227)
        Me.ComboC926.Name = "ComboC926"
        Me.ComboC926.Size = New System.Drawing.Size(87, 24)
        Me.ComboC926.TabIndex = 660
        Me.ComboC926.Visible = False
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.Black
        Me.Label98.Location = New System.Drawing.Point(-1, 228)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(136, 21)
        Me.Label98.TabIndex = 661
        Me.Label98.Text = "複製訂單到採購"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label98.Visible = False
        '
        'ComboC930
        '
        Me.ComboC930.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC930.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC930.FormattingEnabled = True
        Me.ComboC930.Location = New System.Drawing.Point(92, 42)
        Me.ComboC930.Name = "ComboC930"
        Me.ComboC930.Size = New System.Drawing.Size(138, 24)
        Me.ComboC930.TabIndex = 658
        '
        'Label116
        '
        Me.Label116.BackColor = System.Drawing.Color.Transparent
        Me.Label116.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.Black
        Me.Label116.Location = New System.Drawing.Point(4, 42)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(89, 21)
        Me.Label116.TabIndex = 659
        Me.Label116.Text = "進貨申購單"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC882
        '
        Me.ComboC882.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC882.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC882.FormattingEnabled = True
        Me.ComboC882.Location = New System.Drawing.Point(346, 168)
        Me.ComboC882.Name = "ComboC882"
        Me.ComboC882.Size = New System.Drawing.Size(137, 24)
        Me.ComboC882.TabIndex = 657
        '
        'LabC882
        '
        Me.LabC882.BackColor = System.Drawing.Color.Transparent
        Me.LabC882.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC882.ForeColor = System.Drawing.Color.Black
        Me.LabC882.Location = New System.Drawing.Point(237, 171)
        Me.LabC882.Name = "LabC882"
        Me.LabC882.Size = New System.Drawing.Size(107, 21)
        Me.LabC882.TabIndex = 656
        Me.LabC882.Text = "進貨自動調撥"
        Me.LabC882.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC749
        '
        Me.ComboC749.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC749.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC749.FormattingEnabled = True
        Me.ComboC749.Location = New System.Drawing.Point(553, 15)
        Me.ComboC749.Name = "ComboC749"
        Me.ComboC749.Size = New System.Drawing.Size(65, 24)
        Me.ComboC749.TabIndex = 654
        '
        'Lab749
        '
        Me.Lab749.BackColor = System.Drawing.Color.Transparent
        Me.Lab749.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab749.ForeColor = System.Drawing.Color.Black
        Me.Lab749.Location = New System.Drawing.Point(428, 17)
        Me.Lab749.Name = "Lab749"
        Me.Lab749.Size = New System.Drawing.Size(122, 21)
        Me.Lab749.TabIndex = 655
        Me.Lab749.Text = "國外採購單小數位數"
        Me.Lab749.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC875
        '
        Me.ComboC875.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC875.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC875.FormattingEnabled = True
        Me.ComboC875.Location = New System.Drawing.Point(331, 15)
        Me.ComboC875.Name = "ComboC875"
        Me.ComboC875.Size = New System.Drawing.Size(87, 24)
        Me.ComboC875.TabIndex = 652
        '
        'Label111
        '
        Me.Label111.BackColor = System.Drawing.Color.Transparent
        Me.Label111.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.Black
        Me.Label111.Location = New System.Drawing.Point(232, 15)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(100, 21)
        Me.Label111.TabIndex = 653
        Me.Label111.Text = "國外採購單"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(397, 198)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(146, 21)
        Me.Label36.TabIndex = 651
        Me.Label36.Text = "採購單預計到貨日"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC262
        '
        Me.ComboC262.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC262.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC262.FormattingEnabled = True
        Me.ComboC262.Location = New System.Drawing.Point(279, 197)
        Me.ComboC262.Name = "ComboC262"
        Me.ComboC262.Size = New System.Drawing.Size(112, 24)
        Me.ComboC262.TabIndex = 650
        '
        'Label101
        '
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.Black
        Me.Label101.Location = New System.Drawing.Point(216, 198)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(63, 21)
        Me.Label101.TabIndex = 649
        Me.Label101.Text = "日,並且"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC296
        '
        Me.txtC296.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC296.Location = New System.Drawing.Point(158, 198)
        Me.txtC296.Name = "txtC296"
        Me.txtC296.Size = New System.Drawing.Size(50, 22)
        Me.txtC296.TabIndex = 648
        Me.txtC296.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label103
        '
        Me.Label103.BackColor = System.Drawing.Color.Transparent
        Me.Label103.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.Black
        Me.Label103.Location = New System.Drawing.Point(9, 199)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(143, 21)
        Me.Label103.TabIndex = 647
        Me.Label103.Text = "採購預計到貨天數"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC772
        '
        Me.ComboC772.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC772.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC772.FormattingEnabled = True
        Me.ComboC772.Location = New System.Drawing.Point(91, 166)
        Me.ComboC772.Name = "ComboC772"
        Me.ComboC772.Size = New System.Drawing.Size(137, 24)
        Me.ComboC772.TabIndex = 632
        '
        'lblC722
        '
        Me.lblC722.BackColor = System.Drawing.Color.Transparent
        Me.lblC722.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC722.ForeColor = System.Drawing.Color.Black
        Me.lblC722.Location = New System.Drawing.Point(-51, 169)
        Me.lblC722.Name = "lblC722"
        Me.lblC722.Size = New System.Drawing.Size(140, 21)
        Me.lblC722.TabIndex = 631
        Me.lblC722.Text = "採購圖片"
        Me.lblC722.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LKC756b
        '
        Me.LKC756b.ActiveLinkColor = System.Drawing.Color.Red
        Me.LKC756b.BackColor = System.Drawing.Color.Transparent
        Me.LKC756b.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LKC756b.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LKC756b.LinkColor = System.Drawing.Color.DarkRed
        Me.LKC756b.Location = New System.Drawing.Point(437, 138)
        Me.LKC756b.Name = "LKC756b"
        Me.LKC756b.Size = New System.Drawing.Size(46, 21)
        Me.LKC756b.TabIndex = 630
        Me.LKC756b.TabStop = True
        Me.LKC756b.Text = "?"
        '
        'LKC756
        '
        Me.LKC756.ActiveLinkColor = System.Drawing.Color.Red
        Me.LKC756.BackColor = System.Drawing.Color.Transparent
        Me.LKC756.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LKC756.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LKC756.LinkColor = System.Drawing.Color.Navy
        Me.LKC756.Location = New System.Drawing.Point(327, 138)
        Me.LKC756.Name = "LKC756"
        Me.LKC756.Size = New System.Drawing.Size(104, 21)
        Me.LKC756.TabIndex = 629
        Me.LKC756.TabStop = True
        Me.LKC756.Text = "採購單位設定"
        '
        'lblC756b
        '
        Me.lblC756b.BackColor = System.Drawing.Color.Transparent
        Me.lblC756b.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC756b.ForeColor = System.Drawing.Color.Black
        Me.lblC756b.Location = New System.Drawing.Point(239, 136)
        Me.lblC756b.Name = "lblC756b"
        Me.lblC756b.Size = New System.Drawing.Size(82, 21)
        Me.lblC756b.TabIndex = 628
        Me.lblC756b.Text = "入庫單位"
        Me.lblC756b.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC756a
        '
        Me.lblC756a.BackColor = System.Drawing.Color.Transparent
        Me.lblC756a.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC756a.ForeColor = System.Drawing.Color.Black
        Me.lblC756a.Location = New System.Drawing.Point(-51, 136)
        Me.lblC756a.Name = "lblC756a"
        Me.lblC756a.Size = New System.Drawing.Size(140, 21)
        Me.lblC756a.TabIndex = 626
        Me.lblC756a.Text = "採購單位"
        Me.lblC756a.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC756
        '
        Me.ComboC756.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC756.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC756.FormattingEnabled = True
        Me.ComboC756.Location = New System.Drawing.Point(92, 133)
        Me.ComboC756.Name = "ComboC756"
        Me.ComboC756.Size = New System.Drawing.Size(137, 24)
        Me.ComboC756.TabIndex = 627
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.Transparent
        Me.TabPage7.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage7.Controls.Add(Me.ComboC768)
        Me.TabPage7.Controls.Add(Me.Label86)
        Me.TabPage7.Location = New System.Drawing.Point(4, 25)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(700, 386)
        Me.TabPage7.TabIndex = 3
        Me.TabPage7.Text = "資料編碼"
        '
        'ComboC768
        '
        Me.ComboC768.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC768.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC768.FormattingEnabled = True
        Me.ComboC768.Location = New System.Drawing.Point(144, 19)
        Me.ComboC768.Name = "ComboC768"
        Me.ComboC768.Size = New System.Drawing.Size(154, 24)
        Me.ComboC768.TabIndex = 618
        '
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.Black
        Me.Label86.Location = New System.Drawing.Point(-21, 19)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(157, 21)
        Me.Label86.TabIndex = 617
        Me.Label86.Text = "進貨總額小數點"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.Transparent
        Me.TabPage5.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage5.Controls.Add(Me.Panel3_2)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(700, 386)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "列印相關"
        '
        'Panel3_2
        '
        Me.Panel3_2.Controls.Add(Me.ComboC942)
        Me.Panel3_2.Controls.Add(Me.Label122)
        Me.Panel3_2.Controls.Add(Me.LinkLabelC942)
        Me.Panel3_2.Controls.Add(Me.ComboC941)
        Me.Panel3_2.Controls.Add(Me.Label121)
        Me.Panel3_2.Controls.Add(Me.LinkLabelC941)
        Me.Panel3_2.Controls.Add(Me.ComboC797)
        Me.Panel3_2.Controls.Add(Me.lblC797)
        Me.Panel3_2.Controls.Add(Me.LinkLabelC797)
        Me.Panel3_2.Controls.Add(Me.ComboC796)
        Me.Panel3_2.Controls.Add(Me.lblC796)
        Me.Panel3_2.Controls.Add(Me.LinkLabelC796)
        Me.Panel3_2.Controls.Add(Me.ComboC798)
        Me.Panel3_2.Controls.Add(Me.lblC798)
        Me.Panel3_2.Controls.Add(Me.LinkLabelC798)
        Me.Panel3_2.Controls.Add(Me.ComboC56)
        Me.Panel3_2.Controls.Add(Me.lblC56)
        Me.Panel3_2.Location = New System.Drawing.Point(6, 6)
        Me.Panel3_2.Name = "Panel3_2"
        Me.Panel3_2.Size = New System.Drawing.Size(688, 316)
        Me.Panel3_2.TabIndex = 0
        '
        'ComboC942
        '
        Me.ComboC942.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC942.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC942.FormattingEnabled = True
        Me.ComboC942.Location = New System.Drawing.Point(352, 77)
        Me.ComboC942.Name = "ComboC942"
        Me.ComboC942.Size = New System.Drawing.Size(100, 24)
        Me.ComboC942.TabIndex = 659
        '
        'Label122
        '
        Me.Label122.BackColor = System.Drawing.Color.Transparent

    End Sub

End Class
