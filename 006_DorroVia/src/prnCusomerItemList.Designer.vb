Partial Class prnCusomerItemList
    Inherits System.Windows.Forms.Form

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請勿使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtDay2 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TxtDay1 = New System.Windows.Forms.TextBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtC05 = New System.Windows.Forms.TextBox
        Me.LabC05 = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.LabC04 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtC04 = New System.Windows.Forms.TextBox
        Me.LabWarehouse = New System.Windows.Forms.Label
        Me.ComboWarehouse = New System.Windows.Forms.ComboBox
        Me.ckPrnPs = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboBoxkind = New System.Windows.Forms.ComboBox
        Me.ckPrnS = New System.Windows.Forms.CheckBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.TxtC02 = New System.Windows.Forms.TextBox
        Me.lblC02 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Labeltype = New System.Windows.Forms.Label
        Me.ckCosts = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.CkprnTBB005 = New System.Windows.Forms.CheckBox
        Me.CkMemo = New System.Windows.Forms.CheckBox
        Me.LinkLabType_IS = New System.Windows.Forms.LinkLabel
        Me.TxtItemType = New System.Windows.Forms.TextBox
        Me.Txtitem_combo2 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Comboinv = New System.Windows.Forms.ComboBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.TxtCusType = New System.Windows.Forms.TextBox
        Me.LabC46 = New System.Windows.Forms.Label
        Me.ComboC46 = New System.Windows.Forms.ComboBox
        Me.Txtitem2 = New System.Windows.Forms.TextBox
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.TxtItem = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TL = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(19, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 24)
        Me.Label2.TabIndex = 357
        Me.Label2.Text = "日期迄"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDay2
        '
        Me.TxtDay2.Location = New System.Drawing.Point(110, 73)
        Me.TxtDay2.Name = "TxtDay2"
        Me.TxtDay2.Size = New System.Drawing.Size(155, 22)
        Me.TxtDay2.TabIndex = 358
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(19, 41)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 24)
        Me.Label9.TabIndex = 355
        Me.Label9.Text = "日期起"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDay1
        '
        Me.TxtDay1.Location = New System.Drawing.Point(110, 41)
        Me.TxtDay1.Name = "TxtDay1"
        Me.TxtDay1.Size = New System.Drawing.Size(155, 22)
        Me.TxtDay1.TabIndex = 356
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(17, 418)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(424, 32)
        Me.ProgressBar1.TabIndex = 354
        Me.ProgressBar1.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(19, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 362
        Me.Label1.Text = "服務員"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC05
        '
        Me.TxtC05.Location = New System.Drawing.Point(110, 105)
        Me.TxtC05.Name = "TxtC05"
        Me.TxtC05.Size = New System.Drawing.Size(155, 22)
        Me.TxtC05.TabIndex = 363
        '
        'LabC05
        '
        Me.LabC05.BackColor = System.Drawing.Color.Transparent
        Me.LabC05.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LabC05.ForeColor = System.Drawing.Color.Black
        Me.LabC05.Location = New System.Drawing.Point(271, 105)
        Me.LabC05.Name = "LabC05"
        Me.LabC05.Size = New System.Drawing.Size(180, 24)
        Me.LabC05.TabIndex = 364
        Me.LabC05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadioButton1
        '
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(109, 308)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(96, 20)
        Me.RadioButton1.TabIndex = 365
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "統計"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(198, 309)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(97, 20)
        Me.RadioButton2.TabIndex = 366
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "明細"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'LabC04
        '
        Me.LabC04.BackColor = System.Drawing.Color.Transparent
        Me.LabC04.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LabC04.ForeColor = System.Drawing.Color.Black
        Me.LabC04.Location = New System.Drawing.Point(271, 133)
        Me.LabC04.Name = "LabC04"
        Me.LabC04.Size = New System.Drawing.Size(180, 24)
        Me.LabC04.TabIndex = 384
        Me.LabC04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(19, 133)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 24)
        Me.Label4.TabIndex = 382
        Me.Label4.Text = "顧客"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC04
        '
        Me.txtC04.Location = New System.Drawing.Point(110, 133)
        Me.txtC04.Name = "txtC04"
        Me.txtC04.Size = New System.Drawing.Size(155, 22)
        Me.txtC04.TabIndex = 383
        '
        'LabWarehouse
        '
        Me.LabWarehouse.BackColor = System.Drawing.Color.Transparent
        Me.LabWarehouse.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LabWarehouse.ForeColor = System.Drawing.Color.Black
        Me.LabWarehouse.Location = New System.Drawing.Point(19, 12)
        Me.LabWarehouse.Name = "LabWarehouse"
        Me.LabWarehouse.Size = New System.Drawing.Size(80, 24)
        Me.LabWarehouse.TabIndex = 417
        Me.LabWarehouse.Text = "據點"
        Me.LabWarehouse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboWarehouse
        '
        Me.ComboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWarehouse.FormattingEnabled = True
        Me.ComboWarehouse.Location = New System.Drawing.Point(110, 12)
        Me.ComboWarehouse.Name = "ComboWarehouse"
        Me.ComboWarehouse.Size = New System.Drawing.Size(155, 24)
        Me.ComboWarehouse.TabIndex = 416
        '
        'ckPrnPs
        '
        Me.ckPrnPs.BackColor = System.Drawing.Color.Transparent
        Me.ckPrnPs.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ckPrnPs.ForeColor = System.Drawing.Color.Black
        Me.ckPrnPs.Location = New System.Drawing.Point(109, 364)
        Me.ckPrnPs.Name = "ckPrnPs"
        Me.ckPrnPs.Size = New System.Drawing.Size(129, 22)
        Me.ckPrnPs.TabIndex = 423
        Me.ckPrnPs.Text = "列印交易備註"
        Me.ckPrnPs.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(19, 189)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 24)
        Me.Label3.TabIndex = 424
        Me.Label3.Text = "分類方式"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxkind
        '
        Me.ComboBoxkind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxkind.FormattingEnabled = True
        Me.ComboBoxkind.Location = New System.Drawing.Point(110, 189)
        Me.ComboBoxkind.Name = "ComboBoxkind"
        Me.ComboBoxkind.Size = New System.Drawing.Size(155, 24)
        Me.ComboBoxkind.TabIndex = 425
        '
        'ckPrnS
        '
        Me.ckPrnS.BackColor = System.Drawing.Color.Transparent
        Me.ckPrnS.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ckPrnS.ForeColor = System.Drawing.Color.Black
        Me.ckPrnS.Location = New System.Drawing.Point(244, 335)
        Me.ckPrnS.Name = "ckPrnS"
        Me.ckPrnS.Size = New System.Drawing.Size(118, 22)
        Me.ckPrnS.TabIndex = 426
        Me.ckPrnS.Text = "列印服務類"
        Me.ckPrnS.UseVisualStyleBackColor = False
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(19, 160)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 24)
        Me.Label33.TabIndex = 427
        Me.Label33.Text = "廠商"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC02
        '
        Me.TxtC02.Location = New System.Drawing.Point(110, 161)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(155, 22)
        Me.TxtC02.TabIndex = 428
        '
        'lblC02
        '
        Me.lblC02.BackColor = System.Drawing.Color.Transparent
        Me.lblC02.ForeColor = System.Drawing.Color.Navy
        Me.lblC02.Location = New System.Drawing.Point(271, 160)
        Me.lblC02.Name = "lblC02"
        Me.lblC02.Size = New System.Drawing.Size(154, 24)
        Me.lblC02.TabIndex = 429
        Me.lblC02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(2, 304)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 24)
        Me.Label5.TabIndex = 430
        Me.Label5.Text = "列印模式"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labeltype
        '
        Me.Labeltype.BackColor = System.Drawing.Color.Transparent
        Me.Labeltype.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Labeltype.ForeColor = System.Drawing.Color.Black
        Me.Labeltype.Location = New System.Drawing.Point(12, 328)
        Me.Labeltype.Name = "Labeltype"
        Me.Labeltype.Size = New System.Drawing.Size(50, 24)
        Me.Labeltype.TabIndex = 431
        Me.Labeltype.Text = "1"
        Me.Labeltype.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Labeltype.Visible = False
        '
        'ckCosts
        '
        Me.ckCosts.BackColor = System.Drawing.Color.Transparent
        Me.ckCosts.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ckCosts.ForeColor = System.Drawing.Color.Black
        Me.ckCosts.Location = New System.Drawing.Point(109, 336)
        Me.ckCosts.Name = "ckCosts"
        Me.ckCosts.Size = New System.Drawing.Size(129, 22)
        Me.ckCosts.TabIndex = 432
        Me.ckCosts.Text = "列印成本相關"
        Me.ckCosts.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(354, 418)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 32)
        Me.Button2.TabIndex = 434
        Me.Button2.Text = "關閉"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(261, 418)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 32)
        Me.Button1.TabIndex = 433
        Me.Button1.Text = "列印"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'CkprnTBB005
        '
        Me.CkprnTBB005.BackColor = System.Drawing.Color.Transparent
        Me.CkprnTBB005.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.CkprnTBB005.ForeColor = System.Drawing.Color.Black
        Me.CkprnTBB005.Location = New System.Drawing.Point(244, 364)
        Me.CkprnTBB005.Name = "CkprnTBB005"
        Me.CkprnTBB005.Size = New System.Drawing.Size(129, 22)
        Me.CkprnTBB005.TabIndex = 435
        Me.CkprnTBB005.Text = "列印庫存相關"
        Me.CkprnTBB005.UseVisualStyleBackColor = False
        '
        'CkMemo
        '
        Me.CkMemo.BackColor = System.Drawing.Color.Transparent
        Me.CkMemo.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.CkMemo.ForeColor = System.Drawing.Color.Black
        Me.CkMemo.Location = New System.Drawing.Point(109, 392)
        Me.CkMemo.Name = "CkMemo"
        Me.CkMemo.Size = New System.Drawing.Size(118, 22)
        Me.CkMemo.TabIndex = 436
        Me.CkMemo.Text = "列印明細摘要"
        Me.CkMemo.UseVisualStyleBackColor = False
        '
        'LinkLabType_IS
        '
        Me.LinkLabType_IS.AutoSize = True
        Me.LinkLabType_IS.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabType_IS.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabType_IS.Location = New System.Drawing.Point(271, 193)
        Me.LinkLabType_IS.Name = "LinkLabType_IS"
        Me.LinkLabType_IS.Size = New System.Drawing.Size(40, 16)
        Me.LinkLabType_IS.TabIndex = 466
        Me.LinkLabType_IS.TabStop = True
        Me.LinkLabType_IS.Text = "多選"
        Me.LinkLabType_IS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtItemType
        '
        Me.TxtItemType.Location = New System.Drawing.Point(317, 189)
        Me.TxtItemType.Name = "TxtItemType"
        Me.TxtItemType.Size = New System.Drawing.Size(97, 22)
        Me.TxtItemType.TabIndex = 467
        '
        'Txtitem_combo2
        '
        Me.Txtitem_combo2.Location = New System.Drawing.Point(317, 217)
        Me.Txtitem_combo2.Name = "Txtitem_combo2"
        Me.Txtitem_combo2.Size = New System.Drawing.Size(97, 22)
        Me.Txtitem_combo2.TabIndex = 470
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(19, 217)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 24)
        Me.Label7.TabIndex = 475
        Me.Label7.Text = "庫存狀態"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Visible = False
        '
        'Comboinv
        '
        Me.Comboinv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboinv.FormattingEnabled = True
        Me.Comboinv.Location = New System.Drawing.Point(110, 219)
        Me.Comboinv.Name = "Comboinv"
        Me.Comboinv.Size = New System.Drawing.Size(155, 24)
        Me.Comboinv.TabIndex = 474
        Me.Comboinv.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(271, 193)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(40, 16)
        Me.LinkLabel1.TabIndex = 476
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "多選"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtCusType
        '
        Me.TxtCusType.Location = New System.Drawing.Point(317, 162)
        Me.TxtCusType.Name = "TxtCusType"
        Me.TxtCusType.Size = New System.Drawing.Size(97, 22)
        Me.TxtCusType.TabIndex = 477
        '
        'LabC46
        '
        Me.LabC46.BackColor = System.Drawing.Color.Transparent
        Me.LabC46.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC46.ForeColor = System.Drawing.Color.Black
        Me.LabC46.Location = New System.Drawing.Point(551, 300)
        Me.LabC46.Name = "LabC46"
        Me.LabC46.Size = New System.Drawing.Size(80, 24)
        Me.LabC46.TabIndex = 479
        Me.LabC46.Text = "收款方式"
        Me.LabC46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabC46.Visible = False
        '
        'ComboC46
        '
        Me.ComboC46.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC46.FormattingEnabled = True
        Me.ComboC46.Location = New System.Drawing.Point(642, 302)
        Me.ComboC46.Name = "ComboC46"
        Me.ComboC46.Size = New System.Drawing.Size(155, 24)
        Me.ComboC46.TabIndex = 478
        Me.ComboC46.Visible = False
        '
        'Txtitem2
        '
        Me.Txtitem2.Location = New System.Drawing.Point(317, 249)
        Me.Txtitem2.Name = "Txtitem2"
        Me.Txtitem2.Size = New System.Drawing.Size(97, 22)
        Me.Txtitem2.TabIndex = 484
        Me.Txtitem2.Visible = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel2.Location = New System.Drawing.Point(271, 254)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(40, 16)
        Me.LinkLabel2.TabIndex = 483
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "多選"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtItem
        '
        Me.TxtItem.Location = New System.Drawing.Point(109, 250)
        Me.TxtItem.Name = "TxtItem"
        Me.TxtItem.Size = New System.Drawing.Size(155, 22)
        Me.TxtItem.TabIndex = 482
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(18, 247)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 24)
        Me.Label6.TabIndex = 480
        Me.Label6.Text = "商品"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TL
        '
        Me.TL.BackColor = System.Drawing.Color.Transparent
        Me.TL.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL.ForeColor = System.Drawing.Color.Black
        Me.TL.Location = New System.Drawing.Point(106, 272)
        Me.TL.Name = "TL"
        Me.TL.Size = New System.Drawing.Size(321, 27)
        Me.TL.TabIndex = 481
        Me.TL.Text = "商品代號"
        Me.TL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prnCusomerItemList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(455, 464)
        Me.Controls.Add(Me.Txtitem2)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.TxtItem)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TL)
        Me.Controls.Add(Me.LabC46)
        Me.Controls.Add(Me.ComboC46)
        Me.Controls.Add(Me.TxtCusType)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Comboinv)
        Me.Controls.Add(Me.Txtitem_combo2)
        Me.Controls.Add(Me.TxtItemType)
        Me.Controls.Add(Me.CkMemo)
        Me.Controls.Add(Me.CkprnTBB005)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ckPrnS)
        Me.Controls.Add(Me.ckCosts)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.Labeltype)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblC02)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.TxtC02)
        Me.Controls.Add(Me.ComboBoxkind)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ckPrnPs)
        Me.Controls.Add(Me.LabWarehouse)
        Me.Controls.Add(Me.ComboWarehouse)
        Me.Controls.Add(Me.LabC04)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtC04)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.LabC05)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtC05)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtDay2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtDay1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.LinkLabType_IS)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "prnCusomerItemList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "銷貨分析表"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtDay2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtDay1 As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
