Partial Class FrmOptionPos
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.TabPage15.Location = New System.Drawing.Point(4, 25)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage15.Size = New System.Drawing.Size(635, 125)
        Me.TabPage15.TabIndex = 1
        Me.TabPage15.Text = "服務印出二"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'ComboC298
        '
        Me.ComboC298.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC298.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC298.FormattingEnabled = True
        Me.ComboC298.Location = New System.Drawing.Point(181, 68)
        Me.ComboC298.Name = "ComboC298"
        Me.ComboC298.Size = New System.Drawing.Size(125, 24)
        Me.ComboC298.TabIndex = 663
        '
        'LabC298
        '
        Me.LabC298.BackColor = System.Drawing.Color.Transparent
        Me.LabC298.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC298.ForeColor = System.Drawing.Color.Black
        Me.LabC298.Location = New System.Drawing.Point(6, 71)
        Me.LabC298.Name = "LabC298"
        Me.LabC298.Size = New System.Drawing.Size(181, 21)
        Me.LabC298.TabIndex = 662
        Me.LabC298.Text = "服務名稱+備註每行幾字"
        Me.LabC298.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkUnC390
        '
        Me.LinkUnC390.AutoSize = True
        Me.LinkUnC390.BackColor = System.Drawing.Color.Transparent
        Me.LinkUnC390.ForeColor = System.Drawing.Color.Black
        Me.LinkUnC390.LinkColor = System.Drawing.Color.Navy
        Me.LinkUnC390.Location = New System.Drawing.Point(563, 11)
        Me.LinkUnC390.Name = "LinkUnC390"
        Me.LinkUnC390.Size = New System.Drawing.Size(72, 16)
        Me.LinkUnC390.TabIndex = 661
        Me.LinkUnC390.TabStop = True
        Me.LinkUnC390.Text = "取消分類"
        '
        'LinkC390
        '
        Me.LinkC390.AutoSize = True
        Me.LinkC390.BackColor = System.Drawing.Color.Transparent
        Me.LinkC390.ForeColor = System.Drawing.Color.Black
        Me.LinkC390.LinkColor = System.Drawing.Color.Navy
        Me.LinkC390.Location = New System.Drawing.Point(446, 11)
        Me.LinkC390.Name = "LinkC390"
        Me.LinkC390.Size = New System.Drawing.Size(104, 16)
        Me.LinkC390.TabIndex = 660
        Me.LinkC390.TabStop = True
        Me.LinkC390.Text = "印出服務分類"
        '
        'TxtC390
        '
        Me.TxtC390.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC390.Location = New System.Drawing.Point(493, 82)
        Me.TxtC390.Name = "TxtC390"
        Me.TxtC390.Size = New System.Drawing.Size(136, 22)
        Me.TxtC390.TabIndex = 658
        Me.TxtC390.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtC390.Visible = False
        '
        'ComboC387
        '
        Me.ComboC387.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC387.FormattingEnabled = True
        Me.ComboC387.Location = New System.Drawing.Point(181, 98)
        Me.ComboC387.Name = "ComboC387"
        Me.ComboC387.Size = New System.Drawing.Size(213, 24)
        Me.ComboC387.TabIndex = 656
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(77, 101)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(98, 18)
        Me.Label41.TabIndex = 657
        Me.Label41.Text = "印表機"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC378
        '
        Me.ComboC378.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC378.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC378.FormattingEnabled = True
        Me.ComboC378.Location = New System.Drawing.Point(181, 38)
        Me.ComboC378.Name = "ComboC378"
        Me.ComboC378.Size = New System.Drawing.Size(125, 24)
        Me.ComboC378.TabIndex = 655
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(5, 39)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(170, 21)
        Me.Label42.TabIndex = 654
        Me.Label42.Text = "購買明細每筆分開列印"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC375
        '
        Me.ComboC375.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC375.FormattingEnabled = True
        Me.ComboC375.Location = New System.Drawing.Point(181, 8)
        Me.ComboC375.Name = "ComboC375"
        Me.ComboC375.Size = New System.Drawing.Size(213, 24)
        Me.ComboC375.TabIndex = 652
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(103, 11)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(72, 18)
        Me.Label43.TabIndex = 653
        Me.Label43.Text = "列印格式"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC390
        '
        Me.LabC390.BackColor = System.Drawing.Color.Transparent
        Me.LabC390.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC390.ForeColor = System.Drawing.Color.Black
        Me.LabC390.Location = New System.Drawing.Point(443, 34)
        Me.LabC390.Name = "LabC390"
        Me.LabC390.Size = New System.Drawing.Size(186, 80)
        Me.LabC390.TabIndex = 659
        Me.LabC390.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage16
        '
        Me.TabPage16.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage16.Controls.Add(Me.ComboC299)
        Me.TabPage16.Controls.Add(Me.LabC299)
        Me.TabPage16.Controls.Add(Me.LinkUnC391)
        Me.TabPage16.Controls.Add(Me.LinkC391)
        Me.TabPage16.Controls.Add(Me.TxtC391)
        Me.TabPage16.Controls.Add(Me.ComboC388)
        Me.TabPage16.Controls.Add(Me.Label52)
        Me.TabPage16.Controls.Add(Me.ComboC379)
        Me.TabPage16.Controls.Add(Me.Label53)
        Me.TabPage16.Controls.Add(Me.ComboC376)
        Me.TabPage16.Controls.Add(Me.Label54)
        Me.TabPage16.Controls.Add(Me.LabC391)
        Me.TabPage16.Location = New System.Drawing.Point(4, 25)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Size = New System.Drawing.Size(635, 125)
        Me.TabPage16.TabIndex = 2
        Me.TabPage16.Text = "服務印出三"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'ComboC299
        '
        Me.ComboC299.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC299.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC299.FormattingEnabled = True
        Me.ComboC299.Location = New System.Drawing.Point(181, 68)
        Me.ComboC299.Name = "ComboC299"
        Me.ComboC299.Size = New System.Drawing.Size(125, 24)
        Me.ComboC299.TabIndex = 665
        '
        'LabC299
        '
        Me.LabC299.BackColor = System.Drawing.Color.Transparent
        Me.LabC299.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC299.ForeColor = System.Drawing.Color.Black
        Me.LabC299.Location = New System.Drawing.Point(5, 71)
        Me.LabC299.Name = "LabC299"
        Me.LabC299.Size = New System.Drawing.Size(181, 21)
        Me.LabC299.TabIndex = 664
        Me.LabC299.Text = "服務名稱+備註每行幾字"
        Me.LabC299.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkUnC391
        '
        Me.LinkUnC391.AutoSize = True
        Me.LinkUnC391.BackColor = System.Drawing.Color.Transparent
        Me.LinkUnC391.ForeColor = System.Drawing.Color.Black
        Me.LinkUnC391.LinkColor = System.Drawing.Color.Navy
        Me.LinkUnC391.Location = New System.Drawing.Point(565, 11)
        Me.LinkUnC391.Name = "LinkUnC391"
        Me.LinkUnC391.Size = New System.Drawing.Size(72, 16)
        Me.LinkUnC391.TabIndex = 662
        Me.LinkUnC391.TabStop = True
        Me.LinkUnC391.Text = "取消分類"
        '
        'LinkC391
        '
        Me.LinkC391.AutoSize = True
        Me.LinkC391.BackColor = System.Drawing.Color.Transparent
        Me.LinkC391.ForeColor = System.Drawing.Color.Black
        Me.LinkC391.LinkColor = System.Drawing.Color.Navy
        Me.LinkC391.Location = New System.Drawing.Point(446, 11)
        Me.LinkC391.Name = "LinkC391"
        Me.LinkC391.Size = New System.Drawing.Size(104, 16)
        Me.LinkC391.TabIndex = 660
        Me.LinkC391.TabStop = True
        Me.LinkC391.Text = "印出服務分類"
        '
        'TxtC391
        '
        Me.TxtC391.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC391.Location = New System.Drawing.Point(493, 82)
        Me.TxtC391.Name = "TxtC391"
        Me.TxtC391.Size = New System.Drawing.Size(136, 22)
        Me.TxtC391.TabIndex = 658
        Me.TxtC391.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtC391.Visible = False
        '
        'ComboC388
        '
        Me.ComboC388.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC388.FormattingEnabled = True
        Me.ComboC388.Location = New System.Drawing.Point(181, 98)
        Me.ComboC388.Name = "ComboC388"
        Me.ComboC388.Size = New System.Drawing.Size(213, 24)
        Me.ComboC388.TabIndex = 656
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(77, 101)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(98, 18)
        Me.Label52.TabIndex = 657
        Me.Label52.Text = "印表機"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC379
        '
        Me.ComboC379.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC379.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC379.FormattingEnabled = True
        Me.ComboC379.Location = New System.Drawing.Point(181, 34)
        Me.ComboC379.Name = "ComboC379"
        Me.ComboC379.Size = New System.Drawing.Size(125, 24)
        Me.ComboC379.TabIndex = 655
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(5, 35)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(170, 21)
        Me.Label53.TabIndex = 654
        Me.Label53.Text = "購買明細每筆分開列印"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC376
        '
        Me.ComboC376.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC376.FormattingEnabled = True
        Me.ComboC376.Location = New System.Drawing.Point(181, 3)
        Me.ComboC376.Name = "ComboC376"
        Me.ComboC376.Size = New System.Drawing.Size(213, 24)
        Me.ComboC376.TabIndex = 652
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Black
        Me.Label54.Location = New System.Drawing.Point(103, 6)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(72, 18)
        Me.Label54.TabIndex = 653
        Me.Label54.Text = "列印格式"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC391
        '
        Me.LabC391.BackColor = System.Drawing.Color.Transparent
        Me.LabC391.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC391.ForeColor = System.Drawing.Color.Black
        Me.LabC391.Location = New System.Drawing.Point(443, 34)
        Me.LabC391.Name = "LabC391"
        Me.LabC391.Size = New System.Drawing.Size(186, 80)
        Me.LabC391.TabIndex = 659
        Me.LabC391.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC209
        '
        Me.ComboC209.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC209.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC209.FormattingEnabled = True
        Me.ComboC209.Location = New System.Drawing.Point(524, 43)
        Me.ComboC209.Name = "ComboC209"
        Me.ComboC209.Size = New System.Drawing.Size(70, 24)
        Me.ComboC209.TabIndex = 644
        '
        'LabelC209
        '
        Me.LabelC209.BackColor = System.Drawing.Color.Transparent
        Me.LabelC209.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC209.ForeColor = System.Drawing.Color.Black
        Me.LabelC209.Location = New System.Drawing.Point(443, 45)
        Me.LabelC209.Name = "LabelC209"
        Me.LabelC209.Size = New System.Drawing.Size(77, 21)
        Me.LabelC209.TabIndex = 643
        Me.LabelC209.Text = "字體大小"
        Me.LabelC209.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC208
        '
        Me.ComboC208.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC208.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC208.FormattingEnabled = True
        Me.ComboC208.Location = New System.Drawing.Point(180, 71)
        Me.ComboC208.Name = "ComboC208"
        Me.ComboC208.Size = New System.Drawing.Size(125, 24)
        Me.ComboC208.TabIndex = 642
        '
        'LabelC208
        '
        Me.LabelC208.BackColor = System.Drawing.Color.Transparent
        Me.LabelC208.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC208.ForeColor = System.Drawing.Color.Black
        Me.LabelC208.Location = New System.Drawing.Point(3, 72)
        Me.LabelC208.Name = "LabelC208"
        Me.LabelC208.Size = New System.Drawing.Size(170, 21)
        Me.LabelC208.TabIndex = 641
        Me.LabelC208.Text = "購買明細每筆分開列印"
        Me.LabelC208.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC127
        '
        Me.ComboC127.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC127.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC127.FormattingEnabled = True
        Me.ComboC127.Location = New System.Drawing.Point(180, 8)
        Me.ComboC127.Name = "ComboC127"
        Me.ComboC127.Size = New System.Drawing.Size(125, 24)
        Me.ComboC127.TabIndex = 634
        '
        'ComboC80
        '
        Me.ComboC80.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC80.FormattingEnabled = True
        Me.ComboC80.Location = New System.Drawing.Point(381, 132)
        Me.ComboC80.Name = "ComboC80"
        Me.ComboC80.Size = New System.Drawing.Size(213, 24)
        Me.ComboC80.TabIndex = 256
        '
        'LabelC80
        '
        Me.LabelC80.BackColor = System.Drawing.Color.Transparent
        Me.LabelC80.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC80.ForeColor = System.Drawing.Color.Black
        Me.LabelC80.Location = New System.Drawing.Point(274, 135)
        Me.LabelC80.Name = "LabelC80"
        Me.LabelC80.Size = New System.Drawing.Size(98, 18)
        Me.LabelC80.TabIndex = 254
        Me.LabelC80.Text = "第二印表機"
        Me.LabelC80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC132
        '
        Me.ComboC132.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC132.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC132.FormattingEnabled = True
        Me.ComboC132.Location = New System.Drawing.Point(311, 7)
        Me.ComboC132.Name = "ComboC132"
        Me.ComboC132.Size = New System.Drawing.Size(125, 24)
        Me.ComboC132.TabIndex = 633
        '
        'ComboC81
        '
        Me.ComboC81.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC81.FormattingEnabled = True
        Me.ComboC81.Location = New System.Drawing.Point(381, 164)
        Me.ComboC81.Name = "ComboC81"
        Me.ComboC81.Size = New System.Drawing.Size(213, 24)
        Me.ComboC81.TabIndex = 257
        '
        'ComboC131
        '
        Me.ComboC131.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC131.FormattingEnabled = True
        Me.ComboC131.Location = New System.Drawing.Point(180, 101)
        Me.ComboC131.Name = "ComboC131"
        Me.ComboC131.Size = New System.Drawing.Size(88, 24)
        Me.ComboC131.TabIndex = 252
        '
        'LabelC132
        '
        Me.LabelC132.BackColor = System.Drawing.Color.Transparent
        Me.LabelC132.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC132.ForeColor = System.Drawing.Color.Black
        Me.LabelC132.Location = New System.Drawing.Point(69, 12)
        Me.LabelC132.Name = "LabelC132"
        Me.LabelC132.Size = New System.Drawing.Size(104, 18)
        Me.LabelC132.TabIndex = 632
        Me.LabelC132.Text = "列印購買明細"
        Me.LabelC132.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC130
        '
        Me.ComboC130.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC130.FormattingEnabled = True
        Me.ComboC130.Location = New System.Drawing.Point(179, 42)
        Me.ComboC130.Name = "ComboC130"
        Me.ComboC130.Size = New System.Drawing.Size(256, 24)
        Me.ComboC130.TabIndex = 72
        '
        'ComboC79
        '
        Me.ComboC79.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC79.FormattingEnabled = True
        Me.ComboC79.Location = New System.Drawing.Point(381, 100)
        Me.ComboC79.Name = "ComboC79"
        Me.ComboC79.Size = New System.Drawing.Size(213, 24)
        Me.ComboC79.TabIndex = 73
        '
        'LabelC130
        '
        Me.LabelC130.BackColor = System.Drawing.Color.Transparent
        Me.LabelC130.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC130.ForeColor = System.Drawing.Color.Black
        Me.LabelC130.Location = New System.Drawing.Point(101, 45)
        Me.LabelC130.Name = "LabelC130"
        Me.LabelC130.Size = New System.Drawing.Size(72, 18)
        Me.LabelC130.TabIndex = 241
        Me.LabelC130.Text = "列印格式"
        Me.LabelC130.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC79
        '
        Me.LabelC79.BackColor = System.Drawing.Color.Transparent
        Me.LabelC79.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC79.ForeColor = System.Drawing.Color.Black
        Me.LabelC79.Location = New System.Drawing.Point(274, 103)
        Me.LabelC79.Name = "LabelC79"
        Me.LabelC79.Size = New System.Drawing.Size(98, 18)
        Me.LabelC79.TabIndex = 253
        Me.LabelC79.Text = "第一印表機"
        Me.LabelC79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC131
        '
        Me.LabelC131.BackColor = System.Drawing.Color.Transparent
        Me.LabelC131.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC131.ForeColor = System.Drawing.Color.Black
        Me.LabelC131.Location = New System.Drawing.Point(6, 103)
        Me.LabelC131.Name = "LabelC131"
        Me.LabelC131.Size = New System.Drawing.Size(167, 18)
        Me.LabelC131.TabIndex = 251
        Me.LabelC131.Text = "從多部印表機印出"
        Me.LabelC131.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC81
        '
        Me.LabelC81.BackColor = System.Drawing.Color.Transparent
        Me.LabelC81.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC81.ForeColor = System.Drawing.Color.Black
        Me.LabelC81.Location = New System.Drawing.Point(274, 167)
        Me.LabelC81.Name = "LabelC81"
        Me.LabelC81.Size = New System.Drawing.Size(98, 18)
        Me.LabelC81.TabIndex = 255
        Me.LabelC81.Text = "第三印表機"
        Me.LabelC81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.Color.Transparent
        Me.TabPage10.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage10.Controls.Add(Me.PanelS34)
        Me.TabPage10.Location = New System.Drawing.Point(4, 25)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(688, 366)
        Me.TabPage10.TabIndex = 3
        Me.TabPage10.Text = "硬體設備"
        '
        'PanelS34
        '
        Me.PanelS34.Controls.Add(Me.LinkLabel27)
        Me.PanelS34.Controls.Add(Me.ComboC392)
        Me.PanelS34.Controls.Add(Me.LabelC392)
        Me.PanelS34.Controls.Add(Me.LinkLabel26)
        Me.PanelS34.Controls.Add(Me.ComboC263)
        Me.PanelS34.Controls.Add(Me.Label105)
        Me.PanelS34.Controls.Add(Me.LinkLabel15)
        Me.PanelS34.Controls.Add(Me.ComboC260)
        Me.PanelS34.Controls.Add(Me.Label100)
        Me.PanelS34.Controls.Add(Me.ComboC241)
        Me.PanelS34.Controls.Add(Me.Label87)
        Me.PanelS34.Controls.Add(Me.ComboC237)
        Me.PanelS34.Controls.Add(Me.lblC237)
        Me.PanelS34.Controls.Add(Me.LinkLabelC83)
        Me.PanelS34.Controls.Add(Me.panC231)
        Me.PanelS34.Controls.Add(Me.BtnC74)
        Me.PanelS34.Controls.Add(Me.Label13)
        Me.PanelS34.Controls.Add(Me.ComboC231)
        Me.PanelS34.Controls.Add(Me.lblC112)
        Me.PanelS34.Controls.Add(Me.ComboC112)
        Me.PanelS34.Controls.Add(Me.BtnC83)
        Me.PanelS34.Controls.Add(Me.ComboC83)
        Me.PanelS34.Controls.Add(Me.lblC157)
        Me.PanelS34.Controls.Add(Me.ComboC157)
        Me.PanelS34.Controls.Add(Me.LabelC120)
        Me.PanelS34.Controls.Add(Me.ComboC120)
        Me.PanelS34.Controls.Add(Me.LinkLabelINV)
        Me.PanelS34.Controls.Add(Me.lblC83)
        Me.PanelS34.Location = New System.Drawing.Point(6, 6)
        Me.PanelS34.Name = "PanelS34"
        Me.PanelS34.Size = New System.Drawing.Size(679, 354)
        Me.PanelS34.TabIndex = 0
        '
        'LinkLabel27
        '
        Me.LinkLabel27.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel27.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel27.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel27.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel27.Location = New System.Drawing.Point(203, 330)
        Me.LinkLabel27.Name = "LinkLabel27"
        Me.LinkLabel27.Size = New System.Drawing.Size(470, 18)
        Me.LinkLabel27.TabIndex = 677
        Me.LinkLabel27.TabStop = True
        Me.LinkLabel27.Text = "硬體設備若有任何支援型號、相容性或其他問題，請點擊我"
        Me.LinkLabel27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC392
        '
        Me.ComboC392.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC392.FormattingEnabled = True
        Me.ComboC392.Location = New System.Drawing.Point(432, 95)
        Me.ComboC392.Name = "ComboC392"
        Me.ComboC392.Size = New System.Drawing.Size(179, 24)
        Me.ComboC392.TabIndex = 675
        '
        'LabelC392
        '
        Me.LabelC392.BackColor = System.Drawing.Color.Transparent
        Me.LabelC392.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC392.ForeColor = System.Drawing.Color.Black
        Me.LabelC392.Location = New System.Drawing.Point(309, 98)
        Me.LabelC392.Name = "LabelC392"
        Me.LabelC392.Size = New System.Drawing.Size(119, 21)
        Me.LabelC392.TabIndex = 676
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
        Me.LinkLabel26.Location = New System.Drawing.Point(558, 162)
        Me.LinkLabel26.Name = "LinkLabel26"
        Me.LinkLabel26.Size = New System.Drawing.Size(110, 21)
        Me.LinkLabel26.TabIndex = 673
        Me.LinkLabel26.TabStop = True
        Me.LinkLabel26.Text = "多元支付設定"
        Me.LinkLabel26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC263
        '
        Me.ComboC263.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC263.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC263.FormattingEnabled = True
        Me.ComboC263.Location = New System.Drawing.Point(107, 129)
        Me.ComboC263.Name = "ComboC263"
        Me.ComboC263.Size = New System.Drawing.Size(87, 24)
        Me.ComboC263.TabIndex = 651
        '
        'Label105
        '
        Me.Label105.BackColor = System.Drawing.Color.Transparent
        Me.Label105.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.Black
        Me.Label105.Location = New System.Drawing.Point(1, 133)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(104, 18)
        Me.Label105.TabIndex = 650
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
        Me.LinkLabel15.Location = New System.Drawing.Point(200, 133)
        Me.LinkLabel15.Name = "LinkLabel15"
        Me.LinkLabel15.Size = New System.Drawing.Size(44, 20)
        Me.LinkLabel15.TabIndex = 649
        Me.LinkLabel15.TabStop = True
        Me.LinkLabel15.Text = "設定"
        '
        'ComboC260
        '
        Me.ComboC260.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC260.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC260.FormattingEnabled = True
        Me.ComboC260.Location = New System.Drawing.Point(581, 10)
        Me.ComboC260.Name = "ComboC260"
        Me.ComboC260.Size = New System.Drawing.Size(87, 24)
        Me.ComboC260.TabIndex = 648
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.Transparent
        Me.Label100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.Black
        Me.Label100.Location = New System.Drawing.Point(515, 12)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(61, 18)
        Me.Label100.TabIndex = 647
        Me.Label100.Text = "磅秤"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC241
        '
        Me.ComboC241.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC241.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC241.FormattingEnabled = True
        Me.ComboC241.Location = New System.Drawing.Point(107, 38)
        Me.ComboC241.Name = "ComboC241"
        Me.ComboC241.Size = New System.Drawing.Size(186, 24)
        Me.ComboC241.TabIndex = 646
        '
        'Label87
        '
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.Black
        Me.Label87.Location = New System.Drawing.Point(0, 41)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(104, 18)
        Me.Label87.TabIndex = 645
        Me.Label87.Text = "發票開立時"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC237
        '
        Me.ComboC237.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC237.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC237.FormattingEnabled = True
        Me.ComboC237.Location = New System.Drawing.Point(107, 11)
        Me.ComboC237.Name = "ComboC237"
        Me.ComboC237.Size = New System.Drawing.Size(101, 24)
        Me.ComboC237.TabIndex = 644
        '
        'lblC237
        '
        Me.lblC237.BackColor = System.Drawing.Color.Transparent
        Me.lblC237.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC237.ForeColor = System.Drawing.Color.Black
        Me.lblC237.Location = New System.Drawing.Point(0, 14)
        Me.lblC237.Name = "lblC237"
        Me.lblC237.Size = New System.Drawing.Size(104, 18)
        Me.lblC237.TabIndex = 643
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
        Me.LinkLabelC83.Location = New System.Drawing.Point(586, 129)
        Me.LinkLabelC83.Name = "LinkLabelC83"
        Me.LinkLabelC83.Size = New System.Drawing.Size(80, 18)
        Me.LinkLabelC83.TabIndex = 638
        Me.LinkLabelC83.TabStop = True
        Me.LinkLabelC83.Text = "錢箱教學"
        Me.LinkLabelC83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panC231
        '
        Me.panC231.Controls.Add(Me.LinkLabel1)
        Me.panC231.Controls.Add(Me.ComboC232)
        Me.panC231.Controls.Add(Me.txtC229)
        Me.panC231.Controls.Add(Me.txtC230)
        Me.panC231.Controls.Add(Me.txtC176)
        Me.panC231.Controls.Add(Me.Label23)
        Me.panC231.Controls.Add(Me.Label22)
        Me.panC231.Controls.Add(Me.Label20)
        Me.panC231.Controls.Add(Me.Label18)
        Me.panC231.Controls.Add(Me.ComboC227)
        Me.panC231.Controls.Add(Me.btnC227)
        Me.panC231.Controls.Add(Me.Label14)
        Me.panC231.Controls.Add(Me.lblC227)
        Me.panC231.Location = New System.Drawing.Point(9, 188)
        Me.panC231.Name = "panC231"
        Me.panC231.Size = New System.Drawing.Size(667, 117)
        Me.panC231.TabIndex = 628
        '
        'LinkLabel1
        '
        Me.LinkLabel1.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(340, 6)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(80, 18)
        Me.LinkLabel1.TabIndex = 637
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "設定教學"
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
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(315, 89)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(138, 18)
        Me.Label23.TabIndex = 632
        Me.Label23.Text = "秒後出現"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(133, 89)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(138, 18)
        Me.Label22.TabIndex = 631
        Me.Label22.Text = "文字於待機後"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(132, 61)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(138, 18)
        Me.Label20.TabIndex = 630
        Me.Label20.Text = "第二行(15個字)"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(133, 37)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(138, 18)
        Me.Label18.TabIndex = 629
        Me.Label18.Text = "第一行(15個字)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(3, 37)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(131, 18)
        Me.Label14.TabIndex = 628
        Me.Label14.Text = "待機時顯示文字"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'BtnC74
        '
        Me.BtnC74.Location = New System.Drawing.Point(295, 68)
        Me.BtnC74.Name = "BtnC74"
        Me.BtnC74.Size = New System.Drawing.Size(56, 24)
        Me.BtnC74.TabIndex = 622
        Me.BtnC74.Text = "測試"
        Me.BtnC74.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(2, 165)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(104, 18)
        Me.Label13.TabIndex = 623
        Me.Label13.Text = "顧客顯示器"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC231
        '
        Me.ComboC231.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC231.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC231.FormattingEnabled = True
        Me.ComboC231.Location = New System.Drawing.Point(107, 162)
        Me.ComboC231.Name = "ComboC231"
        Me.ComboC231.Size = New System.Drawing.Size(87, 24)
        Me.ComboC231.TabIndex = 624
        '
        'lblC112
        '
        Me.lblC112.BackColor = System.Drawing.Color.Transparent
        Me.lblC112.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC112.ForeColor = System.Drawing.Color.Black
        Me.lblC112.Location = New System.Drawing.Point(2, 101)
        Me.lblC112.Name = "lblC112"
        Me.lblC112.Size = New System.Drawing.Size(104, 18)
        Me.lblC112.TabIndex = 620
        Me.lblC112.Text = "結帳打開錢箱"
        Me.lblC112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC112
        '
        Me.ComboC112.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC112.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC112.FormattingEnabled = True
        Me.ComboC112.Location = New System.Drawing.Point(107, 98)
        Me.ComboC112.Name = "ComboC112"
        Me.ComboC112.Size = New System.Drawing.Size(186, 24)
        Me.ComboC112.TabIndex = 621
        '
        'BtnC83
        '
        Me.BtnC83.Location = New System.Drawing.Point(612, 68)
        Me.BtnC83.Name = "BtnC83"
        Me.BtnC83.Size = New System.Drawing.Size(56, 24)
        Me.BtnC83.TabIndex = 619
        Me.BtnC83.Text = "測試"
        Me.BtnC83.UseVisualStyleBackColor = True
        '
        'ComboC83
        '
        Me.ComboC83.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC83.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC83.FormattingEnabled = True
        Me.ComboC83.Location = New System.Drawing.Point(432, 68)
        Me.ComboC83.Name = "ComboC83"
        Me.ComboC83.Size = New System.Drawing.Size(179, 24)
        Me.ComboC83.TabIndex = 618
        '
        'lblC157
        '
        Me.lblC157.BackColor = System.Drawing.Color.Transparent
        Me.lblC157.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC157.ForeColor = System.Drawing.Color.Black
        Me.lblC157.Location = New System.Drawing.Point(2, 71)
        Me.lblC157.Name = "lblC157"
        Me.lblC157.Size = New System.Drawing.Size(104, 18)
        Me.lblC157.TabIndex = 615
        Me.lblC157.Text = "使用錢箱"
        Me.lblC157.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC157
        '
        Me.ComboC157.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC157.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC157.FormattingEnabled = True
        Me.ComboC157.Location = New System.Drawing.Point(107, 68)
        Me.ComboC157.Name = "ComboC157"
        Me.ComboC157.Size = New System.Drawing.Size(186, 24)
        Me.ComboC157.TabIndex = 616
        '
        'lblC83
        '
        Me.lblC83.BackColor = System.Drawing.Color.Transparent
        Me.lblC83.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC83.ForeColor = System.Drawing.Color.Black
        Me.lblC83.Location = New System.Drawing.Point(341, 71)
        Me.lblC83.Name = "lblC83"
        Me.lblC83.Size = New System.Drawing.Size(87, 18)
        Me.lblC83.TabIndex = 617
        Me.lblC83.Text = "錢箱接孔"
        Me.lblC83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.Transparent
        Me.TabPage5.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TabPage5.Controls.Add(Me.TabControl3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(716, 412)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "功能使用"
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage1)
        Me.TabControl3.Controls.Add(Me.TabPage3)
        Me.TabControl3.Controls.Add(Me.TabPage6)
        Me.TabControl3.Location = New System.Drawing.Point(6, 11)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(699, 384)
        Me.TabControl3.TabIndex = 416
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage1.Controls.Add(Me.Panel3_1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(691, 355)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "一般功能"
        '
        'Panel3_1
        '
        Me.Panel3_1.Controls.Add(Me.LinkLabel2)
        Me.Panel3_1.Controls.Add(Me.LinkLabPA)
        Me.Panel3_1.Controls.Add(Me.LabPA)
        Me.Panel3_1.Controls.Add(Me.PictureBox2)
        Me.Panel3_1.Controls.Add(Me.ComboC320)
        Me.Panel3_1.Controls.Add(Me.LabC320)
        Me.Panel3_1.Controls.Add(Me.TxtC331)
        Me.Panel3_1.Controls.Add(Me.LabC331)
        Me.Panel3_1.Controls.Add(Me.LinkLabPB)
        Me.Panel3_1.Controls.Add(Me.TxtC344)
        Me.Panel3_1.Controls.Add(Me.btnC344)
        Me.Panel3_1.Controls.Add(Me.LabC344)
        Me.Panel3_1.Controls.Add(Me.TxtC343)
        Me.Panel3_1.Controls.Add(Me.LabC343)
        Me.Panel3_1.Controls.Add(Me.LabPB)
        Me.Panel3_1.Controls.Add(Me.ComboC316)
        Me.Panel3_1.Controls.Add(Me.Label33)
        Me.Panel3_1.Controls.Add(Me.PictureBox1)
        Me.Panel3_1.Controls.Add(Me.ComboC758)
        Me.Panel3_1.Controls.Add(Me.lblC758)
        Me.Panel3_1.Controls.Add(Me.Label12)
        Me.Panel3_1.Controls.Add(Me.ComboC204)
        Me.Panel3_1.Controls.Add(Me.ComboC705)
        Me.Panel3_1.Controls.Add(Me.Label71)
        Me.Panel3_1.Controls.Add(Me.ComboC151)
        Me.Panel3_1.Controls.Add(Me.LinkLabelC129)
        Me.Panel3_1.Controls.Add(Me.lblC129)
        Me.Panel3_1.Controls.Add(Me.ComboC129)
        Me.Panel3_1.Controls.Add(Me.Label67)
        Me.Panel3_1.Location = New System.Drawing.Point(9, 7)
        Me.Panel3_1.Name = "Panel3_1"
        Me.Panel3_1.Size = New System.Drawing.Size(678, 342)
        Me.Panel3_1.TabIndex = 637
        '
        'LinkLabel2
        '
        Me.LinkLabel2.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel2.Location = New System.Drawing.Point(606, 298)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(73, 18)
        Me.LinkLabel2.TabIndex = 660
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "上傳規範"
        '
        'LinkLabPA
        '
        Me.LinkLabPA.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabPA.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabPA.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabPA.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabPA.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabPA.Location = New System.Drawing.Point(199, 216)
        Me.LinkLabPA.Name = "LinkLabPA"
        Me.LinkLabPA.Size = New System.Drawing.Size(77, 21)
        Me.LinkLabPA.TabIndex = 659
        Me.LinkLabPA.TabStop = True
        Me.LinkLabPA.Text = "清除圖片"
        Me.LinkLabPA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabPA
        '
        Me.LabPA.BackColor = System.Drawing.Color.Transparent
        Me.LabPA.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPA.ForeColor = System.Drawing.Color.Black
        Me.LabPA.Location = New System.Drawing.Point(199, 190)
        Me.LabPA.Name = "LabPA"
        Me.LabPA.Size = New System.Drawing.Size(77, 21)
        Me.LabPA.TabIndex = 658
        Me.LabPA.Text = "右圖片"
        Me.LabPA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox2
        '
        Me.PictureBox2.AccessibleRole = System.Windows.Forms.AccessibleRole.HelpBalloon
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox2.Location = New System.Drawing.Point(279, 190)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(108, 90)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 657
        Me.PictureBox2.TabStop = False
        '
        'ComboC320
        '
        Me.ComboC320.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC320.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC320.FormattingEnabled = True
        Me.ComboC320.Location = New System.Drawing.Point(405, 9)
        Me.ComboC320.Name = "ComboC320"
        Me.ComboC320.Size = New System.Drawing.Size(87, 24)
        Me.ComboC320.TabIndex = 656
        '
        'LabC320
        '
        Me.LabC320.BackColor = System.Drawing.Color.Transparent
        Me.LabC320.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC320.ForeColor = System.Drawing.Color.Black
        Me.LabC320.Location = New System.Drawing.Point(224, 9)
        Me.LabC320.Name = "LabC320"
        Me.LabC320.Size = New System.Drawing.Size(182, 24)
        Me.LabC320.TabIndex = 655
        Me.LabC320.Text = "商品條碼可刷手機載具"
        Me.LabC320.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC331
        '
        Me.TxtC331.Location = New System.Drawing.Point(399, 244)
        Me.TxtC331.Name = "TxtC331"
        Me.TxtC331.Size = New System.Drawing.Size(92, 22)
        Me.TxtC331.TabIndex = 654
        '
        'LabC331
        '
        Me.LabC331.BackColor = System.Drawing.Color.Transparent
        Me.LabC331.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC331.ForeColor = System.Drawing.Color.Black
        Me.LabC331.Location = New System.Drawing.Point(396, 220)
        Me.LabC331.Name = "LabC331"
        Me.LabC331.Size = New System.Drawing.Size(95, 21)
        Me.LabC331.TabIndex = 653
        Me.LabC331.Text = "速度(毫秒)"
        Me.LabC331.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabPB
        '
        Me.LinkLabPB.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabPB.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabPB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabPB.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabPB.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabPB.Location = New System.Drawing.Point(4, 216)
        Me.LinkLabPB.Name = "LinkLabPB"
        Me.LinkLabPB.Size = New System.Drawing.Size(77, 21)
        Me.LinkLabPB.TabIndex = 652
        Me.LinkLabPB.TabStop = True
        Me.LinkLabPB.Text = "清除圖片"
        Me.LinkLabPB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC344
        '
        Me.TxtC344.Location = New System.Drawing.Point(140, 295)
        Me.TxtC344.Name = "TxtC344"
        Me.TxtC344.Size = New System.Drawing.Size(407, 22)
        Me.TxtC344.TabIndex = 651
        '
        'btnC344
        '
        Me.btnC344.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnC344.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnC344.FlatAppearance.BorderSize = 0
        Me.btnC344.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnC344.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC344.ForeColor = System.Drawing.Color.Black
        Me.btnC344.Location = New System.Drawing.Point(553, 294)
        Me.btnC344.Name = "btnC344"
        Me.btnC344.Size = New System.Drawing.Size(51, 25)
        Me.btnC344.TabIndex = 650
        Me.btnC344.Text = "瀏覽"
        Me.btnC344.UseVisualStyleBackColor = True
        '
        'LabC344
        '
        Me.LabC344.BackColor = System.Drawing.Color.Transparent
        Me.LabC344.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC344.ForeColor = System.Drawing.Color.Black
        Me.LabC344.Location = New System.Drawing.Point(3, 294)
        Me.LabC344.Name = "LabC344"
        Me.LabC344.Size = New System.Drawing.Size(142, 21)
        Me.LabC344.TabIndex = 649
        Me.LabC344.Text = "廣告影片輪播目錄"
        Me.LabC344.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC343
        '
        Me.TxtC343.Location = New System.Drawing.Point(495, 190)
        Me.TxtC343.Multiline = True
        Me.TxtC343.Name = "TxtC343"
        Me.TxtC343.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC343.Size = New System.Drawing.Size(177, 90)
        Me.TxtC343.TabIndex = 648
        '
        'LabC343
        '
        Me.LabC343.BackColor = System.Drawing.Color.Transparent
        Me.LabC343.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC343.ForeColor = System.Drawing.Color.Black
        Me.LabC343.Location = New System.Drawing.Point(396, 190)
        Me.LabC343.Name = "LabC343"
        Me.LabC343.Size = New System.Drawing.Size(95, 21)
        Me.LabC343.TabIndex = 647
        Me.LabC343.Text = "跑馬燈文字"
        Me.LabC343.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabPB
        '
        Me.LabPB.BackColor = System.Drawing.Color.Transparent
        Me.LabPB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPB.ForeColor = System.Drawing.Color.Black
        Me.LabPB.Location = New System.Drawing.Point(4, 190)
        Me.LabPB.Name = "LabPB"
        Me.LabPB.Size = New System.Drawing.Size(77, 21)
        Me.LabPB.TabIndex = 646
        Me.LabPB.Text = "左圖片"
        Me.LabPB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC316
        '
        Me.ComboC316.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC316.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC316.FormattingEnabled = True
        Me.ComboC316.Location = New System.Drawing.Point(128, 159)
        Me.ComboC316.Name = "ComboC316"
        Me.ComboC316.Size = New System.Drawing.Size(126, 24)
        Me.ComboC316.TabIndex = 644
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(45, 159)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(76, 21)
        Me.Label33.TabIndex = 645
        Me.Label33.Text = "雙螢幕"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.HelpBalloon
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(86, 190)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(108, 90)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 643
        Me.PictureBox1.TabStop = False
        '
        'ComboC758
        '
        Me.ComboC758.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC758.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC758.FormattingEnabled = True
        Me.ComboC758.Location = New System.Drawing.Point(128, 40)
        Me.ComboC758.Name = "ComboC758"
        Me.ComboC758.Size = New System.Drawing.Size(87, 24)
        Me.ComboC758.TabIndex = 641
        '
        'lblC758
        '
        Me.lblC758.BackColor = System.Drawing.Color.Transparent
        Me.lblC758.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC758.ForeColor = System.Drawing.Color.Black
        Me.lblC758.Location = New System.Drawing.Point(6, 41)
        Me.lblC758.Name = "lblC758"
        Me.lblC758.Size = New System.Drawing.Size(115, 21)
        Me.lblC758.TabIndex = 642
        Me.lblC758.Text = "消費人數"
        Me.lblC758.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(6, 102)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(115, 18)
        Me.Label12.TabIndex = 640
        Me.Label12.Text = "商品摘要/備註"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC204
        '
        Me.ComboC204.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC204.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC204.FormattingEnabled = True
        Me.ComboC204.Location = New System.Drawing.Point(128, 100)
        Me.ComboC204.Name = "ComboC204"
        Me.ComboC204.Size = New System.Drawing.Size(87, 24)
        Me.ComboC204.TabIndex = 639
        '
        'ComboC705
        '
        Me.ComboC705.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC705.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC705.FormattingEnabled = True
        Me.ComboC705.Location = New System.Drawing.Point(128, 130)
        Me.ComboC705.Name = "ComboC705"
        Me.ComboC705.Size = New System.Drawing.Size(138, 24)
        Me.ComboC705.TabIndex = 637
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Black
        Me.Label71.Location = New System.Drawing.Point(6, 131)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(115, 21)
        Me.Label71.TabIndex = 638
        Me.Label71.Text = "顧客卡片"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
    End Sub

End Class
