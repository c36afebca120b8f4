Partial Class prnSaleItemList
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請勿使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtDay2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtDay1 = New System.Windows.Forms.TextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboEmp = New System.Windows.Forms.ComboBox()
        Me.ComboType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TxtItem = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtC = New System.Windows.Forms.TextBox()
        Me.LabC = New System.Windows.Forms.Label()
        Me.TL = New System.Windows.Forms.Label()
        Me.lblC02 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TxtSupplier = New System.Windows.Forms.TextBox()
        Me.ckCosts = New System.Windows.Forms.CheckBox()
        Me.LabWarehouse = New System.Windows.Forms.Label()
        Me.ComboWarehouse = New System.Windows.Forms.ComboBox()
        Me.ckPrnPs = New System.Windows.Forms.CheckBox()
        Me.ckPrnS = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CkprnTBB005 = New System.Windows.Forms.CheckBox()
        Me.TxtType = New System.Windows.Forms.TextBox()
        Me.LinkLabType = New System.Windows.Forms.LinkLabel()
        Me.CkMemo = New System.Windows.Forms.CheckBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Txtitem2 = New System.Windows.Forms.TextBox()
        Me.CombobarCode = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Comboinv = New System.Windows.Forms.ComboBox()
        Me.ComboBoxkind = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtWH = New System.Windows.Forms.TextBox()
        Me.LinkLabTypeWH = New System.Windows.Forms.LinkLabel()
        Me.CKMessage = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(14, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 24)
        Me.Label2.TabIndex = 344
        Me.Label2.Text = "日期迄"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDay2
        '
        Me.TxtDay2.Location = New System.Drawing.Point(106, 75)
        Me.TxtDay2.Name = "TxtDay2"
        Me.TxtDay2.Size = New System.Drawing.Size(162, 22)
        Me.TxtDay2.TabIndex = 345
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(14, 42)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 24)
        Me.Label9.TabIndex = 342
        Me.Label9.Text = "日期起"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDay1
        '
        Me.TxtDay1.Location = New System.Drawing.Point(106, 42)
        Me.TxtDay1.Name = "TxtDay1"
        Me.TxtDay1.Size = New System.Drawing.Size(162, 22)
        Me.TxtDay1.TabIndex = 343
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(18, 509)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(383, 32)
        Me.ProgressBar1.TabIndex = 341
        Me.ProgressBar1.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(14, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 24)
        Me.Label3.TabIndex = 351
        Me.Label3.Text = "服務員"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboEmp
        '
        Me.ComboEmp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboEmp.FormattingEnabled = True
        Me.ComboEmp.Location = New System.Drawing.Point(106, 142)
        Me.ComboEmp.Name = "ComboEmp"
        Me.ComboEmp.Size = New System.Drawing.Size(162, 24)
        Me.ComboEmp.TabIndex = 350
        '
        'ComboType
        '
        Me.ComboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboType.FormattingEnabled = True
        Me.ComboType.Location = New System.Drawing.Point(106, 108)
        Me.ComboType.Name = "ComboType"
        Me.ComboType.Size = New System.Drawing.Size(162, 24)
        Me.ComboType.TabIndex = 347
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(14, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 348
        Me.Label1.Text = "商品分類"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.CheckBox1.Location = New System.Drawing.Point(273, 399)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(151, 22)
        Me.CheckBox1.TabIndex = 391
        Me.CheckBox1.Text = "含出售回數券"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'TxtItem
        '
        Me.TxtItem.Location = New System.Drawing.Point(106, 239)
        Me.TxtItem.Name = "TxtItem"
        Me.TxtItem.Size = New System.Drawing.Size(161, 22)
        Me.TxtItem.TabIndex = 390
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(15, 236)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 24)
        Me.Label4.TabIndex = 353
        Me.Label4.Text = "商品"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(-2, 172)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 24)
        Me.Label5.TabIndex = 364
        Me.Label5.Text = "顧客"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC
        '
        Me.TxtC.Location = New System.Drawing.Point(106, 174)
        Me.TxtC.Name = "TxtC"
        Me.TxtC.Size = New System.Drawing.Size(162, 22)
        Me.TxtC.TabIndex = 365
        '
        'LabC
        '
        Me.LabC.BackColor = System.Drawing.Color.Transparent
        Me.LabC.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC.ForeColor = System.Drawing.Color.Black
        Me.LabC.Location = New System.Drawing.Point(274, 174)
        Me.LabC.Name = "LabC"
        Me.LabC.Size = New System.Drawing.Size(157, 24)
        Me.LabC.TabIndex = 366
        Me.LabC.Text = "顧客名稱"
        Me.LabC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TL
        '
        Me.TL.BackColor = System.Drawing.Color.Transparent
        Me.TL.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL.ForeColor = System.Drawing.Color.Black
        Me.TL.Location = New System.Drawing.Point(103, 261)
        Me.TL.Name = "TL"
        Me.TL.Size = New System.Drawing.Size(321, 27)
        Me.TL.TabIndex = 367
        Me.TL.Text = "商品代號"
        Me.TL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC02
        '
        Me.lblC02.BackColor = System.Drawing.Color.Transparent
        Me.lblC02.ForeColor = System.Drawing.Color.Navy
        Me.lblC02.Location = New System.Drawing.Point(274, 205)
        Me.lblC02.Name = "lblC02"
        Me.lblC02.Size = New System.Drawing.Size(154, 24)
        Me.lblC02.TabIndex = 390
        Me.lblC02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(14, 205)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 24)
        Me.Label33.TabIndex = 388
        Me.Label33.Text = "廠商"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSupplier
        '
        Me.TxtSupplier.Location = New System.Drawing.Point(106, 205)
        Me.TxtSupplier.Name = "TxtSupplier"
        Me.TxtSupplier.Size = New System.Drawing.Size(162, 22)
        Me.TxtSupplier.TabIndex = 389
        '
        'ckCosts
        '
        Me.ckCosts.BackColor = System.Drawing.Color.Transparent
        Me.ckCosts.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckCosts.ForeColor = System.Drawing.Color.Black
        Me.ckCosts.Location = New System.Drawing.Point(106, 399)
        Me.ckCosts.Name = "ckCosts"
        Me.ckCosts.Size = New System.Drawing.Size(162, 22)
        Me.ckCosts.TabIndex = 411
        Me.ckCosts.Text = "顯示成本相關"
        Me.ckCosts.UseVisualStyleBackColor = False
        '
        'LabWarehouse
        '
        Me.LabWarehouse.BackColor = System.Drawing.Color.Transparent
        Me.LabWarehouse.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWarehouse.ForeColor = System.Drawing.Color.Black
        Me.LabWarehouse.Location = New System.Drawing.Point(14, 10)
        Me.LabWarehouse.Name = "LabWarehouse"
        Me.LabWarehouse.Size = New System.Drawing.Size(80, 24)
        Me.LabWarehouse.TabIndex = 413
        Me.LabWarehouse.Text = "據點"
        Me.LabWarehouse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboWarehouse
        '
        Me.ComboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWarehouse.FormattingEnabled = True
        Me.ComboWarehouse.Location = New System.Drawing.Point(106, 10)
        Me.ComboWarehouse.Name = "ComboWarehouse"
        Me.ComboWarehouse.Size = New System.Drawing.Size(162, 24)
        Me.ComboWarehouse.TabIndex = 412
        '
        'ckPrnPs
        '
        Me.ckPrnPs.BackColor = System.Drawing.Color.Transparent
        Me.ckPrnPs.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPrnPs.ForeColor = System.Drawing.Color.Black
        Me.ckPrnPs.Location = New System.Drawing.Point(106, 455)
        Me.ckPrnPs.Name = "ckPrnPs"
        Me.ckPrnPs.Size = New System.Drawing.Size(162, 22)
        Me.ckPrnPs.TabIndex = 414
        Me.ckPrnPs.Text = "列印交易備註"
        Me.ckPrnPs.UseVisualStyleBackColor = False
        '
        'ckPrnS
        '
        Me.ckPrnS.BackColor = System.Drawing.Color.Transparent
        Me.ckPrnS.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPrnS.ForeColor = System.Drawing.Color.Black
        Me.ckPrnS.Location = New System.Drawing.Point(274, 427)
        Me.ckPrnS.Name = "ckPrnS"
        Me.ckPrnS.Size = New System.Drawing.Size(132, 22)
        Me.ckPrnS.TabIndex = 415
        Me.ckPrnS.Text = "加印服務類"
        Me.ckPrnS.UseVisualStyleBackColor = False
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
        Me.Button2.Location = New System.Drawing.Point(245, 547)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 32)
        Me.Button2.TabIndex = 417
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
        Me.Button1.Location = New System.Drawing.Point(127, 547)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 32)
        Me.Button1.TabIndex = 416
        Me.Button1.Text = "列印"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'CkprnTBB005
        '
        Me.CkprnTBB005.BackColor = System.Drawing.Color.Transparent
        Me.CkprnTBB005.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkprnTBB005.ForeColor = System.Drawing.Color.Black
        Me.CkprnTBB005.Location = New System.Drawing.Point(106, 427)
        Me.CkprnTBB005.Name = "CkprnTBB005"
        Me.CkprnTBB005.Size = New System.Drawing.Size(129, 22)
        Me.CkprnTBB005.TabIndex = 436
        Me.CkprnTBB005.Text = "列印庫存相關"
        Me.CkprnTBB005.UseVisualStyleBackColor = False
        '
        'TxtType
        '
        Me.TxtType.Location = New System.Drawing.Point(350, 108)
        Me.TxtType.Name = "TxtType"
        Me.TxtType.Size = New System.Drawing.Size(97, 22)
        Me.TxtType.TabIndex = 438
        '
        'LinkLabType
        '
        Me.LinkLabType.AutoSize = True
        Me.LinkLabType.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabType.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabType.Location = New System.Drawing.Point(273, 112)
        Me.LinkLabType.Name = "LinkLabType"
        Me.LinkLabType.Size = New System.Drawing.Size(40, 16)
        Me.LinkLabType.TabIndex = 465
        Me.LinkLabType.TabStop = True
        Me.LinkLabType.Text = "多選"
        Me.LinkLabType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CkMemo
        '
        Me.CkMemo.BackColor = System.Drawing.Color.Transparent
        Me.CkMemo.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.CkMemo.ForeColor = System.Drawing.Color.Black
        Me.CkMemo.Location = New System.Drawing.Point(274, 458)
        Me.CkMemo.Name = "CkMemo"
        Me.CkMemo.Size = New System.Drawing.Size(134, 25)
        Me.CkMemo.TabIndex = 466
        Me.CkMemo.Text = "列印明細摘要"
        Me.CkMemo.UseVisualStyleBackColor = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel2.Location = New System.Drawing.Point(273, 239)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(40, 16)
        Me.LinkLabel2.TabIndex = 468
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "多選"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txtitem2
        '
        Me.Txtitem2.Location = New System.Drawing.Point(350, 238)
        Me.Txtitem2.Name = "Txtitem2"
        Me.Txtitem2.Size = New System.Drawing.Size(97, 22)
        Me.Txtitem2.TabIndex = 469
        '
        'CombobarCode
        '
        Me.CombobarCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CombobarCode.FormattingEnabled = True
        Me.CombobarCode.Location = New System.Drawing.Point(106, 336)
        Me.CombobarCode.Name = "CombobarCode"
        Me.CombobarCode.Size = New System.Drawing.Size(161, 24)
        Me.CombobarCode.TabIndex = 470
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(12, 334)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 24)
        Me.Label6.TabIndex = 471
        Me.Label6.Text = "商品列印"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(12, 304)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 24)
        Me.Label7.TabIndex = 473
        Me.Label7.Text = "庫存狀態"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Visible = False
        '
        'Comboinv
        '
        Me.Comboinv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboinv.FormattingEnabled = True
        Me.Comboinv.Location = New System.Drawing.Point(106, 306)
        Me.Comboinv.Name = "Comboinv"
        Me.Comboinv.Size = New System.Drawing.Size(161, 24)
        Me.Comboinv.TabIndex = 472
        Me.Comboinv.Visible = False
        '
        'ComboBoxkind
        '
        Me.ComboBoxkind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxkind.FormattingEnabled = True
        Me.ComboBoxkind.Location = New System.Drawing.Point(106, 371)
        Me.ComboBoxkind.Name = "ComboBoxkind"
        Me.ComboBoxkind.Size = New System.Drawing.Size(161, 24)
        Me.ComboBoxkind.TabIndex = 475
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(-2, 371)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 24)
        Me.Label8.TabIndex = 474
        Me.Label8.Text = "分類方式"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtWH
        '
        Me.TxtWH.Location = New System.Drawing.Point(327, 10)
        Me.TxtWH.Name = "TxtWH"
        Me.TxtWH.Size = New System.Drawing.Size(97, 22)
        Me.TxtWH.TabIndex = 569
        '
        'LinkLabTypeWH
        '
        Me.LinkLabTypeWH.AutoSize = True
        Me.LinkLabTypeWH.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabTypeWH.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabTypeWH.Location = New System.Drawing.Point(275, 15)
        Me.LinkLabTypeWH.Name = "LinkLabTypeWH"
        Me.LinkLabTypeWH.Size = New System.Drawing.Size(40, 16)
        Me.LinkLabTypeWH.TabIndex = 568
        Me.LinkLabTypeWH.TabStop = True
        Me.LinkLabTypeWH.Text = "多選"
        Me.LinkLabTypeWH.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CKMessage
        '
        Me.CKMessage.BackColor = System.Drawing.Color.Transparent
        Me.CKMessage.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CKMessage.ForeColor = System.Drawing.Color.Black
        Me.CKMessage.Location = New System.Drawing.Point(106, 483)
        Me.CKMessage.Name = "CKMessage"
        Me.CKMessage.Size = New System.Drawing.Size(162, 22)
        Me.CKMessage.TabIndex = 570
        Me.CKMessage.Text = "列印折扣與說明"
        Me.CKMessage.UseVisualStyleBackColor = False
        '
        'prnSaleItemList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(478, 584)
        Me.Controls.Add(Me.CKMessage)
        Me.Controls.Add(Me.TxtWH)
        Me.Controls.Add(Me.LinkLabTypeWH)
        Me.Controls.Add(Me.ComboBoxkind)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Comboinv)
        Me.Controls.Add(Me.Txtitem2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CombobarCode)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.CkMemo)
        Me.Controls.Add(Me.LinkLabType)
        Me.Controls.Add(Me.TxtType)
        Me.Controls.Add(Me.CkprnTBB005)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ckPrnS)
        Me.Controls.Add(Me.ckPrnPs)
        Me.Controls.Add(Me.LabWarehouse)
        Me.Controls.Add(Me.ComboWarehouse)
        Me.Controls.Add(Me.ckCosts)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.TxtSupplier)
        Me.Controls.Add(Me.LabC)
        Me.Controls.Add(Me.TxtC)
        Me.Controls.Add(Me.TxtItem)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboEmp)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboType)
        Me.Controls.Add(Me.TxtDay2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtDay1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblC02)
        Me.Controls.Add(Me.TL)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "prnSaleItemList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "銷貨明細表"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtDay2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtDay1 As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboEmp As System.Windows.Forms.ComboBox
    Friend WithEvents ComboType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
